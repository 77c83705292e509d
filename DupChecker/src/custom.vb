' Reads the first line of data\custom.txt and splits it at commas into custom_arr; if the file is
' missing, it writes a note to DupChecker.error_log instead.
Imports System.IO

Public Class custom

    Public custom_arr As String()
    Public custom_file_name As String


    Public Sub New()
        If File.Exists(util.get_my_path("\data\custom.txt")) = True Then
            Try
                Dim sr As New StreamReader(util.get_my_path("\data\custom.txt"))
                custom_file_name = util.get_my_path("\data\custom.txt")
                Dim read_line As String = sr.ReadLine
                sr.Close()
                ' An empty file or any read error is caught and leaves custom_arr Nothing.
                custom_arr = read_line.Split(","c)
            Catch
                'get it on the next round
            End Try
        Else
            DupChecker.error_log.Add("can not find \data\custom.txt")
        End If
    End Sub
End Class
