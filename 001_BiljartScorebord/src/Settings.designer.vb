Partial Class Settings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.PPA = New System.Windows.Forms.Label()
        Me.PPP = New System.Windows.Forms.Label()
        Me.Voortgang = New System.Windows.Forms.Label()
        Me.Afstoottimer = New System.Windows.Forms.Label()
        Me.Opstart = New System.Windows.Forms.Label()
        Me.Emailsetting = New System.Windows.Forms.Label()
        Me.Geluid = New System.Windows.Forms.Label()
        Me.P5 = New System.Windows.Forms.PictureBox()
        Me.P4 = New System.Windows.Forms.PictureBox()
        Me.P3 = New System.Windows.Forms.PictureBox()
        Me.P2 = New System.Windows.Forms.PictureBox()
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.Bell = New System.Windows.Forms.Label()
        Me.PBell = New System.Windows.Forms.PictureBox()
        Me.Beep = New System.Windows.Forms.Label()
        Me.DubbelAfdruk = New System.Windows.Forms.Label()
        Me.PAfdr = New System.Windows.Forms.PictureBox()
        Me.Inspeeltijd = New System.Windows.Forms.Label()
        Me.InspeelBeep = New System.Windows.Forms.PictureBox()
        Me.PBeep = New System.Windows.Forms.PictureBox()
        Me.PTimeoutAutostart = New System.Windows.Forms.PictureBox()
        Me.TimeoutAutostart = New System.Windows.Forms.Label()
        Me.P10Sec = New System.Windows.Forms.PictureBox()
        Me.Ting10Seconden = New System.Windows.Forms.Label()
        Me.Backup = New System.Windows.Forms.Label()
        Me.Maken = New System.Windows.Forms.Label()
        Me.Terug = New System.Windows.Forms.Label()
        Me.Printer = New System.Windows.Forms.Label()
        Me.AutoBackup = New System.Windows.Forms.Label()
        Me.AutoB = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackupMelding = New System.Windows.Forms.Label()
        Me.AutoEmail = New System.Windows.Forms.Label()
        Me.AutoEm = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.InfoL = New System.Windows.Forms.Label()
        Me.BackupSturen = New System.Windows.Forms.PictureBox()
        Me.BackupSturenL = New System.Windows.Forms.Label()
        Me.ResetWedstrijdL = New System.Windows.Forms.Label()
        Me.Resetwedstrijd = New System.Windows.Forms.PictureBox()
        Me.BlockPuntenL = New System.Windows.Forms.Label()
        Me.BlockPuntenP = New System.Windows.Forms.PictureBox()
        Me.Remote = New System.Windows.Forms.Label()
        Me.Relat = New System.Windows.Forms.Label()
        Me.RelatP = New System.Windows.Forms.PictureBox()
        Me.Winsluiten = New System.Windows.Forms.Label()
        Me.WinsluitenP = New System.Windows.Forms.PictureBox()
        Me.Info = New System.Windows.Forms.PictureBox()
        Me.Spelersbeheer = New System.Windows.Forms.Label()
        CType(Me.P5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PAfdr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InspeelBeep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBeep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTimeoutAutostart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P10Sec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutoB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutoEm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackupSturen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Resetwedstrijd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BlockPuntenP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelatP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WinsluitenP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(322, 957)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(168, 48)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Okay"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(521, 957)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(168, 48)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annuleren"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'PPA
        '
        Me.PPA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PPA.Location = New System.Drawing.Point(79, 34)
        Me.PPA.Name = "PPA"
        Me.PPA.Size = New System.Drawing.Size(467, 51)
        Me.PPA.TabIndex = 2
        Me.PPA.Text = "Noteren per aantal punten"
        Me.PPA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PPP
        '
        Me.PPP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PPP.Location = New System.Drawing.Point(83, 181)
        Me.PPP.Name = "PPP"
        Me.PPP.Size = New System.Drawing.Size(468, 51)
        Me.PPP.TabIndex = 4
        Me.PPP.Text = "Noteren punt per punt"
        Me.PPP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Voortgang
        '
        Me.Voortgang.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Voortgang.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Voortgang.Location = New System.Drawing.Point(82, 254)
        Me.Voortgang.Name = "Voortgang"
        Me.Voortgang.Size = New System.Drawing.Size(469, 51)
        Me.Voortgang.TabIndex = 6
        Me.Voortgang.Text = "Voortgangbalk"
        Me.Voortgang.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Afstoottimer
        '
        Me.Afstoottimer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Afstoottimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afstoottimer.Location = New System.Drawing.Point(83, 334)
        Me.Afstoottimer.Name = "Afstoottimer"
        Me.Afstoottimer.Size = New System.Drawing.Size(468, 51)
        Me.Afstoottimer.TabIndex = 8
        Me.Afstoottimer.Text = "Timeout timer"
        Me.Afstoottimer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Opstart
        '
        Me.Opstart.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Opstart.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Opstart.Location = New System.Drawing.Point(79, 711)
        Me.Opstart.Name = "Opstart"
        Me.Opstart.Size = New System.Drawing.Size(472, 51)
        Me.Opstart.TabIndex = 10
        Me.Opstart.Text = "Samen met Windows opstarten"
        Me.Opstart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Emailsetting
        '
        Me.Emailsetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Emailsetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Emailsetting.Location = New System.Drawing.Point(673, 479)
        Me.Emailsetting.Name = "Emailsetting"
        Me.Emailsetting.Size = New System.Drawing.Size(478, 51)
        Me.Emailsetting.TabIndex = 11
        Me.Emailsetting.Text = "E-mail settings"
        Me.Emailsetting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Geluid
        '
        Me.Geluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Geluid.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Geluid.Location = New System.Drawing.Point(676, 407)
        Me.Geluid.Name = "Geluid"
        Me.Geluid.Size = New System.Drawing.Size(475, 51)
        Me.Geluid.TabIndex = 19
        Me.Geluid.Text = "Geluidsvolume instellen"
        Me.Geluid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P5
        '
        Me.P5.Image = CType(resources.GetObject("P5.Image"), System.Drawing.Image)
        Me.P5.Location = New System.Drawing.Point(18, 707)
        Me.P5.Name = "P5"
        Me.P5.Size = New System.Drawing.Size(56, 55)
        Me.P5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P5.TabIndex = 9
        Me.P5.TabStop = False
        '
        'P4
        '
        Me.P4.Image = CType(resources.GetObject("P4.Image"), System.Drawing.Image)
        Me.P4.Location = New System.Drawing.Point(22, 330)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(55, 55)
        Me.P4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P4.TabIndex = 7
        Me.P4.TabStop = False
        '
        'P3
        '
        Me.P3.Image = CType(resources.GetObject("P3.Image"), System.Drawing.Image)
        Me.P3.Location = New System.Drawing.Point(21, 250)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(55, 55)
        Me.P3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P3.TabIndex = 5
        Me.P3.TabStop = False
        '
        'P2
        '
        Me.P2.Image = CType(resources.GetObject("P2.Image"), System.Drawing.Image)
        Me.P2.Location = New System.Drawing.Point(22, 177)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(55, 55)
        Me.P2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P2.TabIndex = 3
        Me.P2.TabStop = False
        '
        'P1
        '
        Me.P1.Image = CType(resources.GetObject("P1.Image"), System.Drawing.Image)
        Me.P1.Location = New System.Drawing.Point(23, 23)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(55, 55)
        Me.P1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P1.TabIndex = 1
        Me.P1.TabStop = False
        '
        'Bell
        '
        Me.Bell.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bell.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bell.Location = New System.Drawing.Point(673, 115)
        Me.Bell.Name = "Bell"
        Me.Bell.Size = New System.Drawing.Size(478, 51)
        Me.Bell.TabIndex = 23
        Me.Bell.Text = "Bel bij nog te spelen punten"
        Me.Bell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PBell
        '
        Me.PBell.Image = CType(resources.GetObject("PBell.Image"), System.Drawing.Image)
        Me.PBell.Location = New System.Drawing.Point(612, 111)
        Me.PBell.Name = "PBell"
        Me.PBell.Size = New System.Drawing.Size(56, 55)
        Me.PBell.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBell.TabIndex = 22
        Me.PBell.TabStop = False
        '
        'Beep
        '
        Me.Beep.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Beep.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Beep.Location = New System.Drawing.Point(82, 414)
        Me.Beep.Name = "Beep"
        Me.Beep.Size = New System.Drawing.Size(469, 51)
        Me.Beep.TabIndex = 24
        Me.Beep.Text = "Beep bij einde Timeout"
        Me.Beep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DubbelAfdruk
        '
        Me.DubbelAfdruk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DubbelAfdruk.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DubbelAfdruk.Location = New System.Drawing.Point(670, 258)
        Me.DubbelAfdruk.Name = "DubbelAfdruk"
        Me.DubbelAfdruk.Size = New System.Drawing.Size(481, 51)
        Me.DubbelAfdruk.TabIndex = 26
        Me.DubbelAfdruk.Text = "Dubbel afdrukken"
        Me.DubbelAfdruk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PAfdr
        '
        Me.PAfdr.Image = CType(resources.GetObject("PAfdr.Image"), System.Drawing.Image)
        Me.PAfdr.Location = New System.Drawing.Point(609, 254)
        Me.PAfdr.Name = "PAfdr"
        Me.PAfdr.Size = New System.Drawing.Size(56, 55)
        Me.PAfdr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PAfdr.TabIndex = 25
        Me.PAfdr.TabStop = False
        '
        'Inspeeltijd
        '
        Me.Inspeeltijd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Inspeeltijd.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inspeeltijd.Location = New System.Drawing.Point(676, 186)
        Me.Inspeeltijd.Name = "Inspeeltijd"
        Me.Inspeeltijd.Size = New System.Drawing.Size(475, 51)
        Me.Inspeeltijd.TabIndex = 28
        Me.Inspeeltijd.Text = "Beep bij einde inspeeltijd"
        Me.Inspeeltijd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InspeelBeep
        '
        Me.InspeelBeep.Image = CType(resources.GetObject("InspeelBeep.Image"), System.Drawing.Image)
        Me.InspeelBeep.Location = New System.Drawing.Point(615, 182)
        Me.InspeelBeep.Name = "InspeelBeep"
        Me.InspeelBeep.Size = New System.Drawing.Size(55, 55)
        Me.InspeelBeep.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.InspeelBeep.TabIndex = 27
        Me.InspeelBeep.TabStop = False
        '
        'PBeep
        '
        Me.PBeep.Image = CType(resources.GetObject("PBeep.Image"), System.Drawing.Image)
        Me.PBeep.Location = New System.Drawing.Point(21, 414)
        Me.PBeep.Name = "PBeep"
        Me.PBeep.Size = New System.Drawing.Size(55, 55)
        Me.PBeep.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBeep.TabIndex = 33
        Me.PBeep.TabStop = False
        '
        'PTimeoutAutostart
        '
        Me.PTimeoutAutostart.Image = CType(resources.GetObject("PTimeoutAutostart.Image"), System.Drawing.Image)
        Me.PTimeoutAutostart.Location = New System.Drawing.Point(18, 568)
        Me.PTimeoutAutostart.Name = "PTimeoutAutostart"
        Me.PTimeoutAutostart.Size = New System.Drawing.Size(55, 55)
        Me.PTimeoutAutostart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PTimeoutAutostart.TabIndex = 35
        Me.PTimeoutAutostart.TabStop = False
        '
        'TimeoutAutostart
        '
        Me.TimeoutAutostart.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TimeoutAutostart.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeoutAutostart.Location = New System.Drawing.Point(79, 568)
        Me.TimeoutAutostart.Name = "TimeoutAutostart"
        Me.TimeoutAutostart.Size = New System.Drawing.Size(472, 51)
        Me.TimeoutAutostart.TabIndex = 34
        Me.TimeoutAutostart.Text = "Timeout timer automatisch starten"
        Me.TimeoutAutostart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P10Sec
        '
        Me.P10Sec.Image = CType(resources.GetObject("P10Sec.Image"), System.Drawing.Image)
        Me.P10Sec.Location = New System.Drawing.Point(22, 494)
        Me.P10Sec.Name = "P10Sec"
        Me.P10Sec.Size = New System.Drawing.Size(55, 55)
        Me.P10Sec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P10Sec.TabIndex = 37
        Me.P10Sec.TabStop = False
        '
        'Ting10Seconden
        '
        Me.Ting10Seconden.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Ting10Seconden.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ting10Seconden.Location = New System.Drawing.Point(83, 494)
        Me.Ting10Seconden.Name = "Ting10Seconden"
        Me.Ting10Seconden.Size = New System.Drawing.Size(469, 51)
        Me.Ting10Seconden.TabIndex = 36
        Me.Ting10Seconden.Text = "Beep 10 seconden voor Timeout"
        Me.Ting10Seconden.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Backup
        '
        Me.Backup.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup.Location = New System.Drawing.Point(676, 639)
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(128, 51)
        Me.Backup.TabIndex = 38
        Me.Backup.Text = "Backup"
        Me.Backup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Maken
        '
        Me.Maken.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Maken.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Maken.Location = New System.Drawing.Point(824, 639)
        Me.Maken.Name = "Maken"
        Me.Maken.Size = New System.Drawing.Size(118, 51)
        Me.Maken.TabIndex = 39
        Me.Maken.Text = "Maken"
        Me.Maken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Terug
        '
        Me.Terug.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Terug.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Terug.Location = New System.Drawing.Point(960, 639)
        Me.Terug.Name = "Terug"
        Me.Terug.Size = New System.Drawing.Size(191, 51)
        Me.Terug.TabIndex = 40
        Me.Terug.Text = "Terug zetten"
        Me.Terug.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Printer
        '
        Me.Printer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Printer.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Printer.Location = New System.Drawing.Point(676, 326)
        Me.Printer.Name = "Printer"
        Me.Printer.Size = New System.Drawing.Size(475, 51)
        Me.Printer.TabIndex = 41
        Me.Printer.Text = "Standaard Printer Instellen"
        Me.Printer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AutoBackup
        '
        Me.AutoBackup.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AutoBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoBackup.Location = New System.Drawing.Point(679, 713)
        Me.AutoBackup.Name = "AutoBackup"
        Me.AutoBackup.Size = New System.Drawing.Size(472, 51)
        Me.AutoBackup.TabIndex = 42
        Me.AutoBackup.Text = "Automatische Back-up"
        Me.AutoBackup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AutoB
        '
        Me.AutoB.Image = CType(resources.GetObject("AutoB.Image"), System.Drawing.Image)
        Me.AutoB.Location = New System.Drawing.Point(617, 709)
        Me.AutoB.Name = "AutoB"
        Me.AutoB.Size = New System.Drawing.Size(56, 55)
        Me.AutoB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AutoB.TabIndex = 43
        Me.AutoB.TabStop = False
        '
        'BackupMelding
        '
        Me.BackupMelding.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackupMelding.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackupMelding.Location = New System.Drawing.Point(679, 839)
        Me.BackupMelding.Name = "BackupMelding"
        Me.BackupMelding.Size = New System.Drawing.Size(472, 51)
        Me.BackupMelding.TabIndex = 44
        Me.BackupMelding.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AutoEmail
        '
        Me.AutoEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AutoEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoEmail.Location = New System.Drawing.Point(675, 562)
        Me.AutoEmail.Name = "AutoEmail"
        Me.AutoEmail.Size = New System.Drawing.Size(472, 51)
        Me.AutoEmail.TabIndex = 46
        Me.AutoEmail.Text = "Automatisch uitslagen versturen"
        Me.AutoEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AutoEm
        '
        Me.AutoEm.Image = CType(resources.GetObject("AutoEm.Image"), System.Drawing.Image)
        Me.AutoEm.Location = New System.Drawing.Point(614, 481)
        Me.AutoEm.Name = "AutoEm"
        Me.AutoEm.Size = New System.Drawing.Size(56, 55)
        Me.AutoEm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AutoEm.TabIndex = 45
        Me.AutoEm.TabStop = False
        '
        'InfoL
        '
        Me.InfoL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InfoL.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoL.Location = New System.Drawing.Point(75, 840)
        Me.InfoL.Name = "InfoL"
        Me.InfoL.Size = New System.Drawing.Size(472, 51)
        Me.InfoL.TabIndex = 48
        Me.InfoL.Text = "Info tonen"
        Me.InfoL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackupSturen
        '
        Me.BackupSturen.Image = CType(resources.GetObject("BackupSturen.Image"), System.Drawing.Image)
        Me.BackupSturen.Location = New System.Drawing.Point(617, 778)
        Me.BackupSturen.Name = "BackupSturen"
        Me.BackupSturen.Size = New System.Drawing.Size(56, 55)
        Me.BackupSturen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BackupSturen.TabIndex = 50
        Me.BackupSturen.TabStop = False
        '
        'BackupSturenL
        '
        Me.BackupSturenL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackupSturenL.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackupSturenL.Location = New System.Drawing.Point(679, 778)
        Me.BackupSturenL.Name = "BackupSturenL"
        Me.BackupSturenL.Size = New System.Drawing.Size(472, 51)
        Me.BackupSturenL.TabIndex = 49
        Me.BackupSturenL.Text = "Backup als bijlage meesturen"
        Me.BackupSturenL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResetWedstrijdL
        '
        Me.ResetWedstrijdL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ResetWedstrijdL.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetWedstrijdL.Location = New System.Drawing.Point(82, 640)
        Me.ResetWedstrijdL.Name = "ResetWedstrijdL"
        Me.ResetWedstrijdL.Size = New System.Drawing.Size(472, 51)
        Me.ResetWedstrijdL.TabIndex = 52
        Me.ResetWedstrijdL.Text = "Wedstrijd reset inschakelen"
        Me.ResetWedstrijdL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Resetwedstrijd
        '
        Me.Resetwedstrijd.Image = CType(resources.GetObject("Resetwedstrijd.Image"), System.Drawing.Image)
        Me.Resetwedstrijd.Location = New System.Drawing.Point(21, 636)
        Me.Resetwedstrijd.Name = "Resetwedstrijd"
        Me.Resetwedstrijd.Size = New System.Drawing.Size(56, 55)
        Me.Resetwedstrijd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Resetwedstrijd.TabIndex = 51
        Me.Resetwedstrijd.TabStop = False
        '
        'BlockPuntenL
        '
        Me.BlockPuntenL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BlockPuntenL.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BlockPuntenL.Location = New System.Drawing.Point(83, 107)
        Me.BlockPuntenL.Name = "BlockPuntenL"
        Me.BlockPuntenL.Size = New System.Drawing.Size(468, 51)
        Me.BlockPuntenL.TabIndex = 54
        Me.BlockPuntenL.Text = "Notatie omschakelen blokkeren"
        Me.BlockPuntenL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BlockPuntenP
        '
        Me.BlockPuntenP.Image = CType(resources.GetObject("BlockPuntenP.Image"), System.Drawing.Image)
        Me.BlockPuntenP.Location = New System.Drawing.Point(22, 103)
        Me.BlockPuntenP.Name = "BlockPuntenP"
        Me.BlockPuntenP.Size = New System.Drawing.Size(55, 55)
        Me.BlockPuntenP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BlockPuntenP.TabIndex = 53
        Me.BlockPuntenP.TabStop = False
        '
        'Remote
        '
        Me.Remote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Remote.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Remote.Location = New System.Drawing.Point(74, 900)
        Me.Remote.Name = "Remote"
        Me.Remote.Size = New System.Drawing.Size(472, 51)
        Me.Remote.TabIndex = 55
        Me.Remote.Text = "Afstandsbediening controleren"
        Me.Remote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Relat
        '
        Me.Relat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Relat.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Relat.Location = New System.Drawing.Point(687, 35)
        Me.Relat.Name = "Relat"
        Me.Relat.Size = New System.Drawing.Size(536, 51)
        Me.Relat.TabIndex = 56
        Me.Relat.Text = "Totalen inclusief het relatief gemiddelde"
        Me.Relat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RelatP
        '
        Me.RelatP.Image = CType(resources.GetObject("RelatP.Image"), System.Drawing.Image)
        Me.RelatP.Location = New System.Drawing.Point(616, 34)
        Me.RelatP.Name = "RelatP"
        Me.RelatP.Size = New System.Drawing.Size(56, 55)
        Me.RelatP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.RelatP.TabIndex = 57
        Me.RelatP.TabStop = False
        '
        'Winsluiten
        '
        Me.Winsluiten.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Winsluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Winsluiten.Location = New System.Drawing.Point(74, 782)
        Me.Winsluiten.Name = "Winsluiten"
        Me.Winsluiten.Size = New System.Drawing.Size(472, 51)
        Me.Winsluiten.TabIndex = 59
        Me.Winsluiten.Text = "Windows samen met scorebord afsluiten"
        Me.Winsluiten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WinsluitenP
        '
        Me.WinsluitenP.Image = CType(resources.GetObject("WinsluitenP.Image"), System.Drawing.Image)
        Me.WinsluitenP.Location = New System.Drawing.Point(13, 778)
        Me.WinsluitenP.Name = "WinsluitenP"
        Me.WinsluitenP.Size = New System.Drawing.Size(56, 55)
        Me.WinsluitenP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.WinsluitenP.TabIndex = 58
        Me.WinsluitenP.TabStop = False
        '
        'Info
        '
        Me.Info.Image = CType(resources.GetObject("Info.Image"), System.Drawing.Image)
        Me.Info.Location = New System.Drawing.Point(13, 839)
        Me.Info.Name = "Info"
        Me.Info.Size = New System.Drawing.Size(56, 55)
        Me.Info.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Info.TabIndex = 60
        Me.Info.TabStop = False
        '
        'Spelersbeheer
        '
        Me.Spelersbeheer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Spelersbeheer.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spelersbeheer.Location = New System.Drawing.Point(679, 903)
        Me.Spelersbeheer.Name = "Spelersbeheer"
        Me.Spelersbeheer.Size = New System.Drawing.Size(472, 51)
        Me.Spelersbeheer.TabIndex = 61
        Me.Spelersbeheer.Text = "Spelersbeheer openen"
        Me.Spelersbeheer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Settings
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1245, 1052)
        Me.ControlBox = False
        Me.Controls.Add(Me.Spelersbeheer)
        Me.Controls.Add(Me.Info)
        Me.Controls.Add(Me.Winsluiten)
        Me.Controls.Add(Me.WinsluitenP)
        Me.Controls.Add(Me.RelatP)
        Me.Controls.Add(Me.Relat)
        Me.Controls.Add(Me.Remote)
        Me.Controls.Add(Me.BlockPuntenL)
        Me.Controls.Add(Me.BlockPuntenP)
        Me.Controls.Add(Me.ResetWedstrijdL)
        Me.Controls.Add(Me.Resetwedstrijd)
        Me.Controls.Add(Me.BackupSturen)
        Me.Controls.Add(Me.BackupSturenL)
        Me.Controls.Add(Me.InfoL)
        Me.Controls.Add(Me.AutoEmail)
        Me.Controls.Add(Me.AutoEm)
        Me.Controls.Add(Me.BackupMelding)
        Me.Controls.Add(Me.AutoB)
        Me.Controls.Add(Me.AutoBackup)
        Me.Controls.Add(Me.Printer)
        Me.Controls.Add(Me.Terug)
        Me.Controls.Add(Me.Maken)
        Me.Controls.Add(Me.Backup)
        Me.Controls.Add(Me.P10Sec)
        Me.Controls.Add(Me.Ting10Seconden)
        Me.Controls.Add(Me.PTimeoutAutostart)
        Me.Controls.Add(Me.TimeoutAutostart)
        Me.Controls.Add(Me.PBeep)
        Me.Controls.Add(Me.Inspeeltijd)
        Me.Controls.Add(Me.InspeelBeep)
        Me.Controls.Add(Me.DubbelAfdruk)
        Me.Controls.Add(Me.PAfdr)
        Me.Controls.Add(Me.Beep)
        Me.Controls.Add(Me.Bell)
        Me.Controls.Add(Me.PBell)
        Me.Controls.Add(Me.Geluid)
        Me.Controls.Add(Me.Emailsetting)
        Me.Controls.Add(Me.Opstart)
        Me.Controls.Add(Me.P5)
        Me.Controls.Add(Me.Afstoottimer)
        Me.Controls.Add(Me.P4)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Voortgang)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.P3)
        Me.Controls.Add(Me.PPP)
        Me.Controls.Add(Me.P2)
        Me.Controls.Add(Me.PPA)
        Me.Controls.Add(Me.P1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        CType(Me.P5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PAfdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InspeelBeep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBeep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTimeoutAutostart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P10Sec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutoB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutoEm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackupSturen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Resetwedstrijd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BlockPuntenP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelatP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WinsluitenP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
