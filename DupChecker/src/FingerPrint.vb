Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' A stable id of this machine for the registration service: an MD5 of the machine id the
''' system keeps (/etc/machine-id, else the D-Bus one) and the machine name, as hex groups.
''' </summary>
Public Class FingerPrint
    Public Shared Function Value() As String
        Dim source As String = Environment.MachineName
        For Each f As String In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            If File.Exists(f) Then
                source = File.ReadAllText(f).Trim & "|" & source
                Exit For
            End If
        Next
        Dim hash As Byte() = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(source))
        Dim hex As String = BitConverter.ToString(hash).Replace("-", "")
        Return String.Join("-", Enumerable.Range(0, 8).Select(Function(i) hex.Substring(i * 4, 4)))
    End Function
End Class
