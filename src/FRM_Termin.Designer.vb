<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FRM_Termin
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Termin))
        Me.Label_Datum = New System.Windows.Forms.Label()
        Me.Panel_Farbe = New System.Windows.Forms.Panel()
        Me.Label_Uhrzeit = New System.Windows.Forms.Label()
        Me.Panel_Unten = New System.Windows.Forms.Panel()
        Me.Button_Drucken = New System.Windows.Forms.Button()
        Me.Button_Einladen = New System.Windows.Forms.Button()
        Me.Button_Erledigt = New System.Windows.Forms.Button()
        Me.Button_bearbeiten = New System.Windows.Forms.Button()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        Me.Label_TerminText = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_Bearbeiter = New System.Windows.Forms.Label()
        Me.Label_Email = New System.Windows.Forms.Label()
        Me.Label_Telefon = New System.Windows.Forms.Label()
        Me.Label_Wiederholung = New System.Windows.Forms.Label()
        Me.Label_Kurztext = New System.Windows.Forms.Label()
        Me.Label_Verweis = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_aenderung = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel_Wiederholung = New System.Windows.Forms.Panel()
        Me.Button_Help = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Panel_Unten.SuspendLayout()
        Me.Panel_Wiederholung.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Datum
        '
        Me.Label_Datum.AutoSize = True
        Me.Label_Datum.BackColor = System.Drawing.Color.Transparent
        Me.Label_Datum.Font = New System.Drawing.Font("Microsoft YaHei UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Datum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Datum.Location = New System.Drawing.Point(41, 60)
        Me.Label_Datum.Name = "Label_Datum"
        Me.Label_Datum.Size = New System.Drawing.Size(357, 31)
        Me.Label_Datum.TabIndex = 41
        Me.Label_Datum.Text = "Mittwoch, 23. Dezember 2020"
        '
        'Panel_Farbe
        '
        Me.Panel_Farbe.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel_Farbe.Location = New System.Drawing.Point(-1, -1)
        Me.Panel_Farbe.Name = "Panel_Farbe"
        Me.Panel_Farbe.Size = New System.Drawing.Size(959, 28)
        Me.Panel_Farbe.TabIndex = 42
        '
        'Label_Uhrzeit
        '
        Me.Label_Uhrzeit.AutoSize = True
        Me.Label_Uhrzeit.BackColor = System.Drawing.Color.Transparent
        Me.Label_Uhrzeit.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Uhrzeit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Uhrzeit.Location = New System.Drawing.Point(43, 91)
        Me.Label_Uhrzeit.Name = "Label_Uhrzeit"
        Me.Label_Uhrzeit.Size = New System.Drawing.Size(147, 19)
        Me.Label_Uhrzeit.TabIndex = 43
        Me.Label_Uhrzeit.Text = "19:00 Uhr - 19:30 Uhr"
        '
        'Panel_Unten
        '
        Me.Panel_Unten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Unten.Controls.Add(Me.Button_Drucken)
        Me.Panel_Unten.Controls.Add(Me.Button_Einladen)
        Me.Panel_Unten.Controls.Add(Me.Button_Erledigt)
        Me.Panel_Unten.Controls.Add(Me.Button_bearbeiten)
        Me.Panel_Unten.Controls.Add(Me.Button_Schliessen)
        Me.Panel_Unten.Location = New System.Drawing.Point(-2, 503)
        Me.Panel_Unten.Name = "Panel_Unten"
        Me.Panel_Unten.Size = New System.Drawing.Size(972, 68)
        Me.Panel_Unten.TabIndex = 44
        '
        'Button_Drucken
        '
        Me.Button_Drucken.BackColor = System.Drawing.Color.White
        Me.Button_Drucken.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Drucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Drucken.ForeColor = System.Drawing.Color.Black
        Me.Button_Drucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.Button_Drucken.Location = New System.Drawing.Point(541, 15)
        Me.Button_Drucken.Name = "Button_Drucken"
        Me.Button_Drucken.Size = New System.Drawing.Size(119, 30)
        Me.Button_Drucken.TabIndex = 51
        Me.Button_Drucken.Text = " drucken"
        Me.Button_Drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Drucken.UseVisualStyleBackColor = False
        '
        'Button_Einladen
        '
        Me.Button_Einladen.BackColor = System.Drawing.Color.White
        Me.Button_Einladen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Einladen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Einladen.ForeColor = System.Drawing.Color.Black
        Me.Button_Einladen.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_Einladen.Location = New System.Drawing.Point(666, 15)
        Me.Button_Einladen.Name = "Button_Einladen"
        Me.Button_Einladen.Size = New System.Drawing.Size(119, 30)
        Me.Button_Einladen.TabIndex = 50
        Me.Button_Einladen.Text = " einladen"
        Me.Button_Einladen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Einladen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Einladen.UseVisualStyleBackColor = False
        '
        'Button_Erledigt
        '
        Me.Button_Erledigt.BackColor = System.Drawing.Color.White
        Me.Button_Erledigt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Erledigt.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Erledigt.ForeColor = System.Drawing.Color.Red
        Me.Button_Erledigt.Location = New System.Drawing.Point(47, 15)
        Me.Button_Erledigt.Name = "Button_Erledigt"
        Me.Button_Erledigt.Size = New System.Drawing.Size(140, 30)
        Me.Button_Erledigt.TabIndex = 47
        Me.Button_Erledigt.Text = " erledigt"
        Me.Button_Erledigt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Erledigt.UseVisualStyleBackColor = False
        '
        'Button_bearbeiten
        '
        Me.Button_bearbeiten.BackColor = System.Drawing.Color.White
        Me.Button_bearbeiten.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_bearbeiten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_bearbeiten.ForeColor = System.Drawing.Color.Black
        Me.Button_bearbeiten.Image = My.Resources.Resources.Button_neuefunktionen
        Me.Button_bearbeiten.Location = New System.Drawing.Point(193, 15)
        Me.Button_bearbeiten.Name = "Button_bearbeiten"
        Me.Button_bearbeiten.Size = New System.Drawing.Size(119, 30)
        Me.Button_bearbeiten.TabIndex = 48
        Me.Button_bearbeiten.Text = " bearbeiten"
        Me.Button_bearbeiten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_bearbeiten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_bearbeiten.UseVisualStyleBackColor = False
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.BackColor = System.Drawing.Color.Black
        Me.Button_Schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Schliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Schliessen.ForeColor = System.Drawing.Color.White
        Me.Button_Schliessen.Location = New System.Drawing.Point(791, 15)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(119, 30)
        Me.Button_Schliessen.TabIndex = 45
        Me.Button_Schliessen.Text = "schließen"
        Me.Button_Schliessen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Schliessen.UseVisualStyleBackColor = False
        '
        'Label_TerminText
        '
        Me.Label_TerminText.BackColor = System.Drawing.Color.Transparent
        Me.Label_TerminText.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TerminText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_TerminText.Location = New System.Drawing.Point(43, 167)
        Me.Label_TerminText.Name = "Label_TerminText"
        Me.Label_TerminText.Size = New System.Drawing.Size(867, 208)
        Me.Label_TerminText.TabIndex = 45
        Me.Label_TerminText.Text = "Hier den Termin eintragen"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(43, 391)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 19)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Telefon:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(43, 419)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 19)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Email:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(43, 447)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 19)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Bearbeiter:"
        '
        'Label_Bearbeiter
        '
        Me.Label_Bearbeiter.AutoSize = True
        Me.Label_Bearbeiter.BackColor = System.Drawing.Color.Transparent
        Me.Label_Bearbeiter.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bearbeiter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Bearbeiter.Location = New System.Drawing.Point(146, 447)
        Me.Label_Bearbeiter.Name = "Label_Bearbeiter"
        Me.Label_Bearbeiter.Size = New System.Drawing.Size(116, 19)
        Me.Label_Bearbeiter.TabIndex = 51
        Me.Label_Bearbeiter.Text = "Max Mustermann"
        '
        'Label_Email
        '
        Me.Label_Email.AutoSize = True
        Me.Label_Email.BackColor = System.Drawing.Color.Transparent
        Me.Label_Email.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Email.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Email.Location = New System.Drawing.Point(146, 419)
        Me.Label_Email.Name = "Label_Email"
        Me.Label_Email.Size = New System.Drawing.Size(179, 19)
        Me.Label_Email.TabIndex = 50
        Me.Label_Email.Text = "max.mustermann@musterfirma.example"
        '
        'Label_Telefon
        '
        Me.Label_Telefon.AutoSize = True
        Me.Label_Telefon.BackColor = System.Drawing.Color.Transparent
        Me.Label_Telefon.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Telefon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Telefon.Location = New System.Drawing.Point(146, 391)
        Me.Label_Telefon.Name = "Label_Telefon"
        Me.Label_Telefon.Size = New System.Drawing.Size(93, 19)
        Me.Label_Telefon.TabIndex = 49
        Me.Label_Telefon.Text = "01234 56789"
        '
        'Label_Wiederholung
        '
        Me.Label_Wiederholung.AutoSize = True
        Me.Label_Wiederholung.BackColor = System.Drawing.Color.Transparent
        Me.Label_Wiederholung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Wiederholung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Wiederholung.Location = New System.Drawing.Point(135, 4)
        Me.Label_Wiederholung.Name = "Label_Wiederholung"
        Me.Label_Wiederholung.Size = New System.Drawing.Size(41, 19)
        Me.Label_Wiederholung.TabIndex = 57
        Me.Label_Wiederholung.Text = "keine"
        '
        'Label_Kurztext
        '
        Me.Label_Kurztext.AutoSize = True
        Me.Label_Kurztext.BackColor = System.Drawing.Color.Transparent
        Me.Label_Kurztext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Kurztext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Kurztext.Location = New System.Drawing.Point(42, 132)
        Me.Label_Kurztext.Name = "Label_Kurztext"
        Me.Label_Kurztext.Size = New System.Drawing.Size(98, 19)
        Me.Label_Kurztext.TabIndex = 56
        Me.Label_Kurztext.Text = "neuer Termin"
        '
        'Label_Verweis
        '
        Me.Label_Verweis.AutoSize = True
        Me.Label_Verweis.BackColor = System.Drawing.Color.Transparent
        Me.Label_Verweis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Verweis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Verweis.Location = New System.Drawing.Point(666, 391)
        Me.Label_Verweis.Name = "Label_Verweis"
        Me.Label_Verweis.Size = New System.Drawing.Size(90, 19)
        Me.Label_Verweis.TabIndex = 55
        Me.Label_Verweis.Text = "AB20210912"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(11, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 19)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Wiederholung:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(542, 391)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 19)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Verweis:"
        '
        'Label_aenderung
        '
        Me.Label_aenderung.BackColor = System.Drawing.Color.Transparent
        Me.Label_aenderung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_aenderung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_aenderung.Location = New System.Drawing.Point(427, 79)
        Me.Label_aenderung.Name = "Label_aenderung"
        Me.Label_aenderung.Size = New System.Drawing.Size(483, 41)
        Me.Label_aenderung.TabIndex = 58
        Me.Label_aenderung.Text = "erstellt am 16.12.2020 13:45" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zuletzt geändert am 16.12.2020 16:32"
        Me.Label_aenderung.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(46, 378)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(864, 1)
        Me.Panel1.TabIndex = 59
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(46, 159)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(864, 1)
        Me.Panel2.TabIndex = 60
        '
        'Panel_Wiederholung
        '
        Me.Panel_Wiederholung.Controls.Add(Me.Label_Wiederholung)
        Me.Panel_Wiederholung.Controls.Add(Me.Label7)
        Me.Panel_Wiederholung.Location = New System.Drawing.Point(531, 415)
        Me.Panel_Wiederholung.Name = "Panel_Wiederholung"
        Me.Panel_Wiederholung.Size = New System.Drawing.Size(415, 79)
        Me.Panel_Wiederholung.TabIndex = 61
        '
        'Button_Help
        '
        Me.Button_Help.BackColor = System.Drawing.Color.White
        Me.Button_Help.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Help.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Help.ForeColor = System.Drawing.Color.Black
        Me.Button_Help.Image = My.Resources.Resources.fragezeichen
        Me.Button_Help.Location = New System.Drawing.Point(906, 12)
        Me.Button_Help.Name = "Button_Help"
        Me.Button_Help.Size = New System.Drawing.Size(35, 30)
        Me.Button_Help.TabIndex = 62
        Me.Button_Help.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Help.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Help.UseVisualStyleBackColor = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'FRM_Termin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(953, 565)
        Me.Controls.Add(Me.Button_Help)
        Me.Controls.Add(Me.Panel_Wiederholung)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label_aenderung)
        Me.Controls.Add(Me.Label_Kurztext)
        Me.Controls.Add(Me.Label_Verweis)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label_Bearbeiter)
        Me.Controls.Add(Me.Label_Email)
        Me.Controls.Add(Me.Label_Telefon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_TerminText)
        Me.Controls.Add(Me.Panel_Unten)
        Me.Controls.Add(Me.Label_Uhrzeit)
        Me.Controls.Add(Me.Panel_Farbe)
        Me.Controls.Add(Me.Label_Datum)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Termin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Termin"
        Me.Panel_Unten.ResumeLayout(False)
        Me.Panel_Wiederholung.ResumeLayout(False)
        Me.Panel_Wiederholung.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Datum As Label
    Friend WithEvents Panel_Farbe As Panel
    Friend WithEvents Label_Uhrzeit As Label
    Friend WithEvents Panel_Unten As Panel
    Friend WithEvents Button_Erledigt As Button
    Friend WithEvents Button_bearbeiten As Button
    Friend WithEvents Button_Schliessen As Button
    Friend WithEvents Button_Einladen As Button
    Friend WithEvents Label_TerminText As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label_Bearbeiter As Label
    Friend WithEvents Label_Email As Label
    Friend WithEvents Label_Telefon As Label
    Friend WithEvents Label_Wiederholung As Label
    Friend WithEvents Label_Kurztext As Label
    Friend WithEvents Label_Verweis As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label_aenderung As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel_Wiederholung As Panel
    Friend WithEvents Button_Help As Button
    Friend WithEvents Button_Drucken As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
End Class
