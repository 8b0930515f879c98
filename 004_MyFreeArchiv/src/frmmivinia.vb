' Declares the state of a Windows Forms form: grid columns of several cell types, a block of text
' boxes, a button, and form-level String, Boolean and Integer fields. The controls are declared
' WithEvents, so Handles clauses can bind to their events directly. The value fields have no
' initializers and start at their type defaults until code assigns them.
Imports MyFreeArchivDLL.clsCListNodeUDT
Imports FirebirdSql.Data.FirebirdClient
Imports System.Threading
Imports System.Data.SqlClient
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds an IContainer that components can be added to, so that disposing the container
    ''' disposes them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each grid column is declared WithEvents. Cell-level events such as clicks and value changes
    ''' are raised by the owning DataGridView, not by the column.
    ''' </summary>
    Friend WithEvents txtartid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtabasid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewButtonColumn has no click event of its own, so presses on these buttons come
    ''' through the grid's CellContentClick or CellClick with this column's index.
    ''' </summary>
    Friend WithEvents btnbildsuchen1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnbildzeigen1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents txtbildpfad1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In a DataGridViewComboBoxColumn, a cell value that is not among the column's items raises
    ''' the grid's DataError event when the cell is formatted or displayed.
    ''' </summary>
    Friend WithEvents art1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bildnr1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bildart1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bildbesch1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A checkbox cell's edited value counts as committed only after the cell loses focus or
    ''' CommitEdit is called. Until then, CellValueChanged still sees the old value.
    ''' </summary>
    Friend WithEvents lkz1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents aw11 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents aw21 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents aw31 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tldateilength1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlastwritedatum1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbldateinamesuffix As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlfilename1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlfileart1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbldmsid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblnurpfad1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblordnerstruktur1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblordnerstrukturorginal1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblxpwid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblanzeigen1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblbearbeiten1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblloeschen1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblichbins As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblanzgruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblbearbgruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblloegruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbltreekey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl1vgldatei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl1bildid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblhash As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Eleven plain text columns, numbered 30 through 40.
    ''' </summary>
    Friend WithEvents spalte30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lkz2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lkz3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Declaration order here does not match the numeric order of the names. Field order has no
    ''' effect on how the controls behave.
    ''' </summary>
    Friend WithEvents txtdbspalte As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid33 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid32 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid31 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid30 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid40 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid39 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid38 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid37 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid36 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid35 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid34 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. A String field starts as Nothing,
    ''' not as an empty string, until it is assigned.
    ''' </summary>
    Dim xa3 As String

    Dim xBerechtigung As String
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String

    ''' <summary>
    ''' The two command-text fields at the end of this group are separate variables and do not share
    ''' a value.
    ''' </summary>
    Dim xändern As String
    Dim xneu As String
    Dim xCmdCommandText As String
    Dim xCommandText As String
    Dim xwindowstate As String

    Dim xFileNameNormal As String
    Dim xFileArtNormal As String

    Dim xFileNameOrginal As String
    ''' <summary>
    ''' Starts as False until it is set.
    ''' </summary>
    Dim xmenuesperren As Boolean
    Dim xtblanzgruppe As String
    ''' <summary>
    ''' Integer fields start at 0, so reading a count before anything assigns it gives 0.
    ''' </summary>
    Dim anzahl As Integer

    Dim xDokumenteAnzahl As Integer
    Dim xDokumenteAnzahl1 As Integer
    Dim xDokumenteAnzahl2 As Integer

    ''' <summary>
    ''' Holds a String even though the name reads like a position, so any numeric use needs a
    ''' conversion.
    ''' </summary>
    Dim xPosLoesch As String
    ''' <summary>
    ''' A different field from xlöschen: VB ignores case in identifiers but treats ö and oe as
    ''' different characters.
    ''' </summary>
    Dim xloeschen As String

    Dim xListe As String
    Dim xnewfilesearch As String

End Class
