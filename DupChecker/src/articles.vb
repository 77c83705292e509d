' Reads the first line of data\articles.txt and splits it at commas into articles_arr; if the file
' is missing, it writes a note to DupChecker.error_log instead.
Imports System.IO

Public Class articles
    Public articles_arr As String()
    Public articles_file_name As String

    Public Sub New()
        If File.Exists(util.get_my_path("\data\articles.txt")) = True Then
            Try
                Dim sr As New StreamReader(util.get_my_path("\data\articles.txt"))
                articles_file_name = util.get_my_path("\data\articles.txt")
                Dim read_line As String = sr.ReadLine
                sr.Close()
                ' An empty file or any read error is caught and leaves articles_arr Nothing.
                articles_arr = read_line.Split(","c)
            Catch
                'get it on the next round
            End Try
        Else
            DupChecker.error_log.Add("can not find \data\articles.txt")
        End If

    End Sub
End Class
