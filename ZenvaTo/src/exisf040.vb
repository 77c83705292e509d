' Holds one flat set of settings as private fields: connection details, source file and worksheet
' options, and output and batch choices. Each field is read and written through a property with no
' other logic. Nothing in the class validates, converts or links values, so every range or format
' rule lives with the callers. Older properties compare the new value with the stored one before
' assigning, while later ones assign directly; both leave the same stored value.
Option Explicit On
Option Strict On
Public Class exisf040
    ''' <summary>
    ''' Fields keep their type defaults until set: Integer 0, Boolean False, String Nothing, so
    ''' reading descr or dsn before assignment returns Nothing.
    ''' </summary>
    Dim connection_idField As Integer
    ''' <summary>
    ''' A Date never assigned reads as Date.MinValue, so callers cannot tell an unset date from that
    ''' value.
    ''' </summary>
    Dim date_addedField As Date
    Dim date_modifiedField As Date
    ''' <summary>
    ''' Char fields such as this one default to Chr(0), the null character, so an unset delimiter or
    ''' qualifier is Chr(0) rather than a space or comma.
    ''' </summary>
    Dim delimiter_typeField As Char
    Dim descrField As String
    Dim dsnField As String
    Dim seltevan_user_idField As String
    Dim file_nameField As String
    Dim no_data_retrievalField As Boolean
    Dim passwordField As String
    Dim provider_nameField As String
    Dim schema_nameField As String
    Dim server_nameField As String
    Dim skip_first_recordField As Boolean
    Dim sql_textField As String
    ''' <summary>
    ''' This field is exposed through the property table_name, not tablename, so code looking it up
    ''' by property name must use table_name.
    ''' </summary>
    Dim tablenameField As String
    Dim stored_procField As String
    Dim text_qualifierField As Char
    Dim typeField As Char
    Dim user_idField As String
    Dim user_modifiedField As String
    Dim worksheetField As String
    Dim worksheet_columnsField As String
    Dim trackball_fieldField As Integer
    Dim _search_value As String
    Dim _odbc_type_selection As Char
    Dim _output_type As Char
    Dim _output_worksheet_name As String
    Dim _output_file_name As String
    Dim _output_delimiter As Char
    Dim _other_delimiter As Char
    Dim _output_text_qualifier As Char
    Dim _number_of_threads As Integer
    Dim _reporting_interval As Integer
    ''' <summary>
    ''' Server, database and port are all Strings, so no numeric parsing or range check happens on
    ''' assignment.
    ''' </summary>
    Dim _server As String
    Dim _database As String
    Dim _port As String
    Dim _ssl As Boolean
    Dim _table_qualifier_left As Char
    Dim _table_qualifier_right As Char
    Dim _integrated As Boolean
    Dim _acl_dictionary_file_name As String
    Dim _output_to As Char
    Dim _levenshtein As Boolean
    Dim _trigram As Boolean
    Dim _override_file_in_batch_mode As Boolean
    Dim _batch_output_to As Char
    Dim _batch_output_delimiter As Char
    Dim _batch_other_delimiter As Char
    Dim _batch_output_text_qualifier As Char
    Dim _batch_number_of_threads As Integer
    Dim _firstLineNumberInATextFile As String


    ''' <summary>
    ''' Value-typed properties in this older style assign only when Equals reports a different
    ''' value; assigning the same value is a no-op, and the end state matches a plain assignment.
    ''' </summary>
    Public Property connection_id() As Integer
        Get
            Return Me.connection_idField
        End Get
        Set(ByVal value As Integer)
            If (Me.connection_idField.Equals(value) <> True) Then
                Me.connection_idField = value

            End If
        End Set
    End Property

    Public Property date_added() As Date
        Get
            Return Me.date_addedField
        End Get
        Set(ByVal value As Date)
            ' Date.Equals compares tick counts, so two Dates at the same instant but with
            ' different Kind count as equal and the stored Kind is kept.
            If (Me.date_addedField.Equals(value) <> True) Then
                Me.date_addedField = value

            End If
        End Set
    End Property

    Public Property date_modified() As Date
        Get
            Return Me.date_modifiedField
        End Get
        Set(ByVal value As Date)
            If (Me.date_modifiedField.Equals(value) <> True) Then
                Me.date_modifiedField = value

            End If
        End Set
    End Property

    Public Property delimiter_type() As Char
        Get
            Return Me.delimiter_typeField
        End Get
        Set(ByVal value As Char)
            ' Char.Equals compares code points exactly, so 'a' and 'A' differ and either one
            ' replaces the other.
            If (Me.delimiter_typeField.Equals(value) <> True) Then
                Me.delimiter_typeField = value

            End If
        End Set
    End Property

    Public Property descr() As String
        Get
            Return Me.descrField
        End Get
        Set(ByVal value As String)
            ' String properties compare references, not text. Setting an equal string held in a
            ' different instance still assigns; only the same instance, or Nothing over Nothing,
            ' skips the write. Either way the stored text matches value.
            If (Object.ReferenceEquals(Me.descrField, value) <> True) Then
                Me.descrField = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' Newer properties like this one assign unconditionally, and any value, including Nothing, is
    ''' stored as given.
    ''' </summary>
    Public Property acl_dictionary_file_name() As String
        Get
            Return _acl_dictionary_file_name
        End Get
        Set(ByVal value As String)
            _acl_dictionary_file_name = value
        End Set
    End Property

    Public Property dsn() As String
        Get
            Return Me.dsnField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.dsnField, value) <> True) Then
                Me.dsnField = value

            End If
        End Set
    End Property

    Public Property seltevan_user_id() As String
        Get
            Return Me.seltevan_user_idField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.seltevan_user_idField, value) <> True) Then
                Me.seltevan_user_idField = value

            End If
        End Set
    End Property

    Public Property file_name() As String
        Get
            Return Me.file_nameField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.file_nameField, value) <> True) Then
                Me.file_nameField = value

            End If
        End Set
    End Property


    Public Property no_data_retrieval() As Boolean
        Get
            Return Me.no_data_retrievalField
        End Get
        Set(ByVal value As Boolean)
            If (Me.no_data_retrievalField.Equals(value) <> True) Then
                Me.no_data_retrievalField = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' The value is held as a plain String for the instance's lifetime; nothing here clears or
    ''' masks it.
    ''' </summary>
    Public Property password() As String
        Get
            Return Me.passwordField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.passwordField, value) <> True) Then
                Me.passwordField = value

            End If
        End Set
    End Property

    Public Property provider_name() As String
        Get
            Return Me.provider_nameField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.provider_nameField, value) <> True) Then
                Me.provider_nameField = value

            End If
        End Set
    End Property

    Public Property schema_name() As String
        Get
            Return Me.schema_nameField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.schema_nameField, value) <> True) Then
                Me.schema_nameField = value

            End If
        End Set
    End Property

    Public Property server_name() As String
        Get
            Return Me.server_nameField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.server_nameField, value) <> True) Then
                Me.server_nameField = value

            End If
        End Set
    End Property

    Public Property skip_first_record() As Boolean
        Get
            Return Me.skip_first_recordField
        End Get
        Set(ByVal value As Boolean)
            If (Me.skip_first_recordField.Equals(value) <> True) Then
                Me.skip_first_recordField = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' sql_text and stored_proc are independent fields: setting one does not clear the other, so a
    ''' caller choosing between them must decide which to read.
    ''' </summary>
    Public Property sql_text() As String
        Get
            Return Me.sql_textField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.sql_textField, value) <> True) Then
                Me.sql_textField = value

            End If
        End Set
    End Property

    Public Property stored_proc() As String
        Get
            Return Me.stored_procField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.stored_procField, value) <> True) Then
                Me.stored_procField = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' text_qualifier and output_text_qualifier are separate fields; changing one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Property text_qualifier() As Char
        Get
            Return Me.text_qualifierField
        End Get
        Set(ByVal value As Char)
            If (Me.text_qualifierField.Equals(value) <> True) Then
                Me.text_qualifierField = value

            End If
        End Set
    End Property

    Public Property type() As Char
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As Char)
            If (Me.typeField.Equals(value) <> True) Then
                Me.typeField = value
            End If
        End Set
    End Property

    Public Property user_id() As String
        Get
            Return Me.user_idField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.user_idField, value) <> True) Then
                Me.user_idField = value

            End If
        End Set
    End Property

    Public Property user_modified() As String
        Get
            Return Me.user_modifiedField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.user_modifiedField, value) <> True) Then
                Me.user_modifiedField = value

            End If
        End Set
    End Property

    Public Property worksheet() As String
        Get
            Return Me.worksheetField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.worksheetField, value) <> True) Then
                Me.worksheetField = value

            End If
        End Set
    End Property

    Public Property worksheet_columns() As String
        Get
            Return Me.worksheet_columnsField
        End Get
        Set(ByVal value As String)
            If (Object.ReferenceEquals(Me.worksheet_columnsField, value) <> True) Then
                Me.worksheet_columnsField = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes trackball_fieldField.
    ''' </summary>
    Public Property trackball_field() As Integer
        Get
            Return Me.trackball_fieldField
        End Get
        Set(ByVal value As Integer)
            If (Me.trackball_fieldField.Equals(value) <> True) Then
                Me.trackball_fieldField = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' other_delimiter is stored apart from delimiter_type and output_delimiter, and nothing here
    ''' copies values between them.
    ''' </summary>
    Public Property other_delimiter() As Char
        Get
            Return _other_delimiter
        End Get
        Set(ByVal value As Char)
            _other_delimiter = value
        End Set
    End Property

    Public Property output_delimiter() As Char
        Get
            Return _output_delimiter
        End Get
        Set(ByVal value As Char)
            _output_delimiter = value
        End Set
    End Property
    Public Property output_type() As Char
        Get
            Return _output_type
        End Get
        Set(ByVal value As Char)
            _output_type = value
        End Set
    End Property
    Public Property output_worksheet_name() As String
        Get
            Return _output_worksheet_name
        End Get
        Set(ByVal value As String)
            _output_worksheet_name = value
        End Set
    End Property
    Public Property output_file_name() As String
        Get
            Return _output_file_name
        End Get
        Set(ByVal value As String)
            _output_file_name = value
        End Set
    End Property
    Public Property output_text_qualifier() As Char
        Get
            Return _output_text_qualifier
        End Get
        Set(ByVal value As Char)
            _output_text_qualifier = value
        End Set
    End Property
    ''' <summary>
    ''' table_name reads and writes tablenameField directly with no change check, unlike the other
    ''' older-style fields.
    ''' </summary>
    Public Property table_name() As String
        Get
            Return tablenameField
        End Get
        Set(ByVal value As String)
            tablenameField = value
        End Set
    End Property

    ''' <summary>
    ''' ODBC_type_selection keeps its own Char field and is not derived from provider_name or dsn.
    ''' </summary>
    Public Property ODBC_type_selection() As Char
        Get
            Return _odbc_type_selection
        End Get
        Set(ByVal value As Char)
            _odbc_type_selection = value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted, including 0 or negative counts, so callers must check the range
    ''' themselves.
    ''' </summary>
    Public Property number_of_threads() As Integer
        Get
            Return _number_of_threads
        End Get
        Set(ByVal value As Integer)
            _number_of_threads = value
        End Set
    End Property

    ''' <summary>
    ''' reporting_interval defaults to 0 like every Integer field and is stored unchecked.
    ''' </summary>
    Public Property reporting_interval() As Integer
        Get
            Return _reporting_interval
        End Get
        Set(ByVal value As Integer)
            _reporting_interval = value
        End Set
    End Property
    Public Property server() As String
        Get
            Return _server
        End Get
        Set(ByVal value As String)
            _server = value
        End Set
    End Property
    Public Property database() As String
        Get
            Return _database
        End Get
        Set(ByVal value As String)
            _database = value
        End Set
    End Property
    ''' <summary>
    ''' Because port is a String, non-numeric text is stored without error; parsing is left to
    ''' whoever reads it.
    ''' </summary>
    Public Property port() As String
        Get
            Return _port
        End Get
        Set(ByVal value As String)
            _port = value
        End Set
    End Property
    ''' <summary>
    ''' ssl and integrated are independent Booleans; setting integrated True does not clear user_id
    ''' or password.
    ''' </summary>
    Public Property ssl() As Boolean
        Get
            Return _ssl
        End Get
        Set(ByVal value As Boolean)
            _ssl = value
        End Set
    End Property
    ''' <summary>
    ''' The left and right table qualifiers are separate fields, so a pair such as '[' and ']' can
    ''' differ, or both can hold the same character; both default to Chr(0).
    ''' </summary>
    Public Property table_qualifier_left() As Char
        Get
            Return _table_qualifier_left
        End Get
        Set(ByVal value As Char)
            _table_qualifier_left = value
        End Set
    End Property
    Public Property table_qualifier_right() As Char
        Get
            Return _table_qualifier_right
        End Get
        Set(ByVal value As Char)
            _table_qualifier_right = value
        End Set
    End Property
    Public Property integrated() As Boolean
        Get
            Return _integrated
        End Get
        Set(ByVal value As Boolean)
            _integrated = value
        End Set
    End Property
    ''' <summary>
    ''' levenshtein and trigram are separate flags; both can be True at once, and nothing here makes
    ''' them exclusive.
    ''' </summary>
    Public Property levenshtein() As Boolean
        Get
            Return _levenshtein
        End Get
        Set(ByVal value As Boolean)
            _levenshtein = value
        End Set
    End Property
    Public Property trigram() As Boolean
        Get
            Return _trigram
        End Get
        Set(ByVal value As Boolean)
            _trigram = value
        End Set
    End Property

    Public Property output_to() As Char
        Get
            Return _output_to
        End Get
        Set(ByVal value As Char)
            ' The check reads through the output_to getter rather than _output_to; since the
            ' getter returns the field unchanged, the effect is the same guarded assignment.
            If (output_to.Equals(value) <> True) Then
                _output_to = value
            End If
        End Set
    End Property

    Public Property override_file_in_batch_mode() As Boolean
        Get
            Return _override_file_in_batch_mode
        End Get
        Set(ByVal value As Boolean)
            ' This uses the same guarded style through the getter, so assigning an equal Boolean
            ' skips the write.
            If (override_file_in_batch_mode.Equals(value) <> True) Then
                _override_file_in_batch_mode = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Batch settings are stored apart from output_to, output_delimiter, output_text_qualifier and
    ''' number_of_threads, so changing one of those leaves its batch counterpart untouched.
    ''' </summary>
    Public Property batch_output_to() As Char
        Get
            Return _batch_output_to
        End Get
        Set(ByVal value As Char)
            If (batch_output_to.Equals(value) <> True) Then
                _batch_output_to = value
            End If
        End Set
    End Property

    Public Property batch_output_delimiter() As Char
        Get
            Return _batch_output_delimiter
        End Get

        Set(ByVal value As Char)
            _batch_output_delimiter = value
        End Set
    End Property
    Public Property batch_output_text_qualifier() As Char
        Get
            Return _batch_output_text_qualifier
        End Get

        Set(ByVal value As Char)
            _batch_output_text_qualifier = value
        End Set
    End Property

    ''' <summary>
    ''' Setting number_of_threads to 4 leaves batch_number_of_threads at its default 0 until it is
    ''' set itself.
    ''' </summary>
    Public Property batch_number_of_threads As Integer
        Get
            Return _batch_number_of_threads
        End Get
        Set(ByVal value As Integer)
            _batch_number_of_threads = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as String, this holds whatever text is assigned with no numeric check, and reads
    ''' Nothing until set.
    ''' </summary>
    Public Property firstLineNumberInATextFile As String
        Get
            Return _firstLineNumberInATextFile
        End Get
        Set(ByVal value As String)
            _firstLineNumberInATextFile = value
        End Set
    End Property


End Class
