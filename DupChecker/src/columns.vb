''' <summary>
''' Holds the matching options for one column: its number and name, search and filter values, a
''' matching-character count and flags for which parts of the text to strip or compare. Every setter
''' except search_value and changed raises the changed flag. col_number raises it only when the new
''' value differs, while the other setters raise it even when the same value is assigned again. The
''' flag stays True until a caller clears it through the changed property, so it records any edit
''' since that reset.
''' </summary>
<Serializable()> _
Public Class columns

    Public Property col_number() As Int32
        Get
            Return _col_number
        End Get
        Set(ByVal value As Int32)
            If Not _col_number.Equals(value) Then
                _col_number = value
                _changed = True
            End If
        End Set
    End Property
    Private _col_number As Int32

    Public Property col_name As String
        Get
            Return _col_name
        End Get
        Set(ByVal value As String)
            _col_name = value
            _changed = True
        End Set
    End Property
    Private _col_name As String

    Public Property search_value As String
        Get
            Return _search_value
        End Get
        Set(ByVal value As String)
            _search_value = value
        End Set
    End Property
    Private _search_value As String

    Public Property filter_value As String
        Get
            Return _filter_value
        End Get
        Set(ByVal value As String)
            _filter_value = value
            _changed = True
        End Set
    End Property
    Private _filter_value As String


    Public Property ignore_case As Boolean
        Get
            Return _ignore_case
        End Get
        Set(ByVal value As Boolean)
            _ignore_case = value
            _changed = True
        End Set
    End Property
    Private _ignore_case As Boolean

    Public Property number_of_matching_caracters As Int32
        Get
            Return _number_of_matching_characters
        End Get
        Set(ByVal value As Int32)
            _number_of_matching_characters = value
            _changed = True
        End Set
    End Property
    Private _number_of_matching_characters As Int32

    Public Property remove_honorific_prefixes As Boolean
        Get
            Return _remove_honorific_prefixes
        End Get
        Set(ByVal value As Boolean)
            _remove_honorific_prefixes = value
            _changed = True
        End Set
    End Property
    Private _remove_honorific_prefixes As Boolean


    Public Property remove_punctuation As Boolean
        Get
            Return _remove_punctuation
        End Get
        Set(ByVal value As Boolean)
            _remove_punctuation = value
            _changed = True
        End Set
    End Property
    Private _remove_punctuation As Boolean

    Public Property remove_custom As Boolean
        Get
            Return _remove_custom
        End Get
        Set(ByVal value As Boolean)
            _remove_custom = value
            _changed = True
        End Set
    End Property
    Private _remove_custom As Boolean

    Public Property remove_articles As Boolean
        Get
            Return _remove_articles
        End Get
        Set(ByVal value As Boolean)
            _remove_articles = value
            _changed = True
        End Set
    End Property
    Private _remove_articles As Boolean

    Public Property use_phonetic As Boolean
        Get
            Return _use_phonetic
        End Get
        Set(ByVal value As Boolean)
            _use_phonetic = value
            _changed = True
        End Set
    End Property
    Private _use_phonetic As Boolean

    Public Property remove_blanks As Boolean
        Get
            Return _remove_blanks
        End Get
        Set(ByVal value As Boolean)
            _remove_blanks = value
            _changed = True
        End Set
    End Property
    Private _remove_blanks As Boolean

    Public Property remove_consecutive_blanks As Boolean
        Get
            Return _remove_consecutive_blanks
        End Get
        Set(ByVal value As Boolean)
            _remove_consecutive_blanks = value
            _changed = True
        End Set
    End Property
    Private _remove_consecutive_blanks As Boolean

    Public Property remove_digits As Boolean
        Get
            Return _remove_digits
        End Get
        Set(ByVal value As Boolean)
            _remove_digits = value
            _changed = True
        End Set
    End Property
    Private _remove_digits As Boolean

    Public Property remove_letters As Boolean
        Get
            Return _remove_letters
        End Get
        Set(ByVal value As Boolean)
            _remove_letters = value
            _changed = True
        End Set
    End Property
    Private _remove_letters As Boolean

    Public Property remove_synonyms As Boolean
        Get
            Return _remove_synonyms
        End Get
        Set(ByVal value As Boolean)
            _remove_synonyms = value
            _changed = True
        End Set
    End Property
    Private _remove_synonyms As Boolean

    Public Property filter_only As Boolean
        Get
            Return _filter_only
        End Get
        Set(ByVal value As Boolean)
            _filter_only = value
            _changed = True
        End Set
    End Property
    Private _filter_only As Boolean

    Public Property match_only As Boolean
        Get
            Return _match_only
        End Get
        Set(ByVal value As Boolean)
            _match_only = value
            _changed = True
        End Set
    End Property
    Private _match_only As Boolean

    Public Property changed As Boolean
        Get
            Return _changed
        End Get
        Set(ByVal value As Boolean)
            _changed = value
        End Set
    End Property
    Private _changed As Boolean


End Class
