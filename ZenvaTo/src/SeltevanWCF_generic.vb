' Deep-copies a list or single value by a BinaryFormatter round-trip through a memory stream;
' non-serializable types make Serialize throw.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Public Class SeltevanWCF_generic(Of t)

    Public Shared Function deepcopy(ByVal obj As List(Of t)) As List(Of t)
        Dim s As New MemoryStream()
        Dim f As New BinaryFormatter()
        f.Serialize(s, obj)
        ' Rewind so Deserialize reads from the start, not the end.
        s.Position = 0
        Return f.Deserialize(s)
    End Function
    Public Shared Function deepcopy_single(ByVal obj As t) As t
        Dim s As New MemoryStream()
        Dim f As New BinaryFormatter()
        f.Serialize(s, obj)
        s.Position = 0
        Return f.Deserialize(s)
    End Function
End Class
