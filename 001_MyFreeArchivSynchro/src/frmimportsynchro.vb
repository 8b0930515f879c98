' Designer half of frmimportsynchro: declares its two timers, two buttons and end-of-file text
' box, plus form-level fields shared across the class, some holding file paths built from userDir
' when the form is constructed. Dispose releases the components container, then the base Form.
Imports System.Security.Cryptography
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.OleDb
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmimportsynchro
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtdateiende As System.Windows.Forms.TextBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer

    Dim VerdecktStarten As String
    Dim jplpath, jplpathpdf, jplpathdok, Filename, Filenurname, FileArt, xmemo01 As String
    ''' <summary>
    ''' Starts as "N" rather than Nothing, so it holds a value before any assignment.
    ''' </summary>
    Dim xtreffer As String = "N"
    Dim ItemCount As Integer
    Dim xCmdCommandText, xFileNameNormal, xFileArtNormal As String
    Dim _currentHash As String
    Dim xFileNameOrginal As String
    Dim xCommandText As String
    Dim xPosLoesch As String
    Dim xnewidlog As Integer
    ''' <summary>
    ''' Field initializers run at construction, so userDir must already hold a value by then.
    ''' </summary>
    Dim DateiINI As String = userDir & "\MyFreeArchiv\MyFreeArchiv.ini"
    Dim DateiINIPath As String = userDir & "\MyFreeArchiv\"
    Dim filepathmaskenaufrufstop As String
    Dim DateiSynchroupdate As String
    Dim xListe As String
    Dim deinString As String()
    Dim xFehlercode As String
    Dim xFehlercode1 As String
    Dim DateiPDFInProcess As String = userDir & "\MyFreeArchiv\MyFreeArchivPDFinProcess.txt"
    Dim DateiJPL As String
    Dim DateiProtokollFehler As String
    Dim FileEnde As String

    ''' <summary>
    ''' Only runs InitializeComponent; no fields are set here beyond their initializers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base Form disposal still runs if components.Dispose throws.
        Try
            ' Skipped during finalization (disposing False) and when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
