''' <summary>
''' One shared client serves every call, and reset_proxy replaces it, so read SeltevanWCFclass.proxy
''' each time rather than keeping a copy.
''' </summary>
Public Class SeltevanWCFclass
    ''' <summary>
    ''' Built at class load with the client's default constructor, unlike get_proxy, which uses the
    ''' wsEndPoint configuration and credentials.
    ''' </summary>
    Public Shared proxy As New SeltevanRegistration.SeltevanRegistrationClient
    ''' <summary>
    ''' Its no-argument signature matches test_and_reset_proxy, so the ping can be started with
    ''' BeginInvoke.
    ''' </summary>
    Delegate Sub test_and_reset_proxy_background()
    ''' <summary>
    ''' Sends the machine ID, product name and version as a MachineProductUsage that pg serializes
    ''' and encrypts with CNSTkey, then decrypts the reply into the same type. Any failure sets
    ''' proxy to Nothing and returns Nothing, so the next call here builds a fresh default client at
    ''' the check below.
    ''' </summary>
    Public Shared Function test_and_reset_proxy_and_get_latest_version_with_machine(ByVal inMachineId As String, ByVal inprogramName As String, ByVal CNSTkey As String, ByVal currentAssemblyVersion As String, ByVal pg As registry) As SeltevanRegistration.MachineProductUsage
        Try
            Dim resp As String = ""
            Dim pu As SeltevanRegistration.MachineProductUsage = Nothing
            If proxy Is Nothing Then
                proxy = New SeltevanRegistration.SeltevanRegistrationClient
            End If

            ' To reduce server-side programming required, just use the ProductUsage class, irrelevant fields are not coded/ used.
            Dim inputInfo As New SeltevanRegistration.MachineProductUsage
            inputInfo.machineID = inMachineId
            inputInfo.seltevan_product = inprogramName
            inputInfo.excelDBTCurrnetVersion = currentAssemblyVersion
            If proxy IsNot Nothing Then
                resp = proxy.getMachineExpirationDateAndVersion(pg.serialize_encrypt_class(Of SeltevanRegistration.MachineProductUsage)(inputInfo, CNSTkey))
                pu = pg.deserialize_decrypt_class(Of SeltevanRegistration.MachineProductUsage)(resp, CNSTkey)
            End If


            test_and_reset_proxy_and_get_latest_version_with_machine = pu

        Catch ex As Exception
            proxy = Nothing
            test_and_reset_proxy_and_get_latest_version_with_machine = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns an opened client for the wsEndPoint configuration, with user-name credentials set
    ''' before Open, or Nothing if creating or opening fails; reset_proxy stores that Nothing in
    ''' proxy as well.
    ''' </summary>
    Public Shared Function get_proxy() As SeltevanRegistration.SeltevanRegistrationClient
        Try
            Dim tempProxy As New SeltevanRegistration.SeltevanRegistrationClient("wsEndPoint")

            tempProxy.ClientCredentials.UserName.UserName = "YOUR_SERVICE_USER"
            tempProxy.ClientCredentials.UserName.Password = "YOUR_SERVICE_PASSWORD"
            tempProxy.Open()
            get_proxy = tempProxy

        Catch ex As Exception
            get_proxy = Nothing
        End Try

    End Function
    Public Shared Sub test_and_reset_background(ByRef TSP As ToolStripProgressBar)
        ' create delegate to make a backGroundworker thread.
        Dim Test_proxy As IAsyncResult
        ' The ping runs on a thread-pool thread through BeginInvoke while this thread animates the
        ' bar, in the same loop as SeltevanWCF_generic.
        Dim objDel As New test_and_reset_proxy_background(AddressOf test_and_reset_proxy)
        Test_proxy = objDel.BeginInvoke(Nothing, Nothing)

        ' run the progress bar while wcf function runs
        TSP.Value = 0
        Do Until Test_proxy.IsCompleted
            Threading.Thread.Sleep(120)
            If TSP.Value = 100 Then
                TSP.Value = 0
            End If
            TSP.Value += 10
        Loop

        TSP.Value = 0
        ' EndInvoke completes the asynchronous call, and the wait handle is closed afterwards to
        ' release it.
        objDel.EndInvoke(Test_proxy)
        ' cleanup
        Test_proxy.AsyncWaitHandle.Close()
    End Sub
    Public Shared Sub test_and_reset_proxy()
        Try
            ' The reply is unused; any exception, including a faulted channel or proxy being
            ' Nothing, counts as a failed connection.
            Dim res As String = proxy.test_wcf_service("xTuple")
        Catch ex As Exception
            ' reset proxy and try again
            reset_proxy()
        End Try
    End Sub
    ''' <summary>
    ''' Close is tried first for a graceful shutdown; a faulted client throws there, so Abort is the
    ''' fallback. Every exception is swallowed, so this never throws. If get_proxy fails, proxy
    ''' stays Nothing, and the next test_and_reset_proxy fails its ping and resets again.
    ''' </summary>
    Public Shared Sub reset_proxy()
        Try
            ' close old connection
            proxy.Close()
        Catch ex As Exception
            Try
                proxy.Abort()
            Catch ex2 As Exception
            End Try
        End Try
        Try
            ' assign new connection to proxy
            proxy = get_proxy()
        Catch ex As Exception
        End Try
    End Sub

End Class
