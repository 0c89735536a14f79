<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FRM_Hauptform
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
        Me.Panel_Kopf = New System.Windows.Forms.Panel()
        Me.Button_Zurueck = New System.Windows.Forms.Button()
        Me.Label_Monat = New System.Windows.Forms.Label()
        Me.Button_Vor = New System.Windows.Forms.Button()
        Me.Panel_Kalender = New System.Windows.Forms.Panel()
        Me.Panel_Kopf.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Kopf
        '
        Me.Panel_Kopf.BackColor = System.Drawing.Color.Black
        Me.Panel_Kopf.Controls.Add(Me.Button_Zurueck)
        Me.Panel_Kopf.Controls.Add(Me.Label_Monat)
        Me.Panel_Kopf.Controls.Add(Me.Button_Vor)
        Me.Panel_Kopf.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Kopf.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Kopf.Name = "Panel_Kopf"
        Me.Panel_Kopf.Size = New System.Drawing.Size(910, 50)
        Me.Panel_Kopf.TabIndex = 0
        '
        'Button_Zurueck
        '
        Me.Button_Zurueck.BackColor = System.Drawing.Color.White
        Me.Button_Zurueck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Zurueck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Zurueck.Location = New System.Drawing.Point(12, 10)
        Me.Button_Zurueck.Name = "Button_Zurueck"
        Me.Button_Zurueck.Size = New System.Drawing.Size(40, 30)
        Me.Button_Zurueck.TabIndex = 1
        Me.Button_Zurueck.Text = "<"
        Me.Button_Zurueck.UseVisualStyleBackColor = False
        '
        'Label_Monat
        '
        Me.Label_Monat.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!)
        Me.Label_Monat.ForeColor = System.Drawing.Color.White
        Me.Label_Monat.Location = New System.Drawing.Point(58, 10)
        Me.Label_Monat.Name = "Label_Monat"
        Me.Label_Monat.Size = New System.Drawing.Size(794, 30)
        Me.Label_Monat.TabIndex = 2
        Me.Label_Monat.Text = "Dezember 2020"
        Me.Label_Monat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Vor
        '
        Me.Button_Vor.BackColor = System.Drawing.Color.White
        Me.Button_Vor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Vor.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.Button_Vor.Location = New System.Drawing.Point(858, 10)
        Me.Button_Vor.Name = "Button_Vor"
        Me.Button_Vor.Size = New System.Drawing.Size(40, 30)
        Me.Button_Vor.TabIndex = 3
        Me.Button_Vor.Text = ">"
        Me.Button_Vor.UseVisualStyleBackColor = False
        '
        'Panel_Kalender
        '
        Me.Panel_Kalender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Kalender.Location = New System.Drawing.Point(0, 50)
        Me.Panel_Kalender.Name = "Panel_Kalender"
        Me.Panel_Kalender.Size = New System.Drawing.Size(910, 620)
        Me.Panel_Kalender.TabIndex = 4
        '
        'FRM_Hauptform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(910, 670)
        Me.Controls.Add(Me.Panel_Kalender)
        Me.Controls.Add(Me.Panel_Kopf)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_Hauptform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simple Calendar"
        Me.Panel_Kopf.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_Kopf As Panel
    Friend WithEvents Button_Zurueck As Button
    Friend WithEvents Label_Monat As Label
    Friend WithEvents Button_Vor As Button
    Friend WithEvents Panel_Kalender As Panel
End Class
