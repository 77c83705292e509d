Imports System.Reflection
Imports System.Windows.Forms

' The program keeps its state in shared fields, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's main window, built once as at start (settings restored from the registry and
''' the licence checked against the registration stand-in), and a way to answer the message
''' boxes the program shows while a test runs.
''' </summary>
Public Module TestSupport
    Private _main As Global.DupChecker.DupChecker

    Public ReadOnly Property main_window As Global.DupChecker.DupChecker
        Get
            If _main Is Nothing Then _main = answering(Function() New Global.DupChecker.DupChecker())
            Return _main
        End Get
    End Property

    ''' <summary>
    ''' Runs action while a timer answers every message box it shows with answer (the boxes' texts
    ''' are added to messages) and every file dialog with file_name.
    ''' </summary>
    Public Function answering(Of T)(ByVal action As Func(Of T), Optional ByVal messages As List(Of String) = Nothing, Optional ByVal answer As DialogResult = DialogResult.No,
                                    Optional ByVal file_name As String = Nothing) As T
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.GetType.Name = "MessageBoxForm" AndAlso answered.Add(f) Then
                                           If messages IsNot Nothing Then messages.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           f.DialogResult = answer
                                       ElseIf f.GetType.Name = "DialogForm" AndAlso file_name IsNot Nothing AndAlso answered.Add(f) Then
                                           ' The file name box is the upper of the dialog's two plain boxes.
                                           f.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First.Text = file_name
                                           f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            Return action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
    End Function

    ''' <summary>A control of a form by its name, wherever it sits on the form.</summary>
    Public Function control_of(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single, T)
    End Function

    ''' <summary>Calls a handler or other member the form keeps private, as its event would.</summary>
    Public Function call_private(ByVal target As Object, ByVal name As String, ParamArray ByVal args As Object()) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>A file of people as a flat file source: Id, Name, City, one per line after the titles.</summary>
    Public Function people_file(ByVal ParamArray people As String()) As String
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".csv")
        File.WriteAllLines(f, {"Id,Name,City"}.Concat(people.Select(Function(p, i) (i + 1).ToString & "," & p)))
        Return f
    End Function

    ''' <summary>Points the program at a flat file, with no columns chosen yet.</summary>
    Public Sub use_flat_file(ByVal file_name As String)
        Dim main As Global.DupChecker.DupChecker = main_window
        Global.DupChecker.DupChecker.vl_connection = New ZenvaTo.exisf040 With {.type = "F"c, .file_name = file_name, .delimiter_type = ","c,
            .text_qualifier = """"c, .skip_first_record = True, .firstLineNumberInATextFile = "1", .trigram = True, .reporting_interval = 100,
            .number_of_threads = 1, .output_to = "F"c, .output_delimiter = ","c, .output_text_qualifier = """"c}
        Global.DupChecker.DupChecker.vl_columns.Clear()
        Global.DupChecker.DupChecker.vl_displayed_columns.Clear()
    End Sub
End Module
