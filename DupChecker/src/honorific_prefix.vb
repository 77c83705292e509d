' Reads the first line of data\honorific.txt and splits it at commas into honorific_prefix_arr; if
' the file is missing, it writes a note to DupChecker.error_log instead.
Imports System.IO

Public Class honorific_prefix
    Public honorific_prefix_arr As String()
    Public honorific_file_name As String

    Public Sub New()
        If File.Exists(util.get_my_path("\data\honorific.txt")) = True Then
            Try
                Dim sr As New StreamReader(util.get_my_path("\data\honorific.txt"))
                honorific_file_name = util.get_my_path("\data\honorific.txt")
                Dim read_line As String = sr.ReadLine
                sr.Close()
                ' An empty file or any read error is caught and leaves honorific_prefix_arr
                ' Nothing.
                honorific_prefix_arr = read_line.Split(","c)
            Catch
                'get it on the next round
            End Try
        Else
            DupChecker.error_log.Add("can not find \data\honorific.txt")
        End If
    End Sub
End Class
