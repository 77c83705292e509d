' Makes deep copies of a list or a single value by round-tripping it through a BinaryFormatter in
' memory, so every object reached must be serializable.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Public Class my_generic(Of t)
    Public Shared Function deepcopy(ByVal obj As List(Of t)) As List(Of t)
        Dim bf = New BinaryFormatter()
        Dim ms = New MemoryStream()
        bf.Serialize(ms, obj)
        ' Rewind, or Deserialize would start reading at the stream's end.
        ms.Position = 0
        Return DirectCast(bf.Deserialize(ms), List(Of t))
    End Function
    Public Shared Function deepcopy_single(ByVal obj As t) As t
        Dim bf = New BinaryFormatter()
        Dim ms = New MemoryStream()
        bf.Serialize(ms, obj)
        ms.Position = 0
        Return CType(bf.Deserialize(ms), t)
    End Function
End Class
