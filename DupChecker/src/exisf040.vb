Imports DupChecker.SeltevanRegistration
''' <summary>
''' A named column with start and end positions; nothing checks that start is at most end or that
''' either is positive.
''' </summary>
Public Class acl_column_class
    Private _acl_column_name As String
    Private _acl_starting_position As Int32
    Private _acl_ending_position As Int32

    Public Property acl_column_name As String
        Get
            Return _acl_column_name
        End Get
        Set(ByVal value As String)
            _acl_column_name = value
        End Set
    End Property


    Public Property acl_starting_position As Int32
        Get
            Return _acl_starting_position
        End Get
        Set(ByVal value As Int32)
            ' Assigned without reading acl_ending_position, so the two positions can be set in
            ' either order.
            _acl_starting_position = value
        End Set
    End Property


    Public Property acl_ending_position As Int32
        Get
            Return _acl_ending_position
        End Get
        Set(ByVal value As Int32)
            _acl_ending_position = value
        End Set
    End Property
End Class

''' <summary>
''' A table's name, file name and width; nothing checks the width.
''' </summary>
Public Class acl_class


    Private _table_name As String
    Public Property table_name As String
        Get
            Return _table_name
        End Get
        Set(ByVal value As String)
            _table_name = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from table_name, so setting one leaves the other as it was.
    ''' </summary>
    Private _table_file_name As String
    Public Property table_file_name As String
        Get
            Return _table_file_name
        End Get
        Set(ByVal value As String)
            _table_file_name = value
        End Set
    End Property

    Private _width As Int32
    Public Property width As Int32
        Get
            Return _width
        End Get
        Set(ByVal value As Int32)
            _width = value
        End Set
    End Property


End Class

''' <summary>
''' Holds one data-source connection plus its output and batch settings.
''' </summary>
Public Class exisf040
    ' MUST BE AN EXACT MATCH TO LOG_EF40 in Web MAX db.  
    ' variables contain the same names as the data.  
    Private connection_idField As Integer
    ''' <summary>
    ''' Date members read as Date.MinValue until set.
    ''' </summary>
    Private date_addedField As Date
    Private date_modifiedField As Date
    ''' <summary>
    ''' Unset Char members read as Chr(0), not a space, so test against that for "not set".
    ''' </summary>
    Private delimiter_typeField As Char
    ''' <summary>
    ''' The String members from here to worksheet_columnsField hold Nothing, not an empty string,
    ''' until their setters run.
    ''' </summary>
    Private descrField As String
    Private dsnField As String
    Private seltevan_user_idField As String
    Private file_nameField As String
    Private no_data_retrievalField As Boolean
    Private passwordField As String
    Private provider_nameField As String
    Private schema_nameField As String
    Private server_nameField As String
    Private skip_first_recordField As Boolean
    Private sql_textField As String
    ''' <summary>
    ''' The only member of this group whose property name, table_name, is not its field name minus
    ''' the Field suffix.
    ''' </summary>
    Private tablenameField As String
    Private stored_procField As String
    ''' <summary>
    ''' flatfile's loaders treat a Chr(0) or space qualifier as no qualifier and split on the
    ''' delimiter alone, so this field's unset value matches that case.
    ''' </summary>
    Private text_qualifierField As Char
    Private typeField As Char
    Private user_idField As String
    Private user_modifiedField As String
    Private worksheetField As String
    Private worksheet_columnsField As String
    ''' <summary>
    ''' An Int32 that starts at 0; its setter uses the same Equals compare as connection_id.
    ''' </summary>
    Private trackball_fieldField As Int32
    ' ADDITIONAL MEMBERS NOT FOUND IN LOG_EF40:
    Private _search_value As String
    Private _odbc_type_selection As Char
    ''' <summary>
    ''' _output_type and _output_to are separate fields behind separate properties, so setting one
    ''' never changes the other.
    ''' </summary>
    Private _output_type As Char
    Private _output_worksheet_name As String
    Private _output_file_name As String
    Private _output_delimiter As Char
    Private _other_delimiter As Char
    Private _output_text_qualifier As Char
    ''' <summary>
    ''' Defaults to 0 and is not range checked here; the same holds for batch_number_of_threads.
    ''' </summary>
    Private _number_of_threads As Int32
    ''' <summary>
    ''' Starts at 0, and its setter stores any Int32, including zero or negative values.
    ''' </summary>
    Private _reporting_interval As Int32
    ''' <summary>
    ''' Separate from server_nameField: the server and server_name properties each keep their own
    ''' value, and setting one does not update the other.
    ''' </summary>
    Private _server As String
    ''' <summary>
    ''' Held as a String, so it needs parsing wherever a number is required.
    ''' </summary>
    Private _database As String
    ''' <summary>
    ''' Like _database, a String, so any text is stored as given, including text that is not digits.
    ''' </summary>
    Private _port As String
    Private _ssl As Boolean
    ''' <summary>
    ''' The left and right qualifiers are set one at a time, and nothing here makes them a matching
    ''' pair.
    ''' </summary>
    Private _table_qualifier_left As Char
    Private _table_qualifier_right As Char
    Private _integrated As Boolean

    ''' <summary>
    ''' Its setter assigns directly, unlike the descr and dsn setters around it, which compare
    ''' first.
    ''' </summary>
    Private _acl_dictionary_file_name As String
    Private _output_to As Char

    ''' <summary>
    ''' The two flags are independent Booleans, so both can be True or both False; nothing here
    ''' makes them exclusive.
    ''' </summary>
    Private _levenshtein As Boolean
    Private _trigram As Boolean


    ''' <summary>
    ''' The batch_ members are separate fields from output_to and the output_ settings, so changing
    ''' one set leaves the other untouched.
    ''' </summary>
    Private _override_file_in_batch_mode As Boolean
    ''' <summary>
    ''' batch_output_to compares with the current value before it assigns, while the
    ''' batch_output_delimiter, batch_output_text_qualifier and batch_number_of_threads setters
    ''' assign directly.
    ''' </summary>
    Private _batch_output_to As Char

    Private _batch_output_delimiter As Char
    Private _batch_other_delimiter As Char
    Private _batch_output_text_qualifier As Char
    Private _batch_number_of_threads As Int32
    ''' <summary>
    ''' Held as a String, not a number.
    ''' </summary>
    Private _firstLineNumberInATextFile As String

    ''' <summary>
    ''' The LOG_EF40 setters write only when the value differs. Value types compare with Equals, and
    ''' strings compare with ReferenceEquals.
    ''' </summary>
    Public Property connection_id() As Int32
        Get
            Return connection_idField
        End Get
        Set(value As Int32)
            ' Int32.Equals compares values, so setting the current id again leaves the field as it
            ' was.
            If (Me.connection_idField.Equals(value) <> True) Then
                Me.connection_idField = value
            End If
        End Set
    End Property

    Public Property date_added() As Date
        Get
            Return Me.date_addedField
        End Get
        Set(value As Date)
            ' DateTime.Equals compares ticks and ignores Kind, so a value with the same ticks but
            ' a different Kind is not stored, and the old Kind stays.
            If (Me.date_addedField.Equals(value) <> True) Then
                Me.date_addedField = value
            End If
        End Set
    End Property

    Public Property date_modified() As Date
        Get
            Return Me.date_modifiedField
        End Get
        Set(value As Date)
            ' The same compare as date_added applies, so a change of Kind alone is not stored here
            ' either.
            If (Me.date_modifiedField.Equals(value) <> True) Then
                Me.date_modifiedField = value
            End If
        End Set
    End Property
    Public Property delimiter_type() As Char
        Get
            Return Me.delimiter_typeField
        End Get
        Set(value As Char)
            ' Char.Equals compares code units exactly, so a change of case alone, such as "a" to
            ' "A", still counts as different and is assigned.
            If (Me.delimiter_typeField.Equals(value) <> True) Then
                Me.delimiter_typeField = value

            End If
        End Set
    End Property

    Public Property descr() As String
        Get
            Return Me.descrField
        End Get
        Set(value As String)
            ' ReferenceEquals compares identity, not content: an equal string held in a different
            ' instance is still assigned, and Nothing over Nothing is skipped. The stored value
            ' comes out the same either way.
            If (Object.ReferenceEquals(Me.descrField, value) <> True) Then
                Me.descrField = value
            End If
        End Set
    End Property
    Public Property acl_dictionary_file_name() As String
        Get
            Return Me._acl_dictionary_file_name
        End Get
        Set(value As String)

            Me._acl_dictionary_file_name = value

        End Set
    End Property

    Public Property dsn() As String
        Get
            Return Me.dsnField
        End Get
        Set(value As String)
            ' Uses the same identity check as descr, so an equal string held in another instance
            ' is still written.
            If (Object.ReferenceEquals(Me.dsnField, value) <> True) Then
                Me.dsnField = value

            End If
        End Set
    End Property

    Public Property seltevan_user_id() As String
        Get
            Return Me.seltevan_user_idField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.seltevan_user_idField, value) <> True) Then
                Me.seltevan_user_idField = value

            End If
        End Set
    End Property

    Public Property file_name() As String
        Get
            Return Me.file_nameField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.file_nameField, value) <> True) Then
                Me.file_nameField = value

            End If
        End Set
    End Property

    Public Property no_data_retrieval() As Boolean
        Get
            Return Me.no_data_retrievalField
        End Get
        Set(value As Boolean)
            If (Me.no_data_retrievalField.Equals(value) <> True) Then
                Me.no_data_retrievalField = value

            End If
        End Set
    End Property

    Public Property password() As String
        Get
            Return Me.passwordField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.passwordField, value) <> True) Then
                Me.passwordField = value

            End If
        End Set
    End Property
    Public Property provider_name() As String
        Get
            Return Me.provider_nameField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.provider_nameField, value) <> True) Then
                Me.provider_nameField = value

            End If
        End Set
    End Property

    Public Property schema_name() As String
        Get
            Return Me.schema_nameField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.schema_nameField, value) <> True) Then
                Me.schema_nameField = value

            End If
        End Set
    End Property

    Public Property server_name() As String
        Get
            Return Me.server_nameField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.server_nameField, value) <> True) Then
                Me.server_nameField = value

            End If
        End Set
    End Property

    Public Property skip_first_record() As Boolean
        Get
            Return Me.skip_first_recordField
        End Get
        Set(value As Boolean)
            If (Me.skip_first_recordField.Equals(value) <> True) Then
                Me.skip_first_recordField = value

            End If
        End Set
    End Property

    Public Property sql_text() As String
        Get
            Return Me.sql_textField
        End Get
        Set(value As String)
            ' Any text, including Nothing, is stored exactly as given; the setter does not trim or
            ' check the SQL.
            If (Object.ReferenceEquals(Me.sql_textField, value) <> True) Then
                Me.sql_textField = value

            End If
        End Set
    End Property

    Public Property stored_proc() As String
        Get
            Return Me.stored_procField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.stored_procField, value) <> True) Then
                Me.stored_procField = value

            End If
        End Set
    End Property


    Public Property text_qualifier() As Char
        Get
            Return Me.text_qualifierField
        End Get
        Set(value As Char)
            If (Me.text_qualifierField.Equals(value) <> True) Then
                Me.text_qualifierField = value

            End If
        End Set
    End Property

    Public Property type() As Char
        Get
            Return Me.typeField
        End Get
        Set(value As Char)
            If (Me.typeField.Equals(value) <> True) Then
                Me.typeField = value

            End If
        End Set
    End Property

    Public Property user_id() As String
        Get
            Return Me.user_idField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.user_idField, value) <> True) Then
                Me.user_idField = value

            End If
        End Set
    End Property

    Public Property user_modified() As String
        Get
            Return Me.user_modifiedField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.user_modifiedField, value) <> True) Then
                Me.user_modifiedField = value

            End If
        End Set
    End Property

    Public Property worksheet() As String
        Get
            Return Me.worksheetField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.worksheetField, value) <> True) Then
                Me.worksheetField = value

            End If
        End Set
    End Property

    Public Property worksheet_columns() As String
        Get
            Return Me.worksheet_columnsField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.worksheet_columnsField, value) <> True) Then
                Me.worksheet_columnsField = value

            End If
        End Set
    End Property

    Public Property trackball_field() As Int32
        Get
            Return Me.trackball_fieldField
        End Get
        Set(value As Int32)
            If (Me.trackball_fieldField.Equals(value) <> True) Then
                Me.trackball_fieldField = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' From here on, most setters assign without comparing first.
    ''' </summary>
    Public Property other_delimiter() As Char
        Get
            Return Me._other_delimiter
        End Get
        Set(value As Char)
            ' _other_delimiter is stored beside _output_delimiter, and setting one does not touch
            ' the other.
            Me._other_delimiter = value
        End Set
    End Property
    Public Property output_delimiter() As Char
        Get
            Return Me._output_delimiter
        End Get
        Set(value As Char)
            Me._output_delimiter = value
        End Set
    End Property
    Public Property output_type() As Char
        Get
            Return Me._output_type
        End Get
        Set(value As Char)
            Me._output_type = value
        End Set
    End Property
    Public Property output_worksheet_name() As String
        Get
            Return Me._output_worksheet_name
        End Get
        Set(value As String)
            Me._output_worksheet_name = value
        End Set
    End Property
    Public Property output_file_name() As String
        Get
            Return Me._output_file_name
        End Get
        Set(value As String)
            Me._output_file_name = value
        End Set
    End Property
    Public Property output_text_qualifier() As Char
        Get
            Return Me._output_text_qualifier
        End Get
        Set(value As Char)
            Me._output_text_qualifier = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by tablenameField from the LOG_EF40 group, yet assigned without the compare those
    ''' setters use.
    ''' </summary>
    Public Property table_name() As String
        Get
            Return Me.tablenameField
        End Get
        Set(value As String)
            Me.tablenameField = value
        End Set
    End Property
    Public Property ODBC_type_selection() As Char
        Get
            Return Me._odbc_type_selection
        End Get
        Set(value As Char)
            Me._odbc_type_selection = value
        End Set
    End Property
    Public Property number_of_threads() As Int32
        Get
            Return Me._number_of_threads
        End Get
        Set(value As Int32)
            Me._number_of_threads = value
        End Set
    End Property
    Public Property reporting_interval() As Int32
        Get
            Return Me._reporting_interval
        End Get
        Set(value As Int32)
            Me._reporting_interval = value
        End Set
    End Property
    Public Property server() As String
        Get
            Return Me._server
        End Get
        Set(value As String)
            Me._server = value
        End Set
    End Property
    Public Property database() As String
        Get
            Return Me._database
        End Get
        Set(value As String)
            Me._database = value
        End Set
    End Property
    Public Property port() As String
        Get
            Return Me._port
        End Get
        Set(value As String)
            Me._port = value
        End Set
    End Property
    Public Property ssl() As Boolean
        Get
            Return Me._ssl
        End Get
        Set(value As Boolean)
            Me._ssl = value
        End Set
    End Property
    Public Property table_qualifier_left() As Char
        Get
            Return Me._table_qualifier_left
        End Get
        Set(value As Char)
            Me._table_qualifier_left = value
        End Set
    End Property
    Public Property table_qualifier_right() As Char
        Get
            Return Me._table_qualifier_right
        End Get
        Set(value As Char)
            Me._table_qualifier_right = value
        End Set
    End Property
    Public Property integrated() As Boolean
        Get
            Return Me._integrated
        End Get
        Set(value As Boolean)
            Me._integrated = value
        End Set
    End Property
    Public Property levenshtein() As Boolean
        Get
            Return Me._levenshtein
        End Get
        Set(ByVal value As Boolean)
            Me._levenshtein = value
        End Set
    End Property

    Public Property trigram() As Boolean
        Get
            Return Me._trigram
        End Get
        Set(ByVal value As Boolean)
            Me._trigram = value
        End Set
    End Property


    Public Property output_to() As Char
        Get
            Return Me._output_to
        End Get
        Set(ByVal value As Char)
            ' Compares through the output_to getter, which returns _output_to, so the check is the
            ' same as comparing the field.
            If (Me.output_to.Equals(value) <> True) Then
                Me._output_to = value
            End If
        End Set
    End Property

    Public Property override_file_in_batch_mode() As Boolean
        Get
            Return Me._override_file_in_batch_mode
        End Get
        Set(ByVal value As Boolean)
            ' Reads the current value through the property getter, like output_to.
            If (Me.override_file_in_batch_mode.Equals(value) <> True) Then
                Me._override_file_in_batch_mode = value
            End If
        End Set
    End Property
    Public Property batch_output_to() As Char
        Get
            Return Me._batch_output_to
        End Get
        Set(ByVal value As Char)
            If (Me.batch_output_to.Equals(value) <> True) Then
                Me._batch_output_to = value
            End If
        End Set
    End Property
    Public Property batch_output_delimiter() As Char
        Get
            Return Me._batch_output_delimiter
        End Get
        Set(ByVal value As Char)
            Me._batch_output_delimiter = value
        End Set
    End Property
    Public Property batch_output_text_qualifier() As Char
        Get
            Return Me._batch_output_text_qualifier
        End Get
        Set(ByVal value As Char)
            Me._batch_output_text_qualifier = value
        End Set
    End Property
    Public Property batch_number_of_threads() As Int32
        Get
            Return Me._batch_number_of_threads
        End Get
        Set(ByVal value As Int32)
            Me._batch_number_of_threads = value
        End Set
    End Property
    Public Property firstLineNumberInATextFile() As String
        Get
            Return Me._firstLineNumberInATextFile
        End Get
        Set(ByVal value As String)
            Me._firstLineNumberInATextFile = value
        End Set
    End Property
End Class
