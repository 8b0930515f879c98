<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhauptmenue
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnmivinia = New System.Windows.Forms.Button()
        Me.btndmssuche = New System.Windows.Forms.Button()
        Me.btnstandardmenue = New System.Windows.Forms.Button()
        Me.btndokugruppe = New System.Windows.Forms.Button()
        Me.btndokrechte = New System.Windows.Forms.Button()
        Me.btnwertemenge = New System.Windows.Forms.Button()
        Me.btnuser = New System.Windows.Forms.Button()
        Me.btnrechte = New System.Windows.Forms.Button()
        Me.btnbetriebsdaten = New System.Windows.Forms.Button()
        Me.btnlogbuch = New System.Windows.Forms.Button()
        Me.btnhilfetexte = New System.Windows.Forms.Button()
        Me.btndbpfad = New System.Windows.Forms.Button()
        Me.btndatenbankupdate = New System.Windows.Forms.Button()
        Me.btnform1 = New System.Windows.Forms.Button()
        Me.btnform3 = New System.Windows.Forms.Button()
        Me.btnform4 = New System.Windows.Forms.Button()
        Me.btnhilfe = New System.Windows.Forms.Button()
        Me.btndmszuordnung = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnmivinia
        '
        Me.btnmivinia.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmivinia.Location = New System.Drawing.Point(12, 12)
        Me.btnmivinia.Name = "btnmivinia"
        Me.btnmivinia.Size = New System.Drawing.Size(230, 30)
        Me.btnmivinia.TabIndex = 0
        Me.btnmivinia.Text = "Dokumenten-Archivierung"
        Me.btnmivinia.UseVisualStyleBackColor = True
        '
        'btndmssuche
        '
        Me.btndmssuche.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndmssuche.Location = New System.Drawing.Point(248, 12)
        Me.btndmssuche.Name = "btndmssuche"
        Me.btndmssuche.Size = New System.Drawing.Size(230, 30)
        Me.btndmssuche.TabIndex = 1
        Me.btndmssuche.Text = "DMS-Suche"
        Me.btndmssuche.UseVisualStyleBackColor = True
        '
        'btnstandardmenue
        '
        Me.btnstandardmenue.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnstandardmenue.Location = New System.Drawing.Point(12, 48)
        Me.btnstandardmenue.Name = "btnstandardmenue"
        Me.btnstandardmenue.Size = New System.Drawing.Size(230, 30)
        Me.btnstandardmenue.TabIndex = 2
        Me.btnstandardmenue.Text = "Aktenplan"
        Me.btnstandardmenue.UseVisualStyleBackColor = True
        '
        'btndokugruppe
        '
        Me.btndokugruppe.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndokugruppe.Location = New System.Drawing.Point(248, 48)
        Me.btndokugruppe.Name = "btndokugruppe"
        Me.btndokugruppe.Size = New System.Drawing.Size(230, 30)
        Me.btndokugruppe.TabIndex = 3
        Me.btndokugruppe.Text = "Dokumentengruppen"
        Me.btndokugruppe.UseVisualStyleBackColor = True
        '
        'btndokrechte
        '
        Me.btndokrechte.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndokrechte.Location = New System.Drawing.Point(12, 84)
        Me.btndokrechte.Name = "btndokrechte"
        Me.btndokrechte.Size = New System.Drawing.Size(230, 30)
        Me.btndokrechte.TabIndex = 4
        Me.btndokrechte.Text = "Dokumentenrechte"
        Me.btndokrechte.UseVisualStyleBackColor = True
        '
        'btnwertemenge
        '
        Me.btnwertemenge.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnwertemenge.Location = New System.Drawing.Point(248, 84)
        Me.btnwertemenge.Name = "btnwertemenge"
        Me.btnwertemenge.Size = New System.Drawing.Size(230, 30)
        Me.btnwertemenge.TabIndex = 5
        Me.btnwertemenge.Text = "Wertemengen"
        Me.btnwertemenge.UseVisualStyleBackColor = True
        '
        'btnuser
        '
        Me.btnuser.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnuser.Location = New System.Drawing.Point(12, 120)
        Me.btnuser.Name = "btnuser"
        Me.btnuser.Size = New System.Drawing.Size(230, 30)
        Me.btnuser.TabIndex = 6
        Me.btnuser.Text = "User-Anmeldungen"
        Me.btnuser.UseVisualStyleBackColor = True
        '
        'btnrechte
        '
        Me.btnrechte.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrechte.Location = New System.Drawing.Point(248, 120)
        Me.btnrechte.Name = "btnrechte"
        Me.btnrechte.Size = New System.Drawing.Size(230, 30)
        Me.btnrechte.TabIndex = 7
        Me.btnrechte.Text = "Rechtestamm"
        Me.btnrechte.UseVisualStyleBackColor = True
        '
        'btnbetriebsdaten
        '
        Me.btnbetriebsdaten.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbetriebsdaten.Location = New System.Drawing.Point(12, 156)
        Me.btnbetriebsdaten.Name = "btnbetriebsdaten"
        Me.btnbetriebsdaten.Size = New System.Drawing.Size(230, 30)
        Me.btnbetriebsdaten.TabIndex = 8
        Me.btnbetriebsdaten.Text = "Betriebsdaten"
        Me.btnbetriebsdaten.UseVisualStyleBackColor = True
        '
        'btnlogbuch
        '
        Me.btnlogbuch.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnlogbuch.Location = New System.Drawing.Point(248, 156)
        Me.btnlogbuch.Name = "btnlogbuch"
        Me.btnlogbuch.Size = New System.Drawing.Size(230, 30)
        Me.btnlogbuch.TabIndex = 9
        Me.btnlogbuch.Text = "Logbuch"
        Me.btnlogbuch.UseVisualStyleBackColor = True
        '
        'btndmszuordnung
        '
        Me.btndmszuordnung.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndmszuordnung.Location = New System.Drawing.Point(12, 192)
        Me.btndmszuordnung.Name = "btndmszuordnung"
        Me.btndmszuordnung.Size = New System.Drawing.Size(230, 30)
        Me.btndmszuordnung.TabIndex = 19
        Me.btndmszuordnung.Text = "DMS-Zuordnung"
        Me.btndmszuordnung.UseVisualStyleBackColor = True
        '
        'btnhilfetexte
        '
        Me.btnhilfetexte.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnhilfetexte.Location = New System.Drawing.Point(248, 192)
        Me.btnhilfetexte.Name = "btnhilfetexte"
        Me.btnhilfetexte.Size = New System.Drawing.Size(230, 30)
        Me.btnhilfetexte.TabIndex = 11
        Me.btnhilfetexte.Text = "Hilfetexte"
        Me.btnhilfetexte.UseVisualStyleBackColor = True
        '
        'btndbpfad
        '
        Me.btndbpfad.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndbpfad.Location = New System.Drawing.Point(12, 228)
        Me.btndbpfad.Name = "btndbpfad"
        Me.btndbpfad.Size = New System.Drawing.Size(230, 30)
        Me.btndbpfad.TabIndex = 12
        Me.btndbpfad.Text = "Datenbankpfad"
        Me.btndbpfad.UseVisualStyleBackColor = True
        '
        'btndatenbankupdate
        '
        Me.btndatenbankupdate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndatenbankupdate.Location = New System.Drawing.Point(248, 228)
        Me.btndatenbankupdate.Name = "btndatenbankupdate"
        Me.btndatenbankupdate.Size = New System.Drawing.Size(230, 30)
        Me.btndatenbankupdate.TabIndex = 13
        Me.btndatenbankupdate.Text = "Datenbank-Update"
        Me.btndatenbankupdate.UseVisualStyleBackColor = True
        '
        'btnform1
        '
        Me.btnform1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnform1.Location = New System.Drawing.Point(248, 264)
        Me.btnform1.Name = "btnform1"
        Me.btnform1.Size = New System.Drawing.Size(230, 30)
        Me.btnform1.TabIndex = 15
        Me.btnform1.Text = "Form1"
        Me.btnform1.UseVisualStyleBackColor = True
        '
        'btnform3
        '
        Me.btnform3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnform3.Location = New System.Drawing.Point(12, 300)
        Me.btnform3.Name = "btnform3"
        Me.btnform3.Size = New System.Drawing.Size(230, 30)
        Me.btnform3.TabIndex = 16
        Me.btnform3.Text = "Form3"
        Me.btnform3.UseVisualStyleBackColor = True
        '
        'btnform4
        '
        Me.btnform4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnform4.Location = New System.Drawing.Point(248, 300)
        Me.btnform4.Name = "btnform4"
        Me.btnform4.Size = New System.Drawing.Size(230, 30)
        Me.btnform4.TabIndex = 17
        Me.btnform4.Text = "Form4"
        Me.btnform4.UseVisualStyleBackColor = True
        '
        'btnhilfe
        '
        Me.btnhilfe.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnhilfe.Location = New System.Drawing.Point(12, 264)
        Me.btnhilfe.Name = "btnhilfe"
        Me.btnhilfe.Size = New System.Drawing.Size(230, 30)
        Me.btnhilfe.TabIndex = 18
        Me.btnhilfe.Text = "Hilfe"
        Me.btnhilfe.UseVisualStyleBackColor = True
        '
        'frmhauptmenue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 342)
        Me.Controls.Add(Me.btndmszuordnung)
        Me.Controls.Add(Me.btnhilfe)
        Me.Controls.Add(Me.btnform4)
        Me.Controls.Add(Me.btnform3)
        Me.Controls.Add(Me.btnform1)
        Me.Controls.Add(Me.btndatenbankupdate)
        Me.Controls.Add(Me.btndbpfad)
        Me.Controls.Add(Me.btnhilfetexte)
        Me.Controls.Add(Me.btnlogbuch)
        Me.Controls.Add(Me.btnbetriebsdaten)
        Me.Controls.Add(Me.btnrechte)
        Me.Controls.Add(Me.btnuser)
        Me.Controls.Add(Me.btnwertemenge)
        Me.Controls.Add(Me.btndokrechte)
        Me.Controls.Add(Me.btndokugruppe)
        Me.Controls.Add(Me.btnstandardmenue)
        Me.Controls.Add(Me.btndmssuche)
        Me.Controls.Add(Me.btnmivinia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmhauptmenue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MyFreeArchiv - Hauptmenü"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnmivinia As System.Windows.Forms.Button
    Friend WithEvents btndmssuche As System.Windows.Forms.Button
    Friend WithEvents btnstandardmenue As System.Windows.Forms.Button
    Friend WithEvents btndokugruppe As System.Windows.Forms.Button
    Friend WithEvents btndokrechte As System.Windows.Forms.Button
    Friend WithEvents btnwertemenge As System.Windows.Forms.Button
    Friend WithEvents btnuser As System.Windows.Forms.Button
    Friend WithEvents btnrechte As System.Windows.Forms.Button
    Friend WithEvents btnbetriebsdaten As System.Windows.Forms.Button
    Friend WithEvents btnlogbuch As System.Windows.Forms.Button
    Friend WithEvents btnhilfetexte As System.Windows.Forms.Button
    Friend WithEvents btndbpfad As System.Windows.Forms.Button
    Friend WithEvents btndatenbankupdate As System.Windows.Forms.Button
    Friend WithEvents btnform1 As System.Windows.Forms.Button
    Friend WithEvents btnform3 As System.Windows.Forms.Button
    Friend WithEvents btnform4 As System.Windows.Forms.Button
    Friend WithEvents btnhilfe As System.Windows.Forms.Button
    Friend WithEvents btndmszuordnung As System.Windows.Forms.Button
End Class
