' Loads name pairs from every line of data\synonyms.txt into two lists paired by index, logging to
' DupChecker.error_log when the file is missing.
Imports System.IO

Public Class synonyms


    Public nickname As New List(Of String)
    Public fullname As New List(Of String)

    Public synonym_file_name As String
    'find the synonyms
    Public Sub New()
        If File.Exists(util.get_my_path("\data\synonyms.txt")) = True Then
            Try
                Dim sr As New StreamReader(util.get_my_path("\data\synonyms.txt"))
                synonym_file_name = util.get_my_path("\data\synonyms.txt")
                While sr.EndOfStream = False
                    Dim read_line As String = sr.ReadLine
                    Dim readarr As String() = read_line.Split(","c)

                    ' Lines need at least two comma fields and a non-blank last one;
                    ' Bob,Rob,Robert adds the whole line to nickname and Robert to fullname. A
                    ' read error keeps the lines loaded so far.
                    If readarr.Count > 1 And Not String.IsNullOrEmpty(readarr(readarr.Count - 1).Trim) Then
                        nickname.Add(read_line)
                        fullname.Add(readarr(readarr.Count - 1).Trim)
                    End If
                End While
                sr.Close()
            Catch
                'get it on the next round
            End Try
        Else
            DupChecker.error_log.Add("can not find \data\synonyms.txt")
        End If
    End Sub

End Class
