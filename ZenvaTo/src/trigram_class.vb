''' <summary>
''' Holds recno, a trigram match count and a trigram total as plain properties.
''' </summary>
Public Class trigram_class
    Public Property recno As Integer
    Public Property match_count As Integer
    Public Property number_of_trigrams As Integer
End Class
