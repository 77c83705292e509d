' Holds class-level state for the DupChecker form and releases its components on disposal; every
' shared field here is initialized once and read or written by all code that uses the class.
Imports System.Management


Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Ascend.Windows.Forms

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared fields belong to the class rather than to a form instance, so all instances see one
    ''' copy.
    ''' </summary>
    Public Shared PGexiskey As String = ""
    Public Shared PGregistrationid As Integer = 0
    Public Shared PGexpirationDate As String = ""
    Public Shared PGattempts As Integer = 0


    Public Shared initial_load As Boolean = True
    Public Shared vl_columns As New List(Of columns)
    Public Shared vl_displayed_columns As New List(Of columns)
    Public Shared vl_connection As New exisf040
    Public Shared global_res As New List(Of List(Of reporting_rec))
    Public Shared m3global As New Metaphone3
    Public Shared number_of_unregistered_results As Integer = 5


    Public Shared error_log As New List(Of String)

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Finally guarantees MyBase.Dispose runs even if disposing components throws.
        Try
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub


End Class
