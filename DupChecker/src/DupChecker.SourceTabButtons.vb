Imports Microsoft.Office.Interop
Imports System.Data.Odbc
Imports System.Management
Imports System.Security.AccessControl
Imports Ascend.Windows.Forms
Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields use Ascend types, so the project must keep its reference to the
    ''' Ascend.Windows.Forms assembly.
    ''' </summary>
    Private WithEvents GPwelcome As Ascend.Windows.Forms.GradientPanel
    ''' <summary>
    ''' Each field is declared WithEvents so handler methods elsewhere in this partial class can
    ''' attach to it with a Handles clause; removing or renaming one that such a clause names stops
    ''' the class from compiling.
    ''' </summary>
    Private WithEvents GradientPanel1 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBclear As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton7 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel4 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBselectexcel As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBtestexcel As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton8 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel7 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBselectflatfile As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton3 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton10 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel3 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBselectodbcview As Ascend.Windows.Forms.GradientNavigationButton
    ''' <summary>
    ''' Its click runs BTtestodbc_Click, which passes vl_connection.type to test_connection, so the
    ''' test uses whatever connection type is currently set rather than a fixed one.
    ''' </summary>
    Private WithEvents GNBtestodbc As Ascend.Windows.Forms.GradientNavigationButton
    ''' <summary>
    ''' Its click runs selecttable_Click, which builds the table selector on a pool thread while the
    ''' UI thread polls every 120 ms, cycling the progress bar and showing the table count until the
    ''' selector form is returned and shown on top.
    ''' </summary>
    Private WithEvents GNBselecttable As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBhelp As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel8 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBselectxml As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBtestxmlconnection As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton12 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton9 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel5 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBpgselectview As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton2 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBtestpostgresconnection As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton11 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel6 As Ascend.Windows.Forms.GradientPanel
    ''' <summary>
    ''' Its click loads views rather than tables through the same show_tables_selector delegate; the
    ''' count in the status label is refreshed only once it passes the last reported count plus 100.
    ''' </summary>
    Private WithEvents GNBselectview As Ascend.Windows.Forms.GradientNavigationButton
    ''' <summary>
    ''' Forwards its click to selecttable_Click, so it opens the same tables list as GNBselecttable.
    ''' </summary>
    Private WithEvents GNBssselecttable As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBsstestconnection As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel10 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBselectaccessdatabase As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBselectaccessview As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton15 As Ascend.Windows.Forms.GradientNavigationButton
    ''' <summary>
    ''' Also forwards its click to selecttable_Click; changing what any of these three buttons loads
    ''' means changing that one shared handler.
    ''' </summary>
    Private WithEvents GradientNavigationButton16 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBaccesshelp As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel9 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GradientPanel11 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBaclselectfilename As Ascend.Windows.Forms.GradientNavigationButton
End Class
