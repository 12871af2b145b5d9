<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Emailsettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WWvis = New System.Windows.Forms.CheckBox()
        Me.SSL = New System.Windows.Forms.CheckBox()
        Me.SMTPLB = New System.Windows.Forms.Label()
        Me.Afzender = New System.Windows.Forms.TextBox()
        Me.WachtwoordLB = New System.Windows.Forms.Label()
        Me.PoortLB = New System.Windows.Forms.Label()
        Me.Poort = New System.Windows.Forms.TextBox()
        Me.MailAdres7 = New System.Windows.Forms.TextBox()
        Me.MailAdres6 = New System.Windows.Forms.TextBox()
        Me.MailAdres5 = New System.Windows.Forms.TextBox()
        Me.MailAdres4 = New System.Windows.Forms.TextBox()
        Me.MailAdres3 = New System.Windows.Forms.TextBox()
        Me.WWoord = New System.Windows.Forms.TextBox()
        Me.SluitenKnop = New System.Windows.Forms.Button()
        Me.OpslaanKnop = New System.Windows.Forms.Button()
        Me.MailAdres2 = New System.Windows.Forms.TextBox()
        Me.AfzenderLB = New System.Windows.Forms.Label()
        Me.MailAdres1 = New System.Windows.Forms.TextBox()
        Me.SMTP = New System.Windows.Forms.TextBox()
        Me.UitslagLB = New System.Windows.Forms.Label()
        Me.TestEmail = New System.Windows.Forms.Button()
        Me.TestSMTP = New System.Windows.Forms.Button()
        Me.StandaardButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WWvis
        '
        Me.WWvis.AutoSize = True
        Me.WWvis.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WWvis.Location = New System.Drawing.Point(433, 165)
        Me.WWvis.Name = "WWvis"
        Me.WWvis.Size = New System.Drawing.Size(290, 28)
        Me.WWvis.TabIndex = 77
        Me.WWvis.Text = "Wachtwoordtekens weergeven"
        Me.WWvis.UseVisualStyleBackColor = True
        '
        'SSL
        '
        Me.SSL.AutoSize = True
        Me.SSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSL.Location = New System.Drawing.Point(15, 165)
        Me.SSL.Name = "SSL"
        Me.SSL.Size = New System.Drawing.Size(354, 28)
        Me.SSL.TabIndex = 76
        Me.SSL.Text = "Beveiligde verbinding met wachtwoord"
        Me.SSL.UseVisualStyleBackColor = True
        '
        'SMTPLB
        '
        Me.SMTPLB.AutoSize = True
        Me.SMTPLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTPLB.Location = New System.Drawing.Point(11, 28)
        Me.SMTPLB.Name = "SMTPLB"
        Me.SMTPLB.Size = New System.Drawing.Size(172, 24)
        Me.SMTPLB.TabIndex = 74
        Me.SMTPLB.Text = "SMTP van Provider"
        '
        'Afzender
        '
        Me.Afzender.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.Afzender.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afzender.ForeColor = System.Drawing.Color.Black
        Me.Afzender.Location = New System.Drawing.Point(266, 69)
        Me.Afzender.Name = "Afzender"
        Me.Afzender.Size = New System.Drawing.Size(581, 29)
        Me.Afzender.TabIndex = 73
        '
        'WachtwoordLB
        '
        Me.WachtwoordLB.AutoSize = True
        Me.WachtwoordLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WachtwoordLB.Location = New System.Drawing.Point(135, 117)
        Me.WachtwoordLB.Name = "WachtwoordLB"
        Me.WachtwoordLB.Size = New System.Drawing.Size(116, 24)
        Me.WachtwoordLB.TabIndex = 72
        Me.WachtwoordLB.Text = "Wachtwoord"
        '
        'PoortLB
        '
        Me.PoortLB.AutoSize = True
        Me.PoortLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoortLB.Location = New System.Drawing.Point(11, 116)
        Me.PoortLB.Name = "PoortLB"
        Me.PoortLB.Size = New System.Drawing.Size(54, 24)
        Me.PoortLB.TabIndex = 71
        Me.PoortLB.Text = "Poort"
        '
        'Poort
        '
        Me.Poort.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Poort.Location = New System.Drawing.Point(71, 114)
        Me.Poort.MaxLength = 4
        Me.Poort.Name = "Poort"
        Me.Poort.ShortcutsEnabled = False
        Me.Poort.Size = New System.Drawing.Size(57, 29)
        Me.Poort.TabIndex = 70
        Me.Poort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MailAdres7
        '
        Me.MailAdres7.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.MailAdres7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailAdres7.Location = New System.Drawing.Point(266, 507)
        Me.MailAdres7.Name = "MailAdres7"
        Me.MailAdres7.Size = New System.Drawing.Size(581, 29)
        Me.MailAdres7.TabIndex = 68
        '
        'MailAdres6
        '
        Me.MailAdres6.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.MailAdres6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailAdres6.Location = New System.Drawing.Point(266, 472)
        Me.MailAdres6.Name = "MailAdres6"
        Me.MailAdres6.Size = New System.Drawing.Size(581, 29)
        Me.MailAdres6.TabIndex = 67
        '
        'MailAdres5
        '
        Me.MailAdres5.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.MailAdres5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailAdres5.Location = New System.Drawing.Point(266, 437)
        Me.MailAdres5.Name = "MailAdres5"
        Me.MailAdres5.Size = New System.Drawing.Size(581, 29)
        Me.MailAdres5.TabIndex = 66
        '
        'MailAdres4
        '
        Me.MailAdres4.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.MailAdres4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailAdres4.Location = New System.Drawing.Point(266, 402)
        Me.MailAdres4.Name = "MailAdres4"
        Me.MailAdres4.Size = New System.Drawing.Size(581, 29)
        Me.MailAdres4.TabIndex = 65
        '
        'MailAdres3
        '
        Me.MailAdres3.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.MailAdres3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailAdres3.Location = New System.Drawing.Point(266, 367)
        Me.MailAdres3.Name = "MailAdres3"
        Me.MailAdres3.Size = New System.Drawing.Size(581, 29)
        Me.MailAdres3.TabIndex = 64
        '
        'WWoord
        '
        Me.WWoord.CausesValidation = False
        Me.WWoord.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WWoord.Location = New System.Drawing.Point(266, 114)
        Me.WWoord.Name = "WWoord"
        Me.WWoord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.WWoord.Size = New System.Drawing.Size(581, 29)
        Me.WWoord.TabIndex = 63
        '
        'SluitenKnop
        '
        Me.SluitenKnop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SluitenKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SluitenKnop.Location = New System.Drawing.Point(661, 554)
        Me.SluitenKnop.Name = "SluitenKnop"
        Me.SluitenKnop.Size = New System.Drawing.Size(117, 40)
        Me.SluitenKnop.TabIndex = 57
        Me.SluitenKnop.Text = "Annuleren"
        '
        'OpslaanKnop
        '
        Me.OpslaanKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpslaanKnop.Location = New System.Drawing.Point(513, 555)
        Me.OpslaanKnop.Name = "OpslaanKnop"
        Me.OpslaanKnop.Size = New System.Drawing.Size(117, 39)
        Me.OpslaanKnop.TabIndex = 56
        Me.OpslaanKnop.Text = "Opslaan"
        '
        'MailAdres2
        '
        Me.MailAdres2.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.MailAdres2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailAdres2.Location = New System.Drawing.Point(266, 332)
        Me.MailAdres2.Name = "MailAdres2"
        Me.MailAdres2.Size = New System.Drawing.Size(581, 29)
        Me.MailAdres2.TabIndex = 62
        '
        'AfzenderLB
        '
        Me.AfzenderLB.AutoSize = True
        Me.AfzenderLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfzenderLB.Location = New System.Drawing.Point(11, 70)
        Me.AfzenderLB.Name = "AfzenderLB"
        Me.AfzenderLB.Size = New System.Drawing.Size(135, 24)
        Me.AfzenderLB.TabIndex = 61
        Me.AfzenderLB.Text = "Email afzender"
        '
        'MailAdres1
        '
        Me.MailAdres1.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.MailAdres1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailAdres1.Location = New System.Drawing.Point(266, 297)
        Me.MailAdres1.Name = "MailAdres1"
        Me.MailAdres1.Size = New System.Drawing.Size(581, 29)
        Me.MailAdres1.TabIndex = 60
        '
        'SMTP
        '
        Me.SMTP.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.SMTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTP.ForeColor = System.Drawing.Color.Gray
        Me.SMTP.Location = New System.Drawing.Point(266, 23)
        Me.SMTP.Name = "SMTP"
        Me.SMTP.Size = New System.Drawing.Size(581, 29)
        Me.SMTP.TabIndex = 59
        '
        'UitslagLB
        '
        Me.UitslagLB.AutoSize = True
        Me.UitslagLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UitslagLB.Location = New System.Drawing.Point(11, 257)
        Me.UitslagLB.Name = "UitslagLB"
        Me.UitslagLB.Size = New System.Drawing.Size(675, 24)
        Me.UitslagLB.TabIndex = 58
        Me.UitslagLB.Text = "Uitslag wordt verstuurd naar de afzender en naar onderstaande e-mail adressen"
        '
        'TestEmail
        '
        Me.TestEmail.BackColor = System.Drawing.Color.Yellow
        Me.TestEmail.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.TestEmail.FlatAppearance.BorderSize = 4
        Me.TestEmail.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.TestEmail.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TestEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestEmail.Location = New System.Drawing.Point(575, 203)
        Me.TestEmail.Name = "TestEmail"
        Me.TestEmail.Size = New System.Drawing.Size(272, 41)
        Me.TestEmail.TabIndex = 78
        Me.TestEmail.Text = "Verstuur een test e-mail"
        Me.TestEmail.UseVisualStyleBackColor = False
        '
        'TestSMTP
        '
        Me.TestSMTP.BackColor = System.Drawing.Color.Yellow
        Me.TestSMTP.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.TestSMTP.FlatAppearance.BorderSize = 4
        Me.TestSMTP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.TestSMTP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TestSMTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestSMTP.Location = New System.Drawing.Point(295, 203)
        Me.TestSMTP.Name = "TestSMTP"
        Me.TestSMTP.Size = New System.Drawing.Size(272, 41)
        Me.TestSMTP.TabIndex = 80
        Me.TestSMTP.Text = "Test SMTP server"
        Me.TestSMTP.UseVisualStyleBackColor = False
        '
        'StandaardButton
        '
        Me.StandaardButton.BackColor = System.Drawing.Color.Yellow
        Me.StandaardButton.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.StandaardButton.FlatAppearance.BorderSize = 4
        Me.StandaardButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.StandaardButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StandaardButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StandaardButton.Location = New System.Drawing.Point(16, 203)
        Me.StandaardButton.Name = "StandaardButton"
        Me.StandaardButton.Size = New System.Drawing.Size(272, 41)
        Me.StandaardButton.TabIndex = 79
        Me.StandaardButton.Text = "Standaard instellingen"
        Me.StandaardButton.UseVisualStyleBackColor = False
        '
        'Emailsettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(861, 616)
        Me.Controls.Add(Me.TestSMTP)
        Me.Controls.Add(Me.StandaardButton)
        Me.Controls.Add(Me.TestEmail)
        Me.Controls.Add(Me.WWvis)
        Me.Controls.Add(Me.SSL)
        Me.Controls.Add(Me.SMTPLB)
        Me.Controls.Add(Me.Afzender)
        Me.Controls.Add(Me.WachtwoordLB)
        Me.Controls.Add(Me.PoortLB)
        Me.Controls.Add(Me.Poort)
        Me.Controls.Add(Me.MailAdres7)
        Me.Controls.Add(Me.MailAdres6)
        Me.Controls.Add(Me.MailAdres5)
        Me.Controls.Add(Me.MailAdres4)
        Me.Controls.Add(Me.MailAdres3)
        Me.Controls.Add(Me.WWoord)
        Me.Controls.Add(Me.SluitenKnop)
        Me.Controls.Add(Me.OpslaanKnop)
        Me.Controls.Add(Me.MailAdres2)
        Me.Controls.Add(Me.AfzenderLB)
        Me.Controls.Add(Me.MailAdres1)
        Me.Controls.Add(Me.SMTP)
        Me.Controls.Add(Me.UitslagLB)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Emailsettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord Email"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WWvis As System.Windows.Forms.CheckBox
    Friend WithEvents SSL As System.Windows.Forms.CheckBox
    Friend WithEvents SMTPLB As System.Windows.Forms.Label
    Friend WithEvents Afzender As System.Windows.Forms.TextBox
    Friend WithEvents WachtwoordLB As System.Windows.Forms.Label
    Friend WithEvents PoortLB As System.Windows.Forms.Label
    Friend WithEvents Poort As System.Windows.Forms.TextBox
    Friend WithEvents MailAdres7 As System.Windows.Forms.TextBox
    Friend WithEvents MailAdres6 As System.Windows.Forms.TextBox
    Friend WithEvents MailAdres5 As System.Windows.Forms.TextBox
    Friend WithEvents MailAdres4 As System.Windows.Forms.TextBox
    Friend WithEvents MailAdres3 As System.Windows.Forms.TextBox
    Friend WithEvents WWoord As System.Windows.Forms.TextBox
    Friend WithEvents SluitenKnop As System.Windows.Forms.Button
    Friend WithEvents OpslaanKnop As System.Windows.Forms.Button
    Friend WithEvents MailAdres2 As System.Windows.Forms.TextBox
    Friend WithEvents AfzenderLB As System.Windows.Forms.Label
    Friend WithEvents MailAdres1 As System.Windows.Forms.TextBox
    Friend WithEvents SMTP As System.Windows.Forms.TextBox
    Friend WithEvents UitslagLB As System.Windows.Forms.Label
    Friend WithEvents TestEmail As System.Windows.Forms.Button
    Friend WithEvents TestSMTP As System.Windows.Forms.Button
    Friend WithEvents StandaardButton As System.Windows.Forms.Button
End Class
