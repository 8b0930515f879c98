' Declares the controls, state fields and disposal logic of a Windows Forms dialog whose layout is
' built by the designer's InitializeComponent, which the constructor calls. The grid, its column
' fields, the checkboxes and the button are WithEvents fields, so handlers in the class can attach
' with Handles.
Imports FirebirdSql.Data.FirebirdClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmdokumentenart
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtspalte10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtspalte13 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdlöschentabelle As System.Windows.Forms.Button
    Friend WithEvents tbl2dbid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2kopfid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2pos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2gruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2feldid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2feldname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2feldgruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2datentyp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2dbfeld As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2feldl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lkz1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tbl2spalte10 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tbl2spalte11 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tbl2spalte12 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tbl2spalte13 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tbl2spalte14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVForm2 As System.Windows.Forms.DataGridView

    Private xBerechtigung As String
    Private xMaskenName As String
    Private xanzeigen As String
    Private xlöschen As String
    Private xändern As String
    Private xneu As String
    ''' <summary>
    ''' Starts as "N", while the other string fields start as Nothing.
    ''' </summary>
    Private xfehler As String = "N"
    Private xCmdCommandText As String
    ''' <summary>
    ''' Public lists created with the form, so other code can add IDs at once without a null check.
    ''' </summary>
    Public IDs As New List(Of Int32)
    Public ID1s As New List(Of Int32)
    Private xCommandText As String
    ''' <summary>
    ''' Dim at class level makes these private fields, defaulting to 700 and 1500.
    ''' </summary>
    Dim lngHeight As Long = 700
    Dim lngWidth As Long = 1500

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' components is Nothing when the designer created no components. When disposing is
            ' False, the call comes from finalization, so managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
