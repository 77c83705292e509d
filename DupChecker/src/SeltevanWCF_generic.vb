' Deep-copies lists or single objects by round-tripping them through DataContractSerializer. It
' also fetches the world_countries or us_states list from the Seltevan service, chosen by the name
' of t. The fetch first pings and, if needed, rebuilds the shared proxy in SeltevanWCFclass. It
' then starts the matching Begin call, spins the progress bar on the calling thread until the call
' finishes, ends it and copies the result into the caller's list. Errors go to the label and the
' optional error string.
Imports System.IO
Imports System.Runtime.Serialization
Public Class SeltevanWCF_generic(Of t)
    Public Shared Function deepcopy(ByVal obj As List(Of t)) As List(Of t)
        Dim memstream As New MemoryStream()
        ' preserveObjectReferences is True, so objects shared within the list, or cycles, stay
        ' shared in the copy instead of being duplicated; the Integer.MaxValue item limit keeps
        ' large lists from being rejected.
        Dim formatter As New DataContractSerializer(GetType(List(Of t)), Nothing, Integer.MaxValue, False, True, Nothing)
        formatter.WriteObject(memstream, obj)
        ' Rewinding is required, because otherwise ReadObject would start at the end of the
        ' written data and fail.
        memstream.Position = 0
        Return formatter.ReadObject(memstream)
    End Function
    Public Shared Function deepcopy_single(ByVal obj As t) As t
        Dim memstream As New MemoryStream()
        Dim formatter As New DataContractSerializer(GetType(t), Nothing, Integer.MaxValue, False, True, Nothing)
        formatter.WriteObject(memstream, obj)
        memstream.Position = 0
        Return formatter.ReadObject(memstream)
    End Function
    Public Shared Sub getWCF_background(ByRef returnobject As List(Of t), ByRef TSP As ProgressBar, ByRef TSL As Label, _
                                        Optional ByRef errormessage As String = Nothing)

        Try
            ' checks and resets if connection is closed
            SeltevanWCFclass.test_and_reset_proxy()
            Dim getData As IAsyncResult

            ' Dispatch is on the simple type name only, so any other t leaves getData Nothing, the
            ' IsCompleted check below throws, and the Catch path reports a lost connection.
            Select Case GetType(t).Name
                Case "world_countries"
                    getData = SeltevanWCFclass.proxy.BeginSeltevanWS_Get_world_countries(Nothing, Nothing)
                Case "us_states"
                    getData = SeltevanWCFclass.proxy.BeginSeltevanWS_Get_us_states(Nothing, Nothing)
                Case Else
            End Select

            ' run the progress bar while wcf function runs
            TSP.Value = 0
            ' Blocks the calling thread, polling every 120 ms; the bar climbs by 10 and wraps from
            ' 100 back to 10, so one sweep takes ten polls, about 1.2 seconds.
            Do Until getData.IsCompleted
                Threading.Thread.Sleep(120)
                If TSP.Value = 100 Then
                    TSP.Value = 0
                End If
                TSP.Value += 10
            Loop


            Dim templist As Object
            templist = Nothing
            Select Case GetType(t).Name
                Case "world_countries"
                    templist = SeltevanWCFclass.proxy.EndSeltevanWS_Get_world_countries(getData)
                Case "us_states"
                    templist = SeltevanWCFclass.proxy.EndSeltevanWS_Get_us_states(getData)
                Case Else
            End Select


            ' The caller's list is emptied and refilled in place once the End call returns; a
            ' failure before this point leaves its old contents untouched.
            returnobject.Clear()
            For Each item As t In CType(templist, List(Of t))
                returnobject.Add(item)
            Next

        Catch ex As Exception
            TSL.Text = "Error: the communication with Seltevan server was lost.  Please try restarting application."
            ' The message is copied only when the caller passed a string that is not Nothing, so a
            ' Nothing variable stays Nothing.
            If errormessage IsNot Nothing Then
                errormessage = TSL.Text
            End If
        End Try
        ' This sits outside the Try, so the bar is reset after both success and failure.
        TSP.Value = 0

    End Sub
End Class
