<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FRM_TerminBearbeiten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_TerminBearbeiten))
        Me.Label_aenderung = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_Erledigt = New System.Windows.Forms.Button()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_Unten = New System.Windows.Forms.Panel()
        Me.Button_TerminLoeschen = New System.Windows.Forms.Button()
        Me.Label_StartUhrzeit_und_enddatum = New System.Windows.Forms.Label()
        Me.Panel_Farbe = New System.Windows.Forms.Panel()
        Me.TextBox_Verweis = New System.Windows.Forms.TextBox()
        Me.TextBox_Kurztext = New System.Windows.Forms.TextBox()
        Me.TextBox_Telefon = New System.Windows.Forms.TextBox()
        Me.TextBox_Email = New System.Windows.Forms.TextBox()
        Me.TextBox_Bearbeiter = New System.Windows.Forms.TextBox()
        Me.ComboBox_Wiederholen = New System.Windows.Forms.ComboBox()
        Me.TextBox_StartUhrzeit_und_EndDatum = New System.Windows.Forms.TextBox()
        Me.TextBox_EndUhrzeit = New System.Windows.Forms.TextBox()
        Me.Label_bis = New System.Windows.Forms.Label()
        Me.CheckBox_GanzerTag = New System.Windows.Forms.CheckBox()
        Me.TextBox_Startdatum = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_Langtext = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel_Farbe1 = New System.Windows.Forms.Panel()
        Me.Label_Farbe1 = New System.Windows.Forms.Label()
        Me.Panel_Farbe3 = New System.Windows.Forms.Panel()
        Me.Label_Farbe3 = New System.Windows.Forms.Label()
        Me.Panel_Farbe4 = New System.Windows.Forms.Panel()
        Me.Label_Farbe4 = New System.Windows.Forms.Label()
        Me.Panel_Farbe5 = New System.Windows.Forms.Panel()
        Me.Label_Farbe5 = New System.Windows.Forms.Label()
        Me.Panel_Farbe6 = New System.Windows.Forms.Panel()
        Me.Label_Farbe6 = New System.Windows.Forms.Label()
        Me.TextBox_WiederholungBis = New System.Windows.Forms.TextBox()
        Me.Label_wiederholung = New System.Windows.Forms.Label()
        Me.Panel_Farbe7 = New System.Windows.Forms.Panel()
        Me.Label_Farbe7 = New System.Windows.Forms.Label()
        Me.Panel_FarbeIndividuell = New System.Windows.Forms.Panel()
        Me.Label_FarbeIndividuellPunkte = New System.Windows.Forms.Label()
        Me.Panel_Farbe8 = New System.Windows.Forms.Panel()
        Me.Label_Farbe8 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel_Farbe2 = New System.Windows.Forms.Panel()
        Me.Label_Farbe2 = New System.Windows.Forms.Label()
        Me.MonthCalendar_start = New System.Windows.Forms.MonthCalendar()
        Me.MonthCalendar_end = New System.Windows.Forms.MonthCalendar()
        Me.Panel_Wiederholung = New System.Windows.Forms.Panel()
        Me.PictureBox_Wiederholung = New System.Windows.Forms.PictureBox()
        Me.MonthCalendar_Wiederholung = New System.Windows.Forms.MonthCalendar()
        Me.Button_Help = New System.Windows.Forms.Button()
        Me.PictureBox_Ende = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Start = New System.Windows.Forms.PictureBox()
        Me.Panel_Unten.SuspendLayout()
        Me.Panel_Farbe1.SuspendLayout()
        Me.Panel_Farbe3.SuspendLayout()
        Me.Panel_Farbe4.SuspendLayout()
        Me.Panel_Farbe5.SuspendLayout()
        Me.Panel_Farbe6.SuspendLayout()
        Me.Panel_Farbe7.SuspendLayout()
        Me.Panel_FarbeIndividuell.SuspendLayout()
        Me.Panel_Farbe8.SuspendLayout()
        Me.Panel_Farbe2.SuspendLayout()
        Me.Panel_Wiederholung.SuspendLayout()
        CType(Me.PictureBox_Wiederholung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Ende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Start, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_aenderung
        '
        Me.Label_aenderung.BackColor = System.Drawing.Color.Transparent
        Me.Label_aenderung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_aenderung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_aenderung.Location = New System.Drawing.Point(427, 57)
        Me.Label_aenderung.Name = "Label_aenderung"
        Me.Label_aenderung.Size = New System.Drawing.Size(483, 41)
        Me.Label_aenderung.TabIndex = 76
        Me.Label_aenderung.Text = "erstellt am 16.12.2020 13:45" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zuletzt geändert am 16.12.2020 16:32"
        Me.Label_aenderung.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(10, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 19)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Wiederholung:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(44, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 19)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "Kurztext/Titel:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(488, 397)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 19)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Verweis:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(38, 453)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 19)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Bearbeiter:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(38, 425)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 19)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Email:"
        '
        'Button_Erledigt
        '
        Me.Button_Erledigt.BackColor = System.Drawing.Color.White
        Me.Button_Erledigt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Erledigt.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Erledigt.ForeColor = System.Drawing.Color.Black
        Me.Button_Erledigt.Location = New System.Drawing.Point(48, 15)
        Me.Button_Erledigt.Name = "Button_Erledigt"
        Me.Button_Erledigt.Size = New System.Drawing.Size(140, 30)
        Me.Button_Erledigt.TabIndex = 47
        Me.Button_Erledigt.Text = " erledigt"
        Me.Button_Erledigt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Erledigt.UseVisualStyleBackColor = False
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.BackColor = System.Drawing.Color.YellowGreen
        Me.Button_Schliessen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Schliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Schliessen.ForeColor = System.Drawing.Color.White
        Me.Button_Schliessen.Location = New System.Drawing.Point(790, 15)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(119, 30)
        Me.Button_Schliessen.TabIndex = 45
        Me.Button_Schliessen.Text = "speichern"
        Me.Button_Schliessen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Schliessen.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(38, 397)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 19)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Telefon:"
        '
        'Panel_Unten
        '
        Me.Panel_Unten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Unten.Controls.Add(Me.Button_TerminLoeschen)
        Me.Panel_Unten.Controls.Add(Me.Button_Erledigt)
        Me.Panel_Unten.Controls.Add(Me.Button_Schliessen)
        Me.Panel_Unten.Location = New System.Drawing.Point(-1, 503)
        Me.Panel_Unten.Name = "Panel_Unten"
        Me.Panel_Unten.Size = New System.Drawing.Size(959, 68)
        Me.Panel_Unten.TabIndex = 62
        '
        'Button_TerminLoeschen
        '
        Me.Button_TerminLoeschen.BackColor = System.Drawing.Color.White
        Me.Button_TerminLoeschen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_TerminLoeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_TerminLoeschen.ForeColor = System.Drawing.Color.Red
        Me.Button_TerminLoeschen.Image = My.Resources.Resources.abbruch_20x16
        Me.Button_TerminLoeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_TerminLoeschen.Location = New System.Drawing.Point(194, 15)
        Me.Button_TerminLoeschen.Name = "Button_TerminLoeschen"
        Me.Button_TerminLoeschen.Size = New System.Drawing.Size(170, 30)
        Me.Button_TerminLoeschen.TabIndex = 51
        Me.Button_TerminLoeschen.Text = " Termin löschen"
        Me.Button_TerminLoeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_TerminLoeschen.UseVisualStyleBackColor = False
        '
        'Label_StartUhrzeit_und_enddatum
        '
        Me.Label_StartUhrzeit_und_enddatum.AutoSize = True
        Me.Label_StartUhrzeit_und_enddatum.BackColor = System.Drawing.Color.Transparent
        Me.Label_StartUhrzeit_und_enddatum.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StartUhrzeit_und_enddatum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_StartUhrzeit_und_enddatum.Location = New System.Drawing.Point(44, 96)
        Me.Label_StartUhrzeit_und_enddatum.Name = "Label_StartUhrzeit_und_enddatum"
        Me.Label_StartUhrzeit_und_enddatum.Size = New System.Drawing.Size(56, 19)
        Me.Label_StartUhrzeit_und_enddatum.TabIndex = 61
        Me.Label_StartUhrzeit_und_enddatum.Text = "Uhrzeit:"
        '
        'Panel_Farbe
        '
        Me.Panel_Farbe.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel_Farbe.Location = New System.Drawing.Point(-1, -1)
        Me.Panel_Farbe.Name = "Panel_Farbe"
        Me.Panel_Farbe.Size = New System.Drawing.Size(959, 28)
        Me.Panel_Farbe.TabIndex = 60
        '
        'TextBox_Verweis
        '
        Me.TextBox_Verweis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Verweis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Verweis.Location = New System.Drawing.Point(601, 395)
        Me.TextBox_Verweis.Name = "TextBox_Verweis"
        Me.TextBox_Verweis.Size = New System.Drawing.Size(308, 24)
        Me.TextBox_Verweis.TabIndex = 77
        '
        'TextBox_Kurztext
        '
        Me.TextBox_Kurztext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Kurztext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Kurztext.Location = New System.Drawing.Point(150, 158)
        Me.TextBox_Kurztext.MaxLength = 50
        Me.TextBox_Kurztext.Name = "TextBox_Kurztext"
        Me.TextBox_Kurztext.Size = New System.Drawing.Size(760, 24)
        Me.TextBox_Kurztext.TabIndex = 78
        '
        'TextBox_Telefon
        '
        Me.TextBox_Telefon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Telefon.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Telefon.Location = New System.Drawing.Point(145, 395)
        Me.TextBox_Telefon.Name = "TextBox_Telefon"
        Me.TextBox_Telefon.Size = New System.Drawing.Size(308, 24)
        Me.TextBox_Telefon.TabIndex = 79
        '
        'TextBox_Email
        '
        Me.TextBox_Email.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Email.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Email.Location = New System.Drawing.Point(145, 424)
        Me.TextBox_Email.Name = "TextBox_Email"
        Me.TextBox_Email.Size = New System.Drawing.Size(308, 24)
        Me.TextBox_Email.TabIndex = 80
        '
        'TextBox_Bearbeiter
        '
        Me.TextBox_Bearbeiter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Bearbeiter.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Bearbeiter.Location = New System.Drawing.Point(145, 453)
        Me.TextBox_Bearbeiter.Name = "TextBox_Bearbeiter"
        Me.TextBox_Bearbeiter.Size = New System.Drawing.Size(308, 24)
        Me.TextBox_Bearbeiter.TabIndex = 81
        '
        'ComboBox_Wiederholen
        '
        Me.ComboBox_Wiederholen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox_Wiederholen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Wiederholen.FormattingEnabled = True
        Me.ComboBox_Wiederholen.Items.AddRange(New Object() {"keine", "monatlich", "jährlich"})
        Me.ComboBox_Wiederholen.Location = New System.Drawing.Point(123, 5)
        Me.ComboBox_Wiederholen.Name = "ComboBox_Wiederholen"
        Me.ComboBox_Wiederholen.Size = New System.Drawing.Size(308, 27)
        Me.ComboBox_Wiederholen.TabIndex = 82
        '
        'TextBox_StartUhrzeit_und_EndDatum
        '
        Me.TextBox_StartUhrzeit_und_EndDatum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_StartUhrzeit_und_EndDatum.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_StartUhrzeit_und_EndDatum.Location = New System.Drawing.Point(150, 94)
        Me.TextBox_StartUhrzeit_und_EndDatum.Name = "TextBox_StartUhrzeit_und_EndDatum"
        Me.TextBox_StartUhrzeit_und_EndDatum.Size = New System.Drawing.Size(114, 24)
        Me.TextBox_StartUhrzeit_und_EndDatum.TabIndex = 84
        Me.TextBox_StartUhrzeit_und_EndDatum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_EndUhrzeit
        '
        Me.TextBox_EndUhrzeit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_EndUhrzeit.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_EndUhrzeit.Location = New System.Drawing.Point(321, 95)
        Me.TextBox_EndUhrzeit.Name = "TextBox_EndUhrzeit"
        Me.TextBox_EndUhrzeit.Size = New System.Drawing.Size(115, 24)
        Me.TextBox_EndUhrzeit.TabIndex = 86
        Me.TextBox_EndUhrzeit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_bis
        '
        Me.Label_bis.AutoSize = True
        Me.Label_bis.BackColor = System.Drawing.Color.Transparent
        Me.Label_bis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_bis.Location = New System.Drawing.Point(277, 96)
        Me.Label_bis.Name = "Label_bis"
        Me.Label_bis.Size = New System.Drawing.Size(26, 19)
        Me.Label_bis.TabIndex = 85
        Me.Label_bis.Text = "bis"
        '
        'CheckBox_GanzerTag
        '
        Me.CheckBox_GanzerTag.AutoSize = True
        Me.CheckBox_GanzerTag.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_GanzerTag.Checked = True
        Me.CheckBox_GanzerTag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_GanzerTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_GanzerTag.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.CheckBox_GanzerTag.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_GanzerTag.Location = New System.Drawing.Point(321, 66)
        Me.CheckBox_GanzerTag.Name = "CheckBox_GanzerTag"
        Me.CheckBox_GanzerTag.Size = New System.Drawing.Size(90, 21)
        Me.CheckBox_GanzerTag.TabIndex = 87
        Me.CheckBox_GanzerTag.Text = "ganzer Tag"
        Me.CheckBox_GanzerTag.UseVisualStyleBackColor = False
        '
        'TextBox_Startdatum
        '
        Me.TextBox_Startdatum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Startdatum.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Startdatum.Location = New System.Drawing.Point(150, 64)
        Me.TextBox_Startdatum.Name = "TextBox_Startdatum"
        Me.TextBox_Startdatum.Size = New System.Drawing.Size(114, 24)
        Me.TextBox_Startdatum.TabIndex = 89
        Me.TextBox_Startdatum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(44, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 19)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "Termin start:"
        '
        'TextBox_Langtext
        '
        Me.TextBox_Langtext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Langtext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Langtext.Location = New System.Drawing.Point(48, 188)
        Me.TextBox_Langtext.Multiline = True
        Me.TextBox_Langtext.Name = "TextBox_Langtext"
        Me.TextBox_Langtext.Size = New System.Drawing.Size(861, 186)
        Me.TextBox_Langtext.TabIndex = 91
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(44, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 19)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "Kategorie:"
        '
        'Panel_Farbe1
        '
        Me.Panel_Farbe1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel_Farbe1.Controls.Add(Me.Label_Farbe1)
        Me.Panel_Farbe1.Location = New System.Drawing.Point(150, 125)
        Me.Panel_Farbe1.Name = "Panel_Farbe1"
        Me.Panel_Farbe1.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe1.TabIndex = 93
        '
        'Label_Farbe1
        '
        Me.Label_Farbe1.BackColor = System.Drawing.Color.YellowGreen
        Me.Label_Farbe1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe1.Location = New System.Drawing.Point(3, 3)
        Me.Label_Farbe1.Name = "Label_Farbe1"
        Me.Label_Farbe1.Size = New System.Drawing.Size(74, 19)
        Me.Label_Farbe1.TabIndex = 90
        Me.Label_Farbe1.Tag = "1"
        Me.Label_Farbe1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Farbe3
        '
        Me.Panel_Farbe3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Panel_Farbe3.Controls.Add(Me.Label_Farbe3)
        Me.Panel_Farbe3.Location = New System.Drawing.Point(321, 125)
        Me.Panel_Farbe3.Name = "Panel_Farbe3"
        Me.Panel_Farbe3.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe3.TabIndex = 95
        '
        'Label_Farbe3
        '
        Me.Label_Farbe3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Label_Farbe3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe3.Location = New System.Drawing.Point(3, 3)
        Me.Label_Farbe3.Name = "Label_Farbe3"
        Me.Label_Farbe3.Size = New System.Drawing.Size(74, 19)
        Me.Label_Farbe3.TabIndex = 91
        Me.Label_Farbe3.Tag = "3"
        Me.Label_Farbe3.Text = "..."
        Me.Label_Farbe3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Farbe4
        '
        Me.Panel_Farbe4.BackColor = System.Drawing.Color.OrangeRed
        Me.Panel_Farbe4.Controls.Add(Me.Label_Farbe4)
        Me.Panel_Farbe4.Location = New System.Drawing.Point(406, 125)
        Me.Panel_Farbe4.Name = "Panel_Farbe4"
        Me.Panel_Farbe4.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe4.TabIndex = 96
        '
        'Label_Farbe4
        '
        Me.Label_Farbe4.BackColor = System.Drawing.Color.OrangeRed
        Me.Label_Farbe4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe4.Location = New System.Drawing.Point(3, 3)
        Me.Label_Farbe4.Name = "Label_Farbe4"
        Me.Label_Farbe4.Size = New System.Drawing.Size(74, 19)
        Me.Label_Farbe4.TabIndex = 91
        Me.Label_Farbe4.Tag = "4"
        Me.Label_Farbe4.Text = "..."
        Me.Label_Farbe4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Farbe5
        '
        Me.Panel_Farbe5.BackColor = System.Drawing.Color.Silver
        Me.Panel_Farbe5.Controls.Add(Me.Label_Farbe5)
        Me.Panel_Farbe5.Location = New System.Drawing.Point(492, 125)
        Me.Panel_Farbe5.Name = "Panel_Farbe5"
        Me.Panel_Farbe5.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe5.TabIndex = 97
        '
        'Label_Farbe5
        '
        Me.Label_Farbe5.BackColor = System.Drawing.Color.Silver
        Me.Label_Farbe5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe5.Location = New System.Drawing.Point(3, 3)
        Me.Label_Farbe5.Name = "Label_Farbe5"
        Me.Label_Farbe5.Size = New System.Drawing.Size(74, 19)
        Me.Label_Farbe5.TabIndex = 91
        Me.Label_Farbe5.Tag = "5"
        Me.Label_Farbe5.Text = "..."
        Me.Label_Farbe5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Farbe6
        '
        Me.Panel_Farbe6.BackColor = System.Drawing.Color.Violet
        Me.Panel_Farbe6.Controls.Add(Me.Label_Farbe6)
        Me.Panel_Farbe6.Location = New System.Drawing.Point(578, 125)
        Me.Panel_Farbe6.Name = "Panel_Farbe6"
        Me.Panel_Farbe6.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe6.TabIndex = 98
        '
        'Label_Farbe6
        '
        Me.Label_Farbe6.BackColor = System.Drawing.Color.Violet
        Me.Label_Farbe6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe6.Location = New System.Drawing.Point(3, 3)
        Me.Label_Farbe6.Name = "Label_Farbe6"
        Me.Label_Farbe6.Size = New System.Drawing.Size(74, 19)
        Me.Label_Farbe6.TabIndex = 91
        Me.Label_Farbe6.Tag = "6"
        Me.Label_Farbe6.Text = "..."
        Me.Label_Farbe6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_WiederholungBis
        '
        Me.TextBox_WiederholungBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_WiederholungBis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_WiederholungBis.Location = New System.Drawing.Point(259, 38)
        Me.TextBox_WiederholungBis.Name = "TextBox_WiederholungBis"
        Me.TextBox_WiederholungBis.Size = New System.Drawing.Size(140, 24)
        Me.TextBox_WiederholungBis.TabIndex = 100
        Me.TextBox_WiederholungBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_wiederholung
        '
        Me.Label_wiederholung.AutoSize = True
        Me.Label_wiederholung.BackColor = System.Drawing.Color.Transparent
        Me.Label_wiederholung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_wiederholung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_wiederholung.Location = New System.Drawing.Point(119, 40)
        Me.Label_wiederholung.Name = "Label_wiederholung"
        Me.Label_wiederholung.Size = New System.Drawing.Size(119, 19)
        Me.Label_wiederholung.TabIndex = 99
        Me.Label_wiederholung.Text = "Wiederholung bis:"
        '
        'Panel_Farbe7
        '
        Me.Panel_Farbe7.BackColor = System.Drawing.Color.White
        Me.Panel_Farbe7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farbe7.Controls.Add(Me.Label_Farbe7)
        Me.Panel_Farbe7.Location = New System.Drawing.Point(664, 125)
        Me.Panel_Farbe7.Name = "Panel_Farbe7"
        Me.Panel_Farbe7.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe7.TabIndex = 102
        '
        'Label_Farbe7
        '
        Me.Label_Farbe7.BackColor = System.Drawing.Color.White
        Me.Label_Farbe7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe7.Location = New System.Drawing.Point(2, 2)
        Me.Label_Farbe7.Name = "Label_Farbe7"
        Me.Label_Farbe7.Size = New System.Drawing.Size(74, 19)
        Me.Label_Farbe7.TabIndex = 91
        Me.Label_Farbe7.Tag = "7"
        Me.Label_Farbe7.Text = "..."
        Me.Label_Farbe7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_FarbeIndividuell
        '
        Me.Panel_FarbeIndividuell.BackColor = System.Drawing.Color.White
        Me.Panel_FarbeIndividuell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_FarbeIndividuell.Controls.Add(Me.Label_FarbeIndividuellPunkte)
        Me.Panel_FarbeIndividuell.Location = New System.Drawing.Point(834, 125)
        Me.Panel_FarbeIndividuell.Name = "Panel_FarbeIndividuell"
        Me.Panel_FarbeIndividuell.Size = New System.Drawing.Size(76, 25)
        Me.Panel_FarbeIndividuell.TabIndex = 105
        '
        'Label_FarbeIndividuellPunkte
        '
        Me.Label_FarbeIndividuellPunkte.AutoSize = True
        Me.Label_FarbeIndividuellPunkte.BackColor = System.Drawing.Color.Transparent
        Me.Label_FarbeIndividuellPunkte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FarbeIndividuellPunkte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_FarbeIndividuellPunkte.Location = New System.Drawing.Point(4, 1)
        Me.Label_FarbeIndividuellPunkte.Name = "Label_FarbeIndividuellPunkte"
        Me.Label_FarbeIndividuellPunkte.Size = New System.Drawing.Size(67, 19)
        Me.Label_FarbeIndividuellPunkte.TabIndex = 89
        Me.Label_FarbeIndividuellPunkte.Text = "individual"
        '
        'Panel_Farbe8
        '
        Me.Panel_Farbe8.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Panel_Farbe8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farbe8.Controls.Add(Me.Label_Farbe8)
        Me.Panel_Farbe8.Location = New System.Drawing.Point(749, 125)
        Me.Panel_Farbe8.Name = "Panel_Farbe8"
        Me.Panel_Farbe8.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe8.TabIndex = 106
        '
        'Label_Farbe8
        '
        Me.Label_Farbe8.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Label_Farbe8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe8.Location = New System.Drawing.Point(2, 2)
        Me.Label_Farbe8.Name = "Label_Farbe8"
        Me.Label_Farbe8.Size = New System.Drawing.Size(73, 19)
        Me.Label_Farbe8.TabIndex = 91
        Me.Label_Farbe8.Tag = "8"
        Me.Label_Farbe8.Text = "..."
        Me.Label_Farbe8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_Farbe2
        '
        Me.Panel_Farbe2.BackColor = System.Drawing.Color.Orange
        Me.Panel_Farbe2.Controls.Add(Me.Label_Farbe2)
        Me.Panel_Farbe2.Location = New System.Drawing.Point(236, 125)
        Me.Panel_Farbe2.Name = "Panel_Farbe2"
        Me.Panel_Farbe2.Size = New System.Drawing.Size(80, 25)
        Me.Panel_Farbe2.TabIndex = 107
        '
        'Label_Farbe2
        '
        Me.Label_Farbe2.BackColor = System.Drawing.Color.Orange
        Me.Label_Farbe2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Farbe2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Farbe2.Location = New System.Drawing.Point(3, 3)
        Me.Label_Farbe2.Name = "Label_Farbe2"
        Me.Label_Farbe2.Size = New System.Drawing.Size(74, 19)
        Me.Label_Farbe2.TabIndex = 91
        Me.Label_Farbe2.Tag = "2"
        Me.Label_Farbe2.Text = "..."
        Me.Label_Farbe2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MonthCalendar_start
        '
        Me.MonthCalendar_start.Location = New System.Drawing.Point(180, 212)
        Me.MonthCalendar_start.MaxSelectionCount = 1
        Me.MonthCalendar_start.Name = "MonthCalendar_start"
        Me.MonthCalendar_start.ShowWeekNumbers = True
        Me.MonthCalendar_start.TabIndex = 109
        Me.MonthCalendar_start.Visible = False
        '
        'MonthCalendar_end
        '
        Me.MonthCalendar_end.Location = New System.Drawing.Point(413, 212)
        Me.MonthCalendar_end.MaxSelectionCount = 1
        Me.MonthCalendar_end.Name = "MonthCalendar_end"
        Me.MonthCalendar_end.ShowWeekNumbers = True
        Me.MonthCalendar_end.TabIndex = 110
        Me.MonthCalendar_end.Visible = False
        '
        'Panel_Wiederholung
        '
        Me.Panel_Wiederholung.Controls.Add(Me.PictureBox_Wiederholung)
        Me.Panel_Wiederholung.Controls.Add(Me.TextBox_WiederholungBis)
        Me.Panel_Wiederholung.Controls.Add(Me.Label_wiederholung)
        Me.Panel_Wiederholung.Controls.Add(Me.ComboBox_Wiederholen)
        Me.Panel_Wiederholung.Controls.Add(Me.Label7)
        Me.Panel_Wiederholung.Location = New System.Drawing.Point(478, 420)
        Me.Panel_Wiederholung.Name = "Panel_Wiederholung"
        Me.Panel_Wiederholung.Size = New System.Drawing.Size(442, 72)
        Me.Panel_Wiederholung.TabIndex = 111
        '
        'PictureBox_Wiederholung
        '
        Me.PictureBox_Wiederholung.Image = My.Resources.Resources.kalenderlogo64
        Me.PictureBox_Wiederholung.Location = New System.Drawing.Point(405, 36)
        Me.PictureBox_Wiederholung.Name = "PictureBox_Wiederholung"
        Me.PictureBox_Wiederholung.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox_Wiederholung.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Wiederholung.TabIndex = 101
        Me.PictureBox_Wiederholung.TabStop = False
        '
        'MonthCalendar_Wiederholung
        '
        Me.MonthCalendar_Wiederholung.Location = New System.Drawing.Point(652, 212)
        Me.MonthCalendar_Wiederholung.MaxSelectionCount = 1
        Me.MonthCalendar_Wiederholung.Name = "MonthCalendar_Wiederholung"
        Me.MonthCalendar_Wiederholung.ShowWeekNumbers = True
        Me.MonthCalendar_Wiederholung.TabIndex = 112
        Me.MonthCalendar_Wiederholung.Visible = False
        '
        'Button_Help
        '
        Me.Button_Help.BackColor = System.Drawing.Color.White
        Me.Button_Help.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Help.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Help.ForeColor = System.Drawing.Color.Black
        Me.Button_Help.Image = My.Resources.Resources.fragezeichen
        Me.Button_Help.Location = New System.Drawing.Point(909, 12)
        Me.Button_Help.Name = "Button_Help"
        Me.Button_Help.Size = New System.Drawing.Size(35, 30)
        Me.Button_Help.TabIndex = 16
        Me.Button_Help.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Help.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Help.UseVisualStyleBackColor = False
        '
        'PictureBox_Ende
        '
        Me.PictureBox_Ende.Image = My.Resources.Resources.kalenderlogo64
        Me.PictureBox_Ende.Location = New System.Drawing.Point(277, 94)
        Me.PictureBox_Ende.Name = "PictureBox_Ende"
        Me.PictureBox_Ende.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox_Ende.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Ende.TabIndex = 108
        Me.PictureBox_Ende.TabStop = False
        Me.PictureBox_Ende.Visible = False
        '
        'PictureBox_Start
        '
        Me.PictureBox_Start.Image = My.Resources.Resources.kalenderlogo64
        Me.PictureBox_Start.Location = New System.Drawing.Point(277, 62)
        Me.PictureBox_Start.Name = "PictureBox_Start"
        Me.PictureBox_Start.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox_Start.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Start.TabIndex = 90
        Me.PictureBox_Start.TabStop = False
        '
        'FRM_TerminBearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(956, 565)
        Me.Controls.Add(Me.Button_Help)
        Me.Controls.Add(Me.MonthCalendar_Wiederholung)
        Me.Controls.Add(Me.Panel_Wiederholung)
        Me.Controls.Add(Me.MonthCalendar_end)
        Me.Controls.Add(Me.MonthCalendar_start)
        Me.Controls.Add(Me.PictureBox_Ende)
        Me.Controls.Add(Me.Panel_Farbe2)
        Me.Controls.Add(Me.Panel_Farbe8)
        Me.Controls.Add(Me.Panel_FarbeIndividuell)
        Me.Controls.Add(Me.Panel_Farbe7)
        Me.Controls.Add(Me.Panel_Farbe6)
        Me.Controls.Add(Me.Panel_Farbe5)
        Me.Controls.Add(Me.Panel_Farbe4)
        Me.Controls.Add(Me.Panel_Farbe3)
        Me.Controls.Add(Me.Panel_Farbe1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_Langtext)
        Me.Controls.Add(Me.PictureBox_Start)
        Me.Controls.Add(Me.TextBox_Startdatum)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CheckBox_GanzerTag)
        Me.Controls.Add(Me.TextBox_EndUhrzeit)
        Me.Controls.Add(Me.Label_bis)
        Me.Controls.Add(Me.TextBox_StartUhrzeit_und_EndDatum)
        Me.Controls.Add(Me.TextBox_Bearbeiter)
        Me.Controls.Add(Me.TextBox_Email)
        Me.Controls.Add(Me.TextBox_Telefon)
        Me.Controls.Add(Me.TextBox_Kurztext)
        Me.Controls.Add(Me.TextBox_Verweis)
        Me.Controls.Add(Me.Label_aenderung)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel_Unten)
        Me.Controls.Add(Me.Label_StartUhrzeit_und_enddatum)
        Me.Controls.Add(Me.Panel_Farbe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_TerminBearbeiten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Termin bearbeiten"
        Me.Panel_Unten.ResumeLayout(False)
        Me.Panel_Farbe1.ResumeLayout(False)
        Me.Panel_Farbe3.ResumeLayout(False)
        Me.Panel_Farbe4.ResumeLayout(False)
        Me.Panel_Farbe5.ResumeLayout(False)
        Me.Panel_Farbe6.ResumeLayout(False)
        Me.Panel_Farbe7.ResumeLayout(False)
        Me.Panel_FarbeIndividuell.ResumeLayout(False)
        Me.Panel_FarbeIndividuell.PerformLayout()
        Me.Panel_Farbe8.ResumeLayout(False)
        Me.Panel_Farbe2.ResumeLayout(False)
        Me.Panel_Wiederholung.ResumeLayout(False)
        Me.Panel_Wiederholung.PerformLayout()
        CType(Me.PictureBox_Wiederholung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Ende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Start, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_aenderung As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_Erledigt As System.Windows.Forms.Button
    Friend WithEvents Button_Schliessen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel_Unten As System.Windows.Forms.Panel
    Friend WithEvents Label_StartUhrzeit_und_enddatum As System.Windows.Forms.Label
    Friend WithEvents Panel_Farbe As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Verweis As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Kurztext As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Telefon As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Email As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Bearbeiter As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Wiederholen As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_StartUhrzeit_und_EndDatum As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_EndUhrzeit As System.Windows.Forms.TextBox
    Friend WithEvents Label_bis As System.Windows.Forms.Label
    Friend WithEvents CheckBox_GanzerTag As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_Startdatum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Start As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_Langtext As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel_Farbe1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Farbe3 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Farbe4 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Farbe5 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Farbe6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Wiederholung As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_WiederholungBis As System.Windows.Forms.TextBox
    Friend WithEvents Label_wiederholung As System.Windows.Forms.Label
    Friend WithEvents Panel_Farbe7 As System.Windows.Forms.Panel
    Friend WithEvents Panel_FarbeIndividuell As System.Windows.Forms.Panel
    Friend WithEvents Label_FarbeIndividuellPunkte As System.Windows.Forms.Label
    Friend WithEvents Panel_Farbe8 As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label_Farbe1 As System.Windows.Forms.Label
    Friend WithEvents Label_Farbe3 As System.Windows.Forms.Label
    Friend WithEvents Label_Farbe4 As System.Windows.Forms.Label
    Friend WithEvents Label_Farbe5 As System.Windows.Forms.Label
    Friend WithEvents Label_Farbe6 As System.Windows.Forms.Label
    Friend WithEvents Label_Farbe7 As System.Windows.Forms.Label
    Friend WithEvents Label_Farbe8 As System.Windows.Forms.Label
    Friend WithEvents Panel_Farbe2 As System.Windows.Forms.Panel
    Friend WithEvents Label_Farbe2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Ende As System.Windows.Forms.PictureBox
    Friend WithEvents MonthCalendar_start As System.Windows.Forms.MonthCalendar
    Friend WithEvents Button_TerminLoeschen As Button
    Friend WithEvents MonthCalendar_end As MonthCalendar
    Friend WithEvents Panel_Wiederholung As Panel
    Friend WithEvents MonthCalendar_Wiederholung As MonthCalendar
    Friend WithEvents Button_Help As Button
End Class
