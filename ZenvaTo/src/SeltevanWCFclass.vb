''' <summary>
''' Keeps one shared service client and replaces it after a failed call. get_proxy builds a client
''' on the "wsEndPoint" configuration, sets user-name credentials and opens it, returning Nothing if
''' any step throws. test_and_reset_proxy sends a test call through the shared client. On any
''' exception it runs reset_proxy, which closes the old client, aborts it if Close throws, and
''' stores get_proxy's result, possibly Nothing, in the shared field.
''' </summary>
Public Class SeltevanWCFclass
    Public Shared proxy As New SeltevanRegistration.SeltevanRegistrationClient()

    Public Delegate Sub test_and_reset_proxy_background

    Public Shared Function get_proxy() As SeltevanRegistration.SeltevanRegistrationClient

        Try
            Dim temp_proxy As New SeltevanRegistration.SeltevanRegistrationClient("wsEndPoint")
            temp_proxy.ClientCredentials.UserName.UserName = "SERVICE_USER_PLACEHOLDER"
            temp_proxy.ClientCredentials.UserName.Password = "SERVICE_PASSWORD_PLACEHOLDER"
            temp_proxy.Open()
            get_proxy = temp_proxy

        Catch ex As Exception
            get_proxy = Nothing
        End Try
    End Function
    Public Shared Sub test_and_reset_proxy()
        Try
            Dim y As String
            y = proxy.test_wcf_service("xTuple")
        Catch ex As Exception
            reset_proxy()

        End Try


    End Sub

    Public Shared Sub reset_proxy()

        Try
            proxy.Close()
        Catch ex As Exception
            Try
                proxy.Abort()
            Catch ex_1 As Exception

            End Try

        End Try
        Try
            Dim temp_proxy As SeltevanRegistration.SeltevanRegistrationClient = get_proxy()
            proxy = temp_proxy
        Catch ex As Exception

        End Try

        Exit Sub

    End Sub
End Class
