' Declares part of a Windows Forms dialog: string fields for its working state, a Dispose override
' that releases the designer's component container, and control fields for a grid with two text
' columns and five check-box columns, two text boxes, a tooltip, a two-item context menu and two
' buttons.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmdokrechte
    Inherits System.Windows.Forms.Form

    Dim xBerechtigung As String
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String
    Dim xändern As String
    Dim xneu As String
    ''' <summary>
    ''' These two flags start as "N", while the other string fields above start as Nothing until
    ''' they are assigned.
    ''' </summary>
    Dim xfehler As String = "N"
    Dim xfehler1 As String = "N"
    Dim xCmdCommandText As String 'Kommando des jeweiligen Cmd´s
    Dim xCommandText As String 'Kommando des Dataset und Stammtabelle
    Dim xTabPage As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True, not on the finalizer
            ' path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base Dispose still runs even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any Handles clauses on these fields bind to whichever control is assigned to
    ''' them.
    ''' </summary>
    Friend WithEvents tblbenutzer3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblmenue3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblsperren3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblanzeigen3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblbearbeiten3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblloeschen3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblkz3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents txtbbenutzer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtbidbenutzer As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZeileLöschenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZeileLöschenAufhebenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnvorwaertstabelle As System.Windows.Forms.Button
    Friend WithEvents btnrueckwaertstabelle As System.Windows.Forms.Button

End Class
