''' <summary>
''' Hold settings as plain property bags. columns keeps one column's number, name, search and filter
''' values and a set of matching options. acl_column_class records a named field's start and end
''' positions, and acl_class records a table's name, file name and width. Only columns tracks edits:
''' most of its setters raise a shared changed flag, which stays set until a caller writes changed
''' back to False, so a caller can see whether any option moved since it last cleared the flag. No
''' setter checks its value, so out-of-range numbers and empty or Nothing strings are stored as
''' given.
''' </summary>
<Serializable()>
Public Class columns
    Private _col_number As Integer
    Private _col_name As String
    Private _search_value As String
    Private _ignore_case As Boolean
    Private _filter_value As String
    Private _number_of_matching_characters As Integer
    Private _remove_punctuation As Boolean
    Private _remove_honorific_prefixes As Boolean
    Private _remove_custom As Boolean
    Private _use_phonetic As Boolean
    Private _remove_articles As Boolean
    Private _remove_blanks As Boolean
    Private _remove_consecutive_blanks As Boolean
    Private _remove_digits As Boolean
    Private _remove_letters As Boolean
    Private _remove_synonyms As Boolean
    Private _filter_only As Boolean
    ''' <summary>
    ''' Every property setter except search_value's sets this marker, and nothing in the class
    ''' clears it. It therefore stays True until a caller assigns changed = False; a new instance
    ''' starts at False.
    ''' </summary>
    Private _changed As Boolean
    Private _match_only As Boolean
    Property col_number() As Integer
        Get
            Return _col_number
        End Get
        Set(ByVal Value As Integer)
            ' Only col_number compares before writing, so assigning the number it already holds (3
            ' over 3) leaves changed as it was. The other setters mark a change even when the new
            ' value equals the old one.
            If Not _col_number.Equals(Value) Then
                _col_number = Value
                _changed = True
            End If
        End Set
    End Property
    Property col_name() As String
        Get
            Return _col_name
        End Get
        Set(ByVal Value As String)
            _col_name = Value
            _changed = True
        End Set
    End Property
    Property search_value() As String
        Get
            Return _search_value
        End Get
        Set(ByVal Value As String)
            ' search_value is the one option whose edits leave changed untouched, so a new search
            ' value alone never shows up as a change.
            _search_value = Value
        End Set
    End Property
    Property filter_value() As String
        Get
            Return _filter_value
        End Get
        Set(ByVal Value As String)
            _filter_value = Value
            _changed = True
        End Set
    End Property

    Property ignore_case() As Boolean
        Get
            Return _ignore_case
        End Get
        Set(ByVal Value As Boolean)
            _ignore_case = Value
            _changed = True
        End Set
    End Property
    ''' <summary>
    ''' Callers reach _number_of_matching_characters through this property. No range is enforced, so
    ''' zero or negative counts are stored unchanged.
    ''' </summary>
    Property number_of_matching_caracters() As Integer
        Get
            Return _number_of_matching_characters
        End Get
        Set(ByVal Value As Integer)
            _number_of_matching_characters = Value
            _changed = True
        End Set
    End Property
    Property remove_honorific_prefixes() As Boolean
        Get
            Return _remove_honorific_prefixes
        End Get
        Set(ByVal Value As Boolean)
            _remove_honorific_prefixes = Value
            _changed = True
        End Set
    End Property
    Property remove_punctuation() As Boolean
        Get
            Return _remove_punctuation
        End Get
        Set(ByVal Value As Boolean)
            _remove_punctuation = Value
            _changed = True
        End Set
    End Property
    Property remove_custom() As Boolean
        Get
            Return _remove_custom
        End Get
        Set(ByVal Value As Boolean)
            _remove_custom = Value
            _changed = True
        End Set
    End Property
    Property remove_articles() As Boolean
        Get
            Return _remove_articles
        End Get
        Set(ByVal Value As Boolean)
            _remove_articles = Value
            _changed = True
        End Set
    End Property
    Property use_phonetic() As Boolean
        Get
            Return _use_phonetic
        End Get
        Set(ByVal Value As Boolean)
            _use_phonetic = Value
            _changed = True
        End Set
    End Property
    Property remove_blanks() As Boolean
        Get
            Return _remove_blanks
        End Get
        Set(ByVal Value As Boolean)
            _remove_blanks = Value
            _changed = True
        End Set
    End Property
    Property remove_consecutive_blanks() As Boolean
        Get
            Return _remove_consecutive_blanks
        End Get
        Set(ByVal Value As Boolean)
            _remove_consecutive_blanks = Value
            _changed = True
        End Set
    End Property
    Property remove_digits() As Boolean
        Get
            Return _remove_digits
        End Get
        Set(ByVal Value As Boolean)
            _remove_digits = Value
            _changed = True
        End Set
    End Property
    Property remove_letters() As Boolean
        Get
            Return _remove_letters
        End Get
        Set(ByVal Value As Boolean)
            _remove_letters = Value
            _changed = True
        End Set
    End Property
    Property remove_synonyms() As Boolean
        Get
            Return _remove_synonyms
        End Get
        Set(ByVal Value As Boolean)
            _remove_synonyms = Value
            _changed = True
        End Set
    End Property
    Property filter_only() As Boolean
        Get
            Return _filter_only
        End Get
        Set(ByVal Value As Boolean)
            _filter_only = Value
            _changed = True
        End Set
    End Property
    Property match_only() As Boolean
        Get
            Return _match_only
        End Get
        Set(ByVal Value As Boolean)
            _match_only = Value
            _changed = True
        End Set
    End Property
    ''' <summary>
    ''' Writing this property is the only way to reset the marker. Assigning True marks the object
    ''' changed without touching any option.
    ''' </summary>
    Property changed() As Boolean
        Get
            Return _changed
        End Get
        Set(ByVal Value As Boolean)
            _changed = Value
        End Set
    End Property
End Class
''' <summary>
''' Positions are stored as given. Nothing ties acl_ending_position to acl_starting_position, so a
''' reversed or zero pair is kept as is.
''' </summary>
Public Class acl_column_class
    Property acl_column_name() As String
        Get
            Return _acl_column_name
        End Get
        Set(ByVal Value As String)
            _acl_column_name = Value
        End Set
    End Property
    Property acl_starting_position() As Integer
        Get
            Return _acl_starting_position
        End Get
        Set(ByVal Value As Integer)
            _acl_starting_position = Value
        End Set
    End Property
    Property acl_ending_position() As Integer
        Get
            Return _acl_ending_position
        End Get
        Set(ByVal Value As Integer)
            _acl_ending_position = Value
        End Set
    End Property
    Private _acl_column_name As String
    Private _acl_starting_position As Integer
    Private _acl_ending_position As Integer
End Class

''' <summary>
''' Like acl_column_class, this only carries values: width and the two names are set and read back
''' with no checks and no change tracking.
''' </summary>
Public Class acl_class
    Property table_name() As String
        Get
            Return _table_name
        End Get
        Set(ByVal Value As String)
            _table_name = Value
        End Set
    End Property
    Property table_file_name() As String
        Get
            Return _table_file_name
        End Get
        Set(ByVal Value As String)
            _table_file_name = Value
        End Set
    End Property
    Property width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal Value As Integer)
            _width = Value
        End Set
    End Property
    Private _table_name As String
    Private _table_file_name As String
    Private _width As Integer

End Class
