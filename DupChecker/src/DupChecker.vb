Imports System.Management
Imports System.ServiceModel
Imports Ascend.Windows.Forms
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DupChecker

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The designer registers non-visual components such as timers and dialogs in this container.
    ''' Disposing the container disposes each of them.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents OFDaccess As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OFDacldictionary As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OFDaclfilename As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update controls
    ''' directly but blocks the form while it runs.
    ''' </summary>
    Friend WithEvents WarningTimer As System.Windows.Forms.Timer
    Friend WithEvents TBflatfilestartsatline As System.Windows.Forms.TextBox
    Friend WithEvents LBflatfilestartsat As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TLPselect As TableLayoutPanel

    ''' <summary>
    ''' As a Public Const, this value is copied into every assembly that references it at compile
    ''' time, so changing it only takes effect in those assemblies after they are rebuilt too.
    ''' </summary>
    Public Const CNSTkey As String = "PLACEHOLDER_KEY"
    ''' <summary>
    ''' The value holds two names joined by a pipe character, so it is not a single display name and
    ''' must be split before either part is used on its own.
    ''' </summary>
    Public Const CNSTprogname As String = "EldeDor|EldeDor64"
    ''' <summary>
    ''' The Global prefix is needed because, inside Namespace DupChecker, a bare DupChecker would
    ''' resolve to this class or to the enclosing namespace rather than to the root namespace, and
    ''' SeltevanRegistration would not be found there. This field is Shared, so all instances of the
    ''' form see one value, and it is Nothing until something assigns it.
    ''' </summary>
    Public Shared _MachineProductUsage As Global.DupChecker.SeltevanRegistration.MachineProductUsage
    ''' <summary>
    ''' This is a subkey path with no root key, so the hive (current user or local machine) is
    ''' decided wherever it is opened. The trailing backslash lets a further key name be appended
    ''' without adding a separator.
    ''' </summary>
    Public Const CNSTregistryhive As String = "SOFTWARE\softvendor.example\dupchecker\outlook\"
    ''' <summary>
    ''' This is a Public Const, so the number is compiled into every caller. Callers built against
    ''' the old value keep it until they are rebuilt.
    ''' </summary>
    Public Const CNSTattemtsAllowed As Integer = 20
    ''' <summary>
    ''' Shared fields are one copy for the whole process and are reachable from the BackgroundWorker
    ''' thread. No locking guards them here. Until assigned, this one is False.
    ''' </summary>
    Public Shared background_wait As Boolean
    ''' <summary>
    ''' This starts at 0, which is also its value before any source has been opened.
    ''' </summary>
    Public Shared number_of_tables As Integer
    ''' <summary>
    ''' This stays 0 until it is assigned, so using it as a size before then gives a zero height.
    ''' </summary>
    Public Shared defaultHeight As Integer
    ''' <summary>
    ''' This belongs to this form instance only and stays empty until a source is loaded; the
    ''' manual search loads it when it has no rows.
    ''' </summary>
    Private src As New System.Data.DataTable
    Private src2 As New System.Data.DataTable
    Private trigGUID As String
    Private sGUID As String
End Class
