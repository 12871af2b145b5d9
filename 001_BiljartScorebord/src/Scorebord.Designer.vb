Partial Class Scorebord
    Inherits System.Windows.Forms.Form

    Friend WithEvents SPA As Label
    Friend WithEvents BRTL As Label
    Friend WithEvents PNTLB As Label
    Friend WithEvents TSPLB As Label
    Friend WithEvents SPB As Label
    Friend WithEvents TSPLA As Label
    Friend WithEvents BPA As Label
    Friend WithEvents HSA As Label
    Friend WithEvents HSB As Label
    Friend WithEvents HSLA As Label
    Friend WithEvents HSLB As Label
    Friend WithEvents BRT As Label
    Friend WithEvents BPB As Label
    Friend WithEvents NPA As Label
    Friend WithEvents NPB As Label
    Friend WithEvents GemLA As Label
    Friend WithEvents GemLB As Label
    Friend WithEvents GemA As Label
    Friend WithEvents GemB As Label
    Friend WithEvents TSPA As Label
    Friend WithEvents TSPB As Label
    Friend WithEvents SetNomouseOff As Timer
    Friend WithEvents Mousetimer As Timer
    Friend WithEvents Setmouseposition As Timer
    Friend WithEvents Afsluiten As Label
    Friend WithEvents Blocktimer As Timer
    Friend WithEvents NTMA As Label
    Friend WithEvents NTMB As Label
    Friend WithEvents PBS1 As Label
    Friend WithEvents PBS2 As Label
    Friend WithEvents PBS3 As Label
    Friend WithEvents PBS4 As Label
    Friend WithEvents PBS5 As Label
    Friend WithEvents PTS5 As Label
    Friend WithEvents PTS4 As Label
    Friend WithEvents PTS3 As Label
    Friend WithEvents PTS2 As Label
    Friend WithEvents PTS1 As Label
    Friend WithEvents BeginKnop As Button
    Friend WithEvents NomouseTimer As Timer
    Friend WithEvents ActieTimer As Timer
    Friend WithEvents Shield1 As Label
    Friend WithEvents Shield3 As Label
    Friend WithEvents Shield2 As Label
    Friend WithEvents Shield4 As Label
    Friend WithEvents ProgrA1 As Label
    Friend WithEvents ProgrA2 As Label
    Friend WithEvents ProgrB2 As Label
    Friend WithEvents ProgrB1 As Label
    Friend WithEvents ProgrAE As Label
    Friend WithEvents ProgrBE As Label
    Friend WithEvents AfstootTimer As Timer
    Friend WithEvents MouseHideTimer As Timer
    Friend WithEvents AfdrukKnop As Button
    Friend WithEvents DubbelClickTimer As Timer
    Friend WithEvents PNTLA As Label
    Friend WithEvents TO1 As Label
    Friend WithEvents TO2 As Label
    Friend WithEvents TO3 As Label
    Friend WithEvents TOB As Label
    Friend WithEvents TO40 As Label
    Friend WithEvents Tijd As Label
    Friend WithEvents Boord As Label
    Friend WithEvents Binnenboord As Label
    Friend WithEvents Hoek As Label

    ''' <summary>
    ''' Creates the board's controls; Scorebord_Load gives them their colours, fonts, sizes and places for the screen.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SPA = New System.Windows.Forms.Label()
        Me.BRTL = New System.Windows.Forms.Label()
        Me.PNTLB = New System.Windows.Forms.Label()
        Me.TSPLB = New System.Windows.Forms.Label()
        Me.SPB = New System.Windows.Forms.Label()
        Me.TSPLA = New System.Windows.Forms.Label()
        Me.BPA = New System.Windows.Forms.Label()
        Me.HSA = New System.Windows.Forms.Label()
        Me.HSB = New System.Windows.Forms.Label()
        Me.HSLA = New System.Windows.Forms.Label()
        Me.HSLB = New System.Windows.Forms.Label()
        Me.BRT = New System.Windows.Forms.Label()
        Me.BPB = New System.Windows.Forms.Label()
        Me.NPA = New System.Windows.Forms.Label()
        Me.NPB = New System.Windows.Forms.Label()
        Me.GemLA = New System.Windows.Forms.Label()
        Me.GemLB = New System.Windows.Forms.Label()
        Me.GemA = New System.Windows.Forms.Label()
        Me.GemB = New System.Windows.Forms.Label()
        Me.TSPA = New System.Windows.Forms.Label()
        Me.TSPB = New System.Windows.Forms.Label()
        Me.Afsluiten = New System.Windows.Forms.Label()
        Me.NTMA = New System.Windows.Forms.Label()
        Me.NTMB = New System.Windows.Forms.Label()
        Me.PBS1 = New System.Windows.Forms.Label()
        Me.PBS2 = New System.Windows.Forms.Label()
        Me.PBS3 = New System.Windows.Forms.Label()
        Me.PBS4 = New System.Windows.Forms.Label()
        Me.PBS5 = New System.Windows.Forms.Label()
        Me.PTS1 = New System.Windows.Forms.Label()
        Me.PTS2 = New System.Windows.Forms.Label()
        Me.PTS3 = New System.Windows.Forms.Label()
        Me.PTS4 = New System.Windows.Forms.Label()
        Me.PTS5 = New System.Windows.Forms.Label()
        Me.Shield1 = New System.Windows.Forms.Label()
        Me.Shield2 = New System.Windows.Forms.Label()
        Me.Shield3 = New System.Windows.Forms.Label()
        Me.Shield4 = New System.Windows.Forms.Label()
        Me.ProgrA1 = New System.Windows.Forms.Label()
        Me.ProgrA2 = New System.Windows.Forms.Label()
        Me.ProgrB2 = New System.Windows.Forms.Label()
        Me.ProgrB1 = New System.Windows.Forms.Label()
        Me.ProgrAE = New System.Windows.Forms.Label()
        Me.ProgrBE = New System.Windows.Forms.Label()
        Me.PNTLA = New System.Windows.Forms.Label()
        Me.TO1 = New System.Windows.Forms.Label()
        Me.TO2 = New System.Windows.Forms.Label()
        Me.TO3 = New System.Windows.Forms.Label()
        Me.TOB = New System.Windows.Forms.Label()
        Me.TO40 = New System.Windows.Forms.Label()
        Me.Tijd = New System.Windows.Forms.Label()
        Me.Boord = New System.Windows.Forms.Label()
        Me.Hoek = New System.Windows.Forms.Label()
        Me.Binnenboord = New System.Windows.Forms.Label()
        Me.SetP = New System.Windows.Forms.Label()
        Me.SetPuntenA = New System.Windows.Forms.Label()
        Me.SetpuntenB = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BeginKnop = New System.Windows.Forms.Button()
        Me.AfdrukKnop = New System.Windows.Forms.Button()
        Me.VolgendeSetKnop = New System.Windows.Forms.Button()
        Me.SetNr = New System.Windows.Forms.Button()
        Me.SetStand = New System.Windows.Forms.Button()
        Me.SetNomouseOff = New System.Windows.Forms.Timer(Me.components)
        Me.Mousetimer = New System.Windows.Forms.Timer(Me.components)
        Me.Setmouseposition = New System.Windows.Forms.Timer(Me.components)
        Me.Blocktimer = New System.Windows.Forms.Timer(Me.components)
        Me.NomouseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ActieTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AfstootTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MouseHideTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DubbelClickTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BeurtenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NumLockOffTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NumLockOnTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WaitToStartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TussenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.SPA.Name = "SPA"
        Me.SPA.Text = ""
        Me.SPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.SPA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BRTL.Name = "BRTL"
        Me.BRTL.Text = "Brt"
        Me.BRTL.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.BRTL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PNTLB.Name = "PNTLB"
        Me.PNTLB.Text = "Pnt"
        Me.PNTLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PNTLB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TSPLB.Name = "TSPLB"
        Me.TSPLB.Text = "TSP"
        Me.TSPLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TSPLB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SPB.Name = "SPB"
        Me.SPB.Text = ""
        Me.SPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.SPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TSPLA.Name = "TSPLA"
        Me.TSPLA.Text = "TSP"
        Me.TSPLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TSPLA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BPA.Name = "BPA"
        Me.BPA.Text = "0"
        Me.BPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.BPA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HSA.Name = "HSA"
        Me.HSA.Text = "0"
        Me.HSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.HSA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HSB.Name = "HSB"
        Me.HSB.Text = "0"
        Me.HSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.HSB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HSLA.Name = "HSLA"
        Me.HSLA.Text = "HR"
        Me.HSLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.HSLA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HSLB.Name = "HSLB"
        Me.HSLB.Text = "HR"
        Me.HSLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.HSLB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BRT.Name = "BRT"
        Me.BRT.Text = "0"
        Me.BRT.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.BRT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BPB.Name = "BPB"
        Me.BPB.Text = "0"
        Me.BPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.BPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NPA.Name = "NPA"
        Me.NPA.Text = ""
        Me.NPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.NPA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NPB.Name = "NPB"
        Me.NPB.Text = ""
        Me.NPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.NPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GemLA.Name = "GemLA"
        Me.GemLA.Text = "Gem"
        Me.GemLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.GemLA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GemLB.Name = "GemLB"
        Me.GemLB.Text = "Gem"
        Me.GemLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.GemLB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GemA.Name = "GemA"
        Me.GemA.Text = "0,000"
        Me.GemA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.GemA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GemB.Name = "GemB"
        Me.GemB.Text = "0,000"
        Me.GemB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.GemB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TSPA.Name = "TSPA"
        Me.TSPA.Text = ""
        Me.TSPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TSPA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TSPB.Name = "TSPB"
        Me.TSPB.Text = ""
        Me.TSPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TSPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Afsluiten.Name = "Afsluiten"
        Me.Afsluiten.Text = "Afsluiten"
        Me.Afsluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Afsluiten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NTMA.Name = "NTMA"
        Me.NTMA.Text = ""
        Me.NTMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.NTMA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NTMB.Name = "NTMB"
        Me.NTMB.Text = ""
        Me.NTMB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.NTMB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PBS1.Name = "PBS1"
        Me.PBS1.Text = ""
        Me.PBS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PBS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PBS1.Size = New System.Drawing.Size(200, 90)
        Me.PBS2.Name = "PBS2"
        Me.PBS2.Text = ""
        Me.PBS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PBS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PBS3.Name = "PBS3"
        Me.PBS3.Text = ""
        Me.PBS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PBS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PBS4.Name = "PBS4"
        Me.PBS4.Text = ""
        Me.PBS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PBS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PBS5.Name = "PBS5"
        Me.PBS5.Text = ""
        Me.PBS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PBS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PTS1.Name = "PTS1"
        Me.PTS1.Text = ""
        Me.PTS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PTS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PTS2.Name = "PTS2"
        Me.PTS2.Text = ""
        Me.PTS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PTS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PTS3.Name = "PTS3"
        Me.PTS3.Text = ""
        Me.PTS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PTS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PTS4.Name = "PTS4"
        Me.PTS4.Text = ""
        Me.PTS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PTS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PTS5.Name = "PTS5"
        Me.PTS5.Text = ""
        Me.PTS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PTS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Shield1.Name = "Shield1"
        Me.Shield1.Text = ""
        Me.Shield1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Shield1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Shield2.Name = "Shield2"
        Me.Shield2.Text = ""
        Me.Shield2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Shield2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Shield3.Name = "Shield3"
        Me.Shield3.Text = ""
        Me.Shield3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Shield3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Shield4.Name = "Shield4"
        Me.Shield4.Text = ""
        Me.Shield4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Shield4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgrA1.Name = "ProgrA1"
        Me.ProgrA1.Text = ""
        Me.ProgrA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ProgrA1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgrA2.Name = "ProgrA2"
        Me.ProgrA2.Text = ""
        Me.ProgrA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ProgrA2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgrB2.Name = "ProgrB2"
        Me.ProgrB2.Text = ""
        Me.ProgrB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ProgrB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgrB1.Name = "ProgrB1"
        Me.ProgrB1.Text = ""
        Me.ProgrB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ProgrB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgrAE.Name = "ProgrAE"
        Me.ProgrAE.Text = ""
        Me.ProgrAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ProgrAE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgrBE.Name = "ProgrBE"
        Me.ProgrBE.Text = ""
        Me.ProgrBE.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ProgrBE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PNTLA.Name = "PNTLA"
        Me.PNTLA.Text = "Pnt"
        Me.PNTLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.PNTLA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TO1.Name = "TO1"
        Me.TO1.Text = ""
        Me.TO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TO1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TO2.Name = "TO2"
        Me.TO2.Text = ""
        Me.TO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TO2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TO3.Name = "TO3"
        Me.TO3.Text = ""
        Me.TO3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TO3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TOB.Name = "TOB"
        Me.TOB.Text = ""
        Me.TOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TOB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TO40.Name = "TO40"
        Me.TO40.Text = ""
        Me.TO40.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.TO40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Tijd.Name = "Tijd"
        Me.Tijd.Text = ""
        Me.Tijd.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Tijd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Boord.Name = "Boord"
        Me.Boord.Text = ""
        Me.Boord.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Boord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Hoek.Name = "Hoek"
        Me.Hoek.Text = ""
        Me.Hoek.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Hoek.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Binnenboord.Name = "Binnenboord"
        Me.Binnenboord.Text = ""
        Me.Binnenboord.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Binnenboord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SetP.Name = "SetP"
        Me.SetP.Text = "Sets"
        Me.SetP.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.SetP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SetPuntenA.Name = "SetPuntenA"
        Me.SetPuntenA.Text = "0"
        Me.SetPuntenA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.SetPuntenA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SetpuntenB.Name = "SetpuntenB"
        Me.SetpuntenB.Text = "0"
        Me.SetpuntenB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.SetpuntenB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Name = "Label1"
        Me.Label1.Text = ""
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BRTL.AutoSize = True
        Me.PNTLB.AutoSize = True
        Me.TSPLB.AutoSize = True
        Me.TSPLA.AutoSize = True
        Me.HSA.AutoSize = True
        Me.HSB.AutoSize = True
        Me.HSLA.AutoSize = True
        Me.HSLB.AutoSize = True
        Me.NPA.AutoSize = True
        Me.NPB.AutoSize = True
        Me.GemLA.AutoSize = True
        Me.GemLB.AutoSize = True
        Me.GemA.AutoSize = True
        Me.GemB.AutoSize = True
        Me.NTMA.AutoSize = True
        Me.NTMB.AutoSize = True
        Me.PNTLA.AutoSize = True
        Me.SetP.AutoSize = True
        Me.SetPuntenA.AutoSize = True
        Me.SetpuntenB.AutoSize = True
        Me.Label1.AutoSize = True
        Me.Label1.Visible = False
        Me.BeginKnop.Name = "BeginKnop"
        Me.BeginKnop.Text = "Begin"
        Me.BeginKnop.Size = New System.Drawing.Size(200, 70)
        Me.BeginKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.BeginKnop.TabIndex = 0
        Me.BeginKnop.UseVisualStyleBackColor = False
        Me.AfdrukKnop.Name = "AfdrukKnop"
        Me.AfdrukKnop.Text = "Afdrukken"
        Me.AfdrukKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.AfdrukKnop.TabIndex = 1
        Me.AfdrukKnop.UseVisualStyleBackColor = False
        Me.VolgendeSetKnop.Name = "VolgendeSetKnop"
        Me.VolgendeSetKnop.Text = "Volgende set"
        Me.VolgendeSetKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.VolgendeSetKnop.TabIndex = 2
        Me.VolgendeSetKnop.UseVisualStyleBackColor = False
        Me.SetNr.Name = "SetNr"
        Me.SetNr.Text = "Set 1"
        Me.SetNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.SetNr.TabIndex = 3
        Me.SetNr.UseVisualStyleBackColor = False
        Me.SetStand.Name = "SetStand"
        Me.SetStand.Text = "Stand"
        Me.SetStand.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.SetStand.TabIndex = 4
        Me.SetStand.UseVisualStyleBackColor = False
        Me.SetNomouseOff.Interval = 500
        Me.Mousetimer.Interval = 3000
        Me.Setmouseposition.Interval = 100
        Me.Blocktimer.Interval = 100
        Me.NomouseTimer.Interval = 200
        Me.ActieTimer.Interval = 300
        Me.AfstootTimer.Interval = 1000
        Me.MouseHideTimer.Interval = 100
        Me.DubbelClickTimer.Interval = 500
        Me.BeurtenTimer.Interval = 500
        Me.NumLockOffTimer.Interval = 100
        Me.NumLockOnTimer.Interval = 100
        Me.WaitToStartTimer.Interval = 1000
        Me.TussenTimer.Interval = 1000
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1600, 900)
        Me.Controls.Add(Me.BeginKnop)
        Me.Controls.Add(Me.AfdrukKnop)
        Me.Controls.Add(Me.VolgendeSetKnop)
        Me.Controls.Add(Me.SetNr)
        Me.Controls.Add(Me.SetStand)
        Me.Controls.Add(Me.SPA)
        Me.Controls.Add(Me.BRTL)
        Me.Controls.Add(Me.PNTLB)
        Me.Controls.Add(Me.PNTLA)
        Me.Controls.Add(Me.TSPLB)
        Me.Controls.Add(Me.SPB)
        Me.Controls.Add(Me.TSPLA)
        Me.Controls.Add(Me.BPA)
        Me.Controls.Add(Me.HSA)
        Me.Controls.Add(Me.HSB)
        Me.Controls.Add(Me.HSLA)
        Me.Controls.Add(Me.HSLB)
        Me.Controls.Add(Me.BRT)
        Me.Controls.Add(Me.BPB)
        Me.Controls.Add(Me.NPA)
        Me.Controls.Add(Me.NPB)
        Me.Controls.Add(Me.GemLA)
        Me.Controls.Add(Me.GemLB)
        Me.Controls.Add(Me.GemA)
        Me.Controls.Add(Me.GemB)
        Me.Controls.Add(Me.TSPA)
        Me.Controls.Add(Me.TSPB)
        Me.Controls.Add(Me.Afsluiten)
        Me.Controls.Add(Me.NTMA)
        Me.Controls.Add(Me.NTMB)
        Me.Controls.Add(Me.PBS1)
        Me.Controls.Add(Me.PBS2)
        Me.Controls.Add(Me.PBS3)
        Me.Controls.Add(Me.PBS4)
        Me.Controls.Add(Me.PBS5)
        Me.Controls.Add(Me.PTS1)
        Me.Controls.Add(Me.PTS2)
        Me.Controls.Add(Me.PTS3)
        Me.Controls.Add(Me.PTS4)
        Me.Controls.Add(Me.PTS5)
        Me.Controls.Add(Me.Shield1)
        Me.Controls.Add(Me.Shield2)
        Me.Controls.Add(Me.Shield3)
        Me.Controls.Add(Me.Shield4)
        Me.Controls.Add(Me.ProgrA1)
        Me.Controls.Add(Me.ProgrA2)
        Me.Controls.Add(Me.ProgrB2)
        Me.Controls.Add(Me.ProgrB1)
        Me.Controls.Add(Me.ProgrAE)
        Me.Controls.Add(Me.ProgrBE)
        Me.Controls.Add(Me.TO1)
        Me.Controls.Add(Me.TO2)
        Me.Controls.Add(Me.TO3)
        Me.Controls.Add(Me.TOB)
        Me.Controls.Add(Me.TO40)
        Me.Controls.Add(Me.Tijd)
        Me.Controls.Add(Me.Boord)
        Me.Controls.Add(Me.Hoek)
        Me.Controls.Add(Me.Binnenboord)
        Me.Controls.Add(Me.SetP)
        Me.Controls.Add(Me.SetPuntenA)
        Me.Controls.Add(Me.SetpuntenB)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Scorebord"
        Me.Text = "Scorebord"
        Me.ResumeLayout(False)
    End Sub
End Class
