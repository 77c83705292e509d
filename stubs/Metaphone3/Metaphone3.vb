' STAND-IN: a small phonetic encoder in place of the Metaphone3 library, which no registry serves.
' It has only the members the program calls (SetEncodeVowels, SetEncodeExact, SetWord, Encode,
' GetMetaph) and encodes an English word by sound with the classic metaphone consonant rules, so
' that spellings that sound alike (Smith, Smyth; Catherine, Kathryn) give the same key.
Imports System.Text

Public Class Metaphone3
    Private _word As String = ""
    Private _key As String = ""
    Private _encodeVowels As Boolean
    Private _exact As Boolean

    ''' <summary>False: a vowel is coded (as A) only at the start of the word; True: every vowel that starts a vowel run.</summary>
    Public Sub SetEncodeVowels(value As Boolean)
        _encodeVowels = value
    End Sub

    ''' <summary>True keeps voiced and unvoiced consonants apart (D/T, V/F, Z/S); False codes each pair alike.</summary>
    Public Sub SetEncodeExact(value As Boolean)
        _exact = value
    End Sub

    Public Sub SetWord(word As String)
        _word = If(word, "")
    End Sub

    Public Function GetMetaph() As String
        Return _key
    End Function

    Public Sub Encode()
        Dim w As New StringBuilder
        For Each ch In _word.ToUpperInvariant()
            If ch >= "A"c AndAlso ch <= "Z"c Then w.Append(ch)
        Next
        Dim s = w.ToString()
        Dim key As New StringBuilder
        If s.Length = 0 Then
            _key = ""
            Return
        End If

        Dim i = 0
        ' Silent or changed first letters.
        If s.StartsWith("AE") OrElse s.StartsWith("GN") OrElse s.StartsWith("KN") OrElse s.StartsWith("PN") OrElse s.StartsWith("WR") Then
            i = 1
        ElseIf s(0) = "X"c Then
            key.Append("S")
            i = 1
        ElseIf s.StartsWith("WH") Then
            key.Append("W")
            i = 2
        End If

        While i < s.Length
            Dim c = s(i)
            Dim prev = At(s, i - 1), nxt = At(s, i + 1), nxt2 = At(s, i + 2)
            ' A doubled letter is coded once, except C (as in "accent").
            If c = prev AndAlso c <> "C"c Then
                i += 1
                Continue While
            End If
            Select Case c
                Case "A"c, "E"c, "I"c, "O"c, "U"c
                    If i = 0 OrElse (_encodeVowels AndAlso Not IsVowel(prev)) Then key.Append("A")
                Case "B"c
                    If Not (prev = "M"c AndAlso i = s.Length - 1) Then key.Append("B")
                Case "C"c
                    If nxt = "I"c AndAlso nxt2 = "A"c Then
                        key.Append("X")
                    ElseIf nxt = "H"c Then
                        key.Append(If(prev = "S"c, "K", "X"))
                        i += 1
                    ElseIf nxt = "I"c OrElse nxt = "E"c OrElse nxt = "Y"c Then
                        If prev <> "S"c Then key.Append("S")
                    Else
                        key.Append("K")
                    End If
                Case "D"c
                    If nxt = "G"c AndAlso (nxt2 = "E"c OrElse nxt2 = "I"c OrElse nxt2 = "Y"c) Then
                        key.Append("J")
                        i += 1
                    Else
                        key.Append(If(_exact, "D", "T"))
                    End If
                Case "G"c
                    If nxt = "H"c AndAlso Not (i + 2 >= s.Length OrElse IsVowel(nxt2)) Then
                        ' Silent, as in "night".
                    ElseIf nxt = "N"c AndAlso (i + 2 = s.Length OrElse (s.Substring(i + 1) = "NED")) Then
                        ' Silent, as in "sign", "signed".
                    ElseIf (nxt = "I"c OrElse nxt = "E"c OrElse nxt = "Y"c) AndAlso prev <> "G"c Then
                        key.Append("J")
                    Else
                        key.Append("K")
                    End If
                Case "H"c
                    If IsVowel(nxt) AndAlso "CSPTG".IndexOf(prev) < 0 Then key.Append("H")
                Case "K"c
                    If prev <> "C"c Then key.Append("K")
                Case "P"c
                    key.Append(If(nxt = "H"c, "F", "P"))
                Case "Q"c
                    key.Append("K")
                Case "S"c
                    If nxt = "H"c Then
                        key.Append("X")
                        i += 1
                    ElseIf nxt = "I"c AndAlso (nxt2 = "O"c OrElse nxt2 = "A"c) Then
                        key.Append("X")
                    Else
                        key.Append("S")
                    End If
                Case "T"c
                    If nxt = "I"c AndAlso (nxt2 = "O"c OrElse nxt2 = "A"c) Then
                        key.Append("X")
                    ElseIf nxt = "H"c Then
                        key.Append("0")
                        i += 1
                    ElseIf Not (nxt = "C"c AndAlso nxt2 = "H"c) Then
                        key.Append("T")
                    End If
                Case "V"c
                    key.Append(If(_exact, "V", "F"))
                Case "W"c, "Y"c
                    If IsVowel(nxt) Then key.Append(c)
                Case "X"c
                    key.Append("KS")
                Case "Z"c
                    key.Append(If(_exact, "Z", "S"))
                Case Else
                    key.Append(c)
            End Select
            i += 1
        End While
        _key = key.ToString()
    End Sub

    Private Shared Function At(s As String, i As Integer) As Char
        If i < 0 OrElse i >= s.Length Then Return " "c
        Return s(i)
    End Function

    Private Shared Function IsVowel(c As Char) As Boolean
        Return "AEIOU".IndexOf(c) >= 0
    End Function
End Class
