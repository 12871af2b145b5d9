Partial Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    'Vereist door de Windows Form-ontwerpfunctie
    'Let op: De volgende procedure is vereist voor de Windows Form-ontwerpfunctie
    'Kan aangepast worden in de Windows Form-ontwerpfunctie.  
    'Gebruik niet de code-editor om deze aan te passen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LijstInstellingen))
        Me.KLVrij = New System.Windows.Forms.Label()
        Me.KLNumVrij = New System.Windows.Forms.NumericUpDown()
        Me.KLMaxVrij = New System.Windows.Forms.Label()
        Me.KLMaxBand = New System.Windows.Forms.Label()
        Me.KLNumBand = New System.Windows.Forms.NumericUpDown()
        Me.KLBand = New System.Windows.Forms.Label()
        Me.KLMaxKader = New System.Windows.Forms.Label()
        Me.KLNumKader = New System.Windows.Forms.NumericUpDown()
        Me.KLKader = New System.Windows.Forms.Label()
        Me.KLMaxDrieband = New System.Windows.Forms.Label()
        Me.KLNumDrieband = New System.Windows.Forms.NumericUpDown()
        Me.KLDrieband = New System.Windows.Forms.Label()
        Me.Sluiten = New System.Windows.Forms.Label()
        Me.KnipperTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MTMaxDrieband = New System.Windows.Forms.Label()
        Me.MTNumDrieband = New System.Windows.Forms.NumericUpDown()
        Me.MTDrieband = New System.Windows.Forms.Label()
        Me.MTMaxKader = New System.Windows.Forms.Label()
        Me.MTNumKader = New System.Windows.Forms.NumericUpDown()
        Me.MTKader = New System.Windows.Forms.Label()
        Me.MTMaxBand = New System.Windows.Forms.Label()
        Me.MTNumBand = New System.Windows.Forms.NumericUpDown()
        Me.MTBand = New System.Windows.Forms.Label()
        Me.MTMaxVrij = New System.Windows.Forms.Label()
        Me.MTNumVrij = New System.Windows.Forms.NumericUpDown()
        Me.MTVrij = New System.Windows.Forms.Label()
        Me.AndereMax = New System.Windows.Forms.Label()
        Me.AndereNum = New System.Windows.Forms.NumericUpDown()
        Me.Andere = New System.Windows.Forms.Label()
        Me.EditListName = New System.Windows.Forms.Label()
        Me.KLVrijTSP = New System.Windows.Forms.Label()
        Me.Off1 = New System.Windows.Forms.Label()
        Me.KLBandTSP = New System.Windows.Forms.Label()
        Me.KLKaderTSP = New System.Windows.Forms.Label()
        Me.KlDriebandTSP = New System.Windows.Forms.Label()
        Me.MTVrijTSP = New System.Windows.Forms.Label()
        Me.MTBandTSP = New System.Windows.Forms.Label()
        Me.MTKaderTSP = New System.Windows.Forms.Label()
        Me.MTDriebandTSP = New System.Windows.Forms.Label()
        Me.AndereTSP = New System.Windows.Forms.Label()
        Me.Off2 = New System.Windows.Forms.Label()
        Me.Off3 = New System.Windows.Forms.Label()
        Me.Off4 = New System.Windows.Forms.Label()
        Me.Off5 = New System.Windows.Forms.Label()
        Me.Off6 = New System.Windows.Forms.Label()
        Me.Off7 = New System.Windows.Forms.Label()
        Me.Off8 = New System.Windows.Forms.Label()
        Me.Off9 = New System.Windows.Forms.Label()
        Me.TextlengteTest = New System.Windows.Forms.Label()
        Me.ShotL1 = New System.Windows.Forms.Label()
        Me.ShotOn1 = New System.Windows.Forms.PictureBox()
        Me.ShotOn2 = New System.Windows.Forms.PictureBox()
        Me.ShotL2 = New System.Windows.Forms.Label()
        Me.ShotOn3 = New System.Windows.Forms.PictureBox()
        Me.ShotL3 = New System.Windows.Forms.Label()
        Me.ShotOn4 = New System.Windows.Forms.PictureBox()
        Me.ShotL4 = New System.Windows.Forms.Label()
        Me.ShotOn5 = New System.Windows.Forms.PictureBox()
        Me.ShotL5 = New System.Windows.Forms.Label()
        Me.ShotOn6 = New System.Windows.Forms.PictureBox()
        Me.ShotL6 = New System.Windows.Forms.Label()
        Me.ShotOn7 = New System.Windows.Forms.PictureBox()
        Me.ShotL7 = New System.Windows.Forms.Label()
        Me.ShotOn8 = New System.Windows.Forms.PictureBox()
        Me.ShotL8 = New System.Windows.Forms.Label()
        Me.ShotOn9 = New System.Windows.Forms.PictureBox()
        Me.ShotL9 = New System.Windows.Forms.Label()
        Me.BelBij5 = New System.Windows.Forms.Label()
        Me.SetsAant = New System.Windows.Forms.Label()
        Me.OffS = New System.Windows.Forms.Label()
        Me.SetsMaxTSP = New System.Windows.Forms.Label()
        Me.SetsMax = New System.Windows.Forms.Label()
        Me.SetsNumBRT = New System.Windows.Forms.NumericUpDown()
        Me.Sets = New System.Windows.Forms.Label()
        Me.SetsNumAant = New System.Windows.Forms.NumericUpDown()
        Me.OngelijkeB = New System.Windows.Forms.Label()
        Me.Ongelijk = New System.Windows.Forms.PictureBox()
        Me.ShotOn10 = New System.Windows.Forms.PictureBox()
        Me.ShotL10 = New System.Windows.Forms.Label()
        Me.BalWisselL = New System.Windows.Forms.Label()
        Me.Balwissel = New System.Windows.Forms.PictureBox()
        Me.ValueTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.KLNumVrij, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KLNumBand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KLNumKader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KLNumDrieband, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTNumDrieband, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTNumKader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTNumBand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTNumVrij, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AndereNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetsNumBRT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetsNumAant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ongelijk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShotOn10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Balwissel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KLVrij
        '
        Me.KLVrij.BackColor = System.Drawing.Color.LightCyan
        Me.KLVrij.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLVrij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLVrij.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLVrij.Location = New System.Drawing.Point(18, 22)
        Me.KLVrij.Name = "KLVrij"
        Me.KLVrij.Size = New System.Drawing.Size(221, 49)
        Me.KLVrij.TabIndex = 0
        Me.KLVrij.Text = "KL Vrijspel"
        Me.KLVrij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLNumVrij
        '
        Me.KLNumVrij.BackColor = System.Drawing.Color.LightCyan
        Me.KLNumVrij.Enabled = False
        Me.KLNumVrij.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLNumVrij.Location = New System.Drawing.Point(939, 26)
        Me.KLNumVrij.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.KLNumVrij.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.KLNumVrij.Name = "KLNumVrij"
        Me.KLNumVrij.Size = New System.Drawing.Size(90, 40)
        Me.KLNumVrij.TabIndex = 1
        Me.KLNumVrij.TabStop = False
        Me.KLNumVrij.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KLMaxVrij
        '
        Me.KLMaxVrij.BackColor = System.Drawing.Color.LightCyan
        Me.KLMaxVrij.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLMaxVrij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLMaxVrij.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLMaxVrij.Location = New System.Drawing.Point(265, 23)
        Me.KLMaxVrij.Name = "KLMaxVrij"
        Me.KLMaxVrij.Size = New System.Drawing.Size(320, 48)
        Me.KLMaxVrij.TabIndex = 2
        Me.KLMaxVrij.Text = "Maximum beurten"
        Me.KLMaxVrij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLMaxBand
        '
        Me.KLMaxBand.BackColor = System.Drawing.Color.LightCyan
        Me.KLMaxBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLMaxBand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLMaxBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLMaxBand.Location = New System.Drawing.Point(265, 90)
        Me.KLMaxBand.Name = "KLMaxBand"
        Me.KLMaxBand.Size = New System.Drawing.Size(320, 48)
        Me.KLMaxBand.TabIndex = 5
        Me.KLMaxBand.Text = "Maximum beurten"
        Me.KLMaxBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLNumBand
        '
        Me.KLNumBand.BackColor = System.Drawing.Color.LightCyan
        Me.KLNumBand.Enabled = False
        Me.KLNumBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLNumBand.Location = New System.Drawing.Point(939, 93)
        Me.KLNumBand.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.KLNumBand.Name = "KLNumBand"
        Me.KLNumBand.Size = New System.Drawing.Size(90, 40)
        Me.KLNumBand.TabIndex = 4
        Me.KLNumBand.TabStop = False
        Me.KLNumBand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KLBand
        '
        Me.KLBand.BackColor = System.Drawing.Color.LightCyan
        Me.KLBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLBand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLBand.Location = New System.Drawing.Point(18, 89)
        Me.KLBand.Name = "KLBand"
        Me.KLBand.Size = New System.Drawing.Size(221, 49)
        Me.KLBand.TabIndex = 3
        Me.KLBand.Text = "KL Band"
        Me.KLBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLMaxKader
        '
        Me.KLMaxKader.BackColor = System.Drawing.Color.LightCyan
        Me.KLMaxKader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLMaxKader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLMaxKader.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLMaxKader.Location = New System.Drawing.Point(265, 157)
        Me.KLMaxKader.Name = "KLMaxKader"
        Me.KLMaxKader.Size = New System.Drawing.Size(320, 48)
        Me.KLMaxKader.TabIndex = 8
        Me.KLMaxKader.Text = "Maximum beurten"
        Me.KLMaxKader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLNumKader
        '
        Me.KLNumKader.BackColor = System.Drawing.Color.LightCyan
        Me.KLNumKader.Enabled = False
        Me.KLNumKader.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLNumKader.Location = New System.Drawing.Point(939, 160)
        Me.KLNumKader.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.KLNumKader.Name = "KLNumKader"
        Me.KLNumKader.Size = New System.Drawing.Size(90, 40)
        Me.KLNumKader.TabIndex = 7
        Me.KLNumKader.TabStop = False
        Me.KLNumKader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KLKader
        '
        Me.KLKader.BackColor = System.Drawing.Color.LightCyan
        Me.KLKader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLKader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLKader.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLKader.Location = New System.Drawing.Point(18, 156)
        Me.KLKader.Name = "KLKader"
        Me.KLKader.Size = New System.Drawing.Size(221, 49)
        Me.KLKader.TabIndex = 6
        Me.KLKader.Text = "KL Kader"
        Me.KLKader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLMaxDrieband
        '
        Me.KLMaxDrieband.BackColor = System.Drawing.Color.LightCyan
        Me.KLMaxDrieband.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLMaxDrieband.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLMaxDrieband.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLMaxDrieband.Location = New System.Drawing.Point(265, 225)
        Me.KLMaxDrieband.Name = "KLMaxDrieband"
        Me.KLMaxDrieband.Size = New System.Drawing.Size(320, 48)
        Me.KLMaxDrieband.TabIndex = 11
        Me.KLMaxDrieband.Text = "Maximum beurten"
        Me.KLMaxDrieband.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLNumDrieband
        '
        Me.KLNumDrieband.BackColor = System.Drawing.Color.LightCyan
        Me.KLNumDrieband.Enabled = False
        Me.KLNumDrieband.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLNumDrieband.Location = New System.Drawing.Point(939, 228)
        Me.KLNumDrieband.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.KLNumDrieband.Name = "KLNumDrieband"
        Me.KLNumDrieband.Size = New System.Drawing.Size(90, 40)
        Me.KLNumDrieband.TabIndex = 10
        Me.KLNumDrieband.TabStop = False
        Me.KLNumDrieband.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KLDrieband
        '
        Me.KLDrieband.BackColor = System.Drawing.Color.LightCyan
        Me.KLDrieband.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLDrieband.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLDrieband.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLDrieband.Location = New System.Drawing.Point(18, 224)
        Me.KLDrieband.Name = "KLDrieband"
        Me.KLDrieband.Size = New System.Drawing.Size(221, 49)
        Me.KLDrieband.TabIndex = 9
        Me.KLDrieband.Text = "KL Drieband"
        Me.KLDrieband.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Lime
        Me.Sluiten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sluiten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(18, 815)
        Me.Sluiten.Name = "Sluiten"
        Me.Sluiten.Size = New System.Drawing.Size(825, 49)
        Me.Sluiten.TabIndex = 12
        Me.Sluiten.Text = "Opslaan en sluiten"
        Me.Sluiten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KnipperTimer
        '
        Me.KnipperTimer.Interval = 700
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Lime
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 1029)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(783, 49)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Label10"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTMaxDrieband
        '
        Me.MTMaxDrieband.BackColor = System.Drawing.Color.LightCyan
        Me.MTMaxDrieband.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTMaxDrieband.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTMaxDrieband.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTMaxDrieband.Location = New System.Drawing.Point(267, 511)
        Me.MTMaxDrieband.Name = "MTMaxDrieband"
        Me.MTMaxDrieband.Size = New System.Drawing.Size(320, 48)
        Me.MTMaxDrieband.TabIndex = 37
        Me.MTMaxDrieband.Text = "Maximum beurten"
        Me.MTMaxDrieband.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTNumDrieband
        '
        Me.MTNumDrieband.BackColor = System.Drawing.Color.LightCyan
        Me.MTNumDrieband.Enabled = False
        Me.MTNumDrieband.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTNumDrieband.Location = New System.Drawing.Point(941, 514)
        Me.MTNumDrieband.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.MTNumDrieband.Name = "MTNumDrieband"
        Me.MTNumDrieband.Size = New System.Drawing.Size(90, 40)
        Me.MTNumDrieband.TabIndex = 36
        Me.MTNumDrieband.TabStop = False
        Me.MTNumDrieband.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MTDrieband
        '
        Me.MTDrieband.BackColor = System.Drawing.Color.LightCyan
        Me.MTDrieband.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTDrieband.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTDrieband.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTDrieband.Location = New System.Drawing.Point(20, 510)
        Me.MTDrieband.Name = "MTDrieband"
        Me.MTDrieband.Size = New System.Drawing.Size(219, 49)
        Me.MTDrieband.TabIndex = 35
        Me.MTDrieband.Text = "MT Drieband"
        Me.MTDrieband.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTMaxKader
        '
        Me.MTMaxKader.BackColor = System.Drawing.Color.LightCyan
        Me.MTMaxKader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTMaxKader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTMaxKader.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTMaxKader.Location = New System.Drawing.Point(267, 442)
        Me.MTMaxKader.Name = "MTMaxKader"
        Me.MTMaxKader.Size = New System.Drawing.Size(320, 48)
        Me.MTMaxKader.TabIndex = 34
        Me.MTMaxKader.Text = "Maximum beurten"
        Me.MTMaxKader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTNumKader
        '
        Me.MTNumKader.BackColor = System.Drawing.Color.LightCyan
        Me.MTNumKader.Enabled = False
        Me.MTNumKader.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTNumKader.Location = New System.Drawing.Point(941, 445)
        Me.MTNumKader.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.MTNumKader.Name = "MTNumKader"
        Me.MTNumKader.Size = New System.Drawing.Size(90, 40)
        Me.MTNumKader.TabIndex = 33
        Me.MTNumKader.TabStop = False
        Me.MTNumKader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MTKader
        '
        Me.MTKader.BackColor = System.Drawing.Color.LightCyan
        Me.MTKader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTKader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTKader.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTKader.Location = New System.Drawing.Point(20, 441)
        Me.MTKader.Name = "MTKader"
        Me.MTKader.Size = New System.Drawing.Size(219, 49)
        Me.MTKader.TabIndex = 32
        Me.MTKader.Text = "MT Kader"
        Me.MTKader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTMaxBand
        '
        Me.MTMaxBand.BackColor = System.Drawing.Color.LightCyan
        Me.MTMaxBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTMaxBand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTMaxBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTMaxBand.Location = New System.Drawing.Point(267, 374)
        Me.MTMaxBand.Name = "MTMaxBand"
        Me.MTMaxBand.Size = New System.Drawing.Size(320, 48)
        Me.MTMaxBand.TabIndex = 31
        Me.MTMaxBand.Text = "Maximum beurten"
        Me.MTMaxBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTNumBand
        '
        Me.MTNumBand.BackColor = System.Drawing.Color.LightCyan
        Me.MTNumBand.Enabled = False
        Me.MTNumBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTNumBand.Location = New System.Drawing.Point(941, 377)
        Me.MTNumBand.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.MTNumBand.Name = "MTNumBand"
        Me.MTNumBand.Size = New System.Drawing.Size(90, 40)
        Me.MTNumBand.TabIndex = 30
        Me.MTNumBand.TabStop = False
        Me.MTNumBand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MTBand
        '
        Me.MTBand.BackColor = System.Drawing.Color.LightCyan
        Me.MTBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTBand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTBand.Location = New System.Drawing.Point(20, 373)
        Me.MTBand.Name = "MTBand"
        Me.MTBand.Size = New System.Drawing.Size(219, 49)
        Me.MTBand.TabIndex = 29
        Me.MTBand.Text = "MT Band"
        Me.MTBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTMaxVrij
        '
        Me.MTMaxVrij.BackColor = System.Drawing.Color.LightCyan
        Me.MTMaxVrij.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTMaxVrij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTMaxVrij.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTMaxVrij.Location = New System.Drawing.Point(267, 306)
        Me.MTMaxVrij.Name = "MTMaxVrij"
        Me.MTMaxVrij.Size = New System.Drawing.Size(320, 48)
        Me.MTMaxVrij.TabIndex = 28
        Me.MTMaxVrij.Text = "Maximum beurten"
        Me.MTMaxVrij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTNumVrij
        '
        Me.MTNumVrij.BackColor = System.Drawing.Color.LightCyan
        Me.MTNumVrij.Enabled = False
        Me.MTNumVrij.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTNumVrij.Location = New System.Drawing.Point(941, 309)
        Me.MTNumVrij.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.MTNumVrij.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.MTNumVrij.Name = "MTNumVrij"
        Me.MTNumVrij.Size = New System.Drawing.Size(90, 40)
        Me.MTNumVrij.TabIndex = 27
        Me.MTNumVrij.TabStop = False
        Me.MTNumVrij.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MTVrij
        '
        Me.MTVrij.BackColor = System.Drawing.Color.LightCyan
        Me.MTVrij.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTVrij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTVrij.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTVrij.Location = New System.Drawing.Point(17, 305)
        Me.MTVrij.Name = "MTVrij"
        Me.MTVrij.Size = New System.Drawing.Size(222, 49)
        Me.MTVrij.TabIndex = 26
        Me.MTVrij.Text = "MT Vrijspel"
        Me.MTVrij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AndereMax
        '
        Me.AndereMax.BackColor = System.Drawing.Color.LightCyan
        Me.AndereMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AndereMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AndereMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndereMax.Location = New System.Drawing.Point(265, 731)
        Me.AndereMax.Name = "AndereMax"
        Me.AndereMax.Size = New System.Drawing.Size(320, 48)
        Me.AndereMax.TabIndex = 41
        Me.AndereMax.Text = "Maximum beurten"
        Me.AndereMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AndereNum
        '
        Me.AndereNum.BackColor = System.Drawing.Color.LightCyan
        Me.AndereNum.Enabled = False
        Me.AndereNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndereNum.Location = New System.Drawing.Point(939, 735)
        Me.AndereNum.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.AndereNum.Name = "AndereNum"
        Me.AndereNum.Size = New System.Drawing.Size(90, 40)
        Me.AndereNum.TabIndex = 40
        Me.AndereNum.TabStop = False
        Me.AndereNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Andere
        '
        Me.Andere.BackColor = System.Drawing.Color.LightCyan
        Me.Andere.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Andere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Andere.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Andere.Location = New System.Drawing.Point(18, 730)
        Me.Andere.Name = "Andere"
        Me.Andere.Size = New System.Drawing.Size(219, 49)
        Me.Andere.TabIndex = 39
        Me.Andere.Text = "Andere"
        Me.Andere.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EditListName
        '
        Me.EditListName.BackColor = System.Drawing.Color.LightCyan
        Me.EditListName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EditListName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditListName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditListName.Location = New System.Drawing.Point(20, 779)
        Me.EditListName.Name = "EditListName"
        Me.EditListName.Size = New System.Drawing.Size(217, 34)
        Me.EditListName.TabIndex = 42
        Me.EditListName.Text = "Naam aanpassen"
        Me.EditListName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLVrijTSP
        '
        Me.KLVrijTSP.BackColor = System.Drawing.Color.LightCyan
        Me.KLVrijTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLVrijTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLVrijTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLVrijTSP.Location = New System.Drawing.Point(609, 26)
        Me.KLVrijTSP.Name = "KLVrijTSP"
        Me.KLVrijTSP.Size = New System.Drawing.Size(308, 49)
        Me.KLVrijTSP.TabIndex = 43
        Me.KLVrijTSP.Text = "Te spelen beurten"
        Me.KLVrijTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off1
        '
        Me.Off1.BackColor = System.Drawing.Color.GhostWhite
        Me.Off1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off1.Location = New System.Drawing.Point(1083, 26)
        Me.Off1.Name = "Off1"
        Me.Off1.Size = New System.Drawing.Size(254, 49)
        Me.Off1.TabIndex = 44
        Me.Off1.Text = "0 is onbeperkt"
        Me.Off1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLBandTSP
        '
        Me.KLBandTSP.BackColor = System.Drawing.Color.LightCyan
        Me.KLBandTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLBandTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLBandTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLBandTSP.Location = New System.Drawing.Point(609, 91)
        Me.KLBandTSP.Name = "KLBandTSP"
        Me.KLBandTSP.Size = New System.Drawing.Size(308, 49)
        Me.KLBandTSP.TabIndex = 45
        Me.KLBandTSP.Text = "Te spelen beurten"
        Me.KLBandTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KLKaderTSP
        '
        Me.KLKaderTSP.BackColor = System.Drawing.Color.LightCyan
        Me.KLKaderTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KLKaderTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KLKaderTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KLKaderTSP.Location = New System.Drawing.Point(609, 157)
        Me.KLKaderTSP.Name = "KLKaderTSP"
        Me.KLKaderTSP.Size = New System.Drawing.Size(308, 49)
        Me.KLKaderTSP.TabIndex = 46
        Me.KLKaderTSP.Text = "Te spelen beurten"
        Me.KLKaderTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KlDriebandTSP
        '
        Me.KlDriebandTSP.BackColor = System.Drawing.Color.LightCyan
        Me.KlDriebandTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KlDriebandTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KlDriebandTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KlDriebandTSP.Location = New System.Drawing.Point(609, 225)
        Me.KlDriebandTSP.Name = "KlDriebandTSP"
        Me.KlDriebandTSP.Size = New System.Drawing.Size(308, 49)
        Me.KlDriebandTSP.TabIndex = 47
        Me.KlDriebandTSP.Text = "Te spelen beurten"
        Me.KlDriebandTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTVrijTSP
        '
        Me.MTVrijTSP.BackColor = System.Drawing.Color.LightCyan
        Me.MTVrijTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTVrijTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTVrijTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTVrijTSP.Location = New System.Drawing.Point(609, 306)
        Me.MTVrijTSP.Name = "MTVrijTSP"
        Me.MTVrijTSP.Size = New System.Drawing.Size(308, 49)
        Me.MTVrijTSP.TabIndex = 48
        Me.MTVrijTSP.Text = "Te spelen beurten"
        Me.MTVrijTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTBandTSP
        '
        Me.MTBandTSP.BackColor = System.Drawing.Color.LightCyan
        Me.MTBandTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTBandTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTBandTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTBandTSP.Location = New System.Drawing.Point(609, 375)
        Me.MTBandTSP.Name = "MTBandTSP"
        Me.MTBandTSP.Size = New System.Drawing.Size(308, 49)
        Me.MTBandTSP.TabIndex = 49
        Me.MTBandTSP.Text = "Te spelen beurten"
        Me.MTBandTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTKaderTSP
        '
        Me.MTKaderTSP.BackColor = System.Drawing.Color.LightCyan
        Me.MTKaderTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTKaderTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTKaderTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTKaderTSP.Location = New System.Drawing.Point(609, 442)
        Me.MTKaderTSP.Name = "MTKaderTSP"
        Me.MTKaderTSP.Size = New System.Drawing.Size(308, 49)
        Me.MTKaderTSP.TabIndex = 50
        Me.MTKaderTSP.Text = "Te spelen beurten"
        Me.MTKaderTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MTDriebandTSP
        '
        Me.MTDriebandTSP.BackColor = System.Drawing.Color.LightCyan
        Me.MTDriebandTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTDriebandTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MTDriebandTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MTDriebandTSP.Location = New System.Drawing.Point(609, 512)
        Me.MTDriebandTSP.Name = "MTDriebandTSP"
        Me.MTDriebandTSP.Size = New System.Drawing.Size(308, 49)
        Me.MTDriebandTSP.TabIndex = 51
        Me.MTDriebandTSP.Text = "Te spelen beurten"
        Me.MTDriebandTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AndereTSP
        '
        Me.AndereTSP.BackColor = System.Drawing.Color.LightCyan
        Me.AndereTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AndereTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AndereTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndereTSP.Location = New System.Drawing.Point(609, 731)
        Me.AndereTSP.Name = "AndereTSP"
        Me.AndereTSP.Size = New System.Drawing.Size(308, 49)
        Me.AndereTSP.TabIndex = 52
        Me.AndereTSP.Text = "Te spelen beurten"
        Me.AndereTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off2
        '
        Me.Off2.BackColor = System.Drawing.Color.GhostWhite
        Me.Off2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off2.Location = New System.Drawing.Point(1085, 93)
        Me.Off2.Name = "Off2"
        Me.Off2.Size = New System.Drawing.Size(252, 49)
        Me.Off2.TabIndex = 53
        Me.Off2.Text = "0 is onbeperkt"
        Me.Off2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off3
        '
        Me.Off3.BackColor = System.Drawing.Color.GhostWhite
        Me.Off3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off3.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off3.Location = New System.Drawing.Point(1088, 160)
        Me.Off3.Name = "Off3"
        Me.Off3.Size = New System.Drawing.Size(249, 49)
        Me.Off3.TabIndex = 54
        Me.Off3.Text = "0 is onbeperkt"
        Me.Off3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off4
        '
        Me.Off4.BackColor = System.Drawing.Color.GhostWhite
        Me.Off4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off4.Location = New System.Drawing.Point(1088, 228)
        Me.Off4.Name = "Off4"
        Me.Off4.Size = New System.Drawing.Size(249, 49)
        Me.Off4.TabIndex = 55
        Me.Off4.Text = "0 is onbeperkt"
        Me.Off4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off5
        '
        Me.Off5.BackColor = System.Drawing.Color.GhostWhite
        Me.Off5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off5.Location = New System.Drawing.Point(1088, 304)
        Me.Off5.Name = "Off5"
        Me.Off5.Size = New System.Drawing.Size(249, 49)
        Me.Off5.TabIndex = 56
        Me.Off5.Text = "0 is onbeperkt"
        Me.Off5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off6
        '
        Me.Off6.BackColor = System.Drawing.Color.GhostWhite
        Me.Off6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off6.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off6.Location = New System.Drawing.Point(1088, 377)
        Me.Off6.Name = "Off6"
        Me.Off6.Size = New System.Drawing.Size(249, 49)
        Me.Off6.TabIndex = 57
        Me.Off6.Text = "0 is onbeperkt"
        Me.Off6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off7
        '
        Me.Off7.BackColor = System.Drawing.Color.GhostWhite
        Me.Off7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off7.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off7.Location = New System.Drawing.Point(1088, 442)
        Me.Off7.Name = "Off7"
        Me.Off7.Size = New System.Drawing.Size(249, 49)
        Me.Off7.TabIndex = 58
        Me.Off7.Text = "0 is onbeperkt"
        Me.Off7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off8
        '
        Me.Off8.BackColor = System.Drawing.Color.GhostWhite
        Me.Off8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off8.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off8.Location = New System.Drawing.Point(1088, 511)
        Me.Off8.Name = "Off8"
        Me.Off8.Size = New System.Drawing.Size(249, 49)
        Me.Off8.TabIndex = 59
        Me.Off8.Text = "0 is onbeperkt"
        Me.Off8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Off9
        '
        Me.Off9.BackColor = System.Drawing.Color.GhostWhite
        Me.Off9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Off9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Off9.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off9.Location = New System.Drawing.Point(1088, 732)
        Me.Off9.Name = "Off9"
        Me.Off9.Size = New System.Drawing.Size(249, 49)
        Me.Off9.TabIndex = 60
        Me.Off9.Text = "0 is onbeperkt"
        Me.Off9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextlengteTest
        '
        Me.TextlengteTest.AutoSize = True
        Me.TextlengteTest.BackColor = System.Drawing.Color.LightCyan
        Me.TextlengteTest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextlengteTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextlengteTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextlengteTest.Location = New System.Drawing.Point(910, 809)
        Me.TextlengteTest.Name = "TextlengteTest"
        Me.TextlengteTest.Size = New System.Drawing.Size(224, 35)
        Me.TextlengteTest.TabIndex = 0
        Me.TextlengteTest.Text = "TextlengteTest"
        Me.TextlengteTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotL1
        '
        Me.ShotL1.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL1.Location = New System.Drawing.Point(1352, 26)
        Me.ShotL1.Name = "ShotL1"
        Me.ShotL1.Size = New System.Drawing.Size(184, 45)
        Me.ShotL1.TabIndex = 61
        Me.ShotL1.Text = "Timeout"
        Me.ShotL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn1
        '
        Me.ShotOn1.Image = CType(resources.GetObject("ShotOn1.Image"), System.Drawing.Image)
        Me.ShotOn1.Location = New System.Drawing.Point(1542, 26)
        Me.ShotOn1.Name = "ShotOn1"
        Me.ShotOn1.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn1.TabIndex = 62
        Me.ShotOn1.TabStop = False
        '
        'ShotOn2
        '
        Me.ShotOn2.Image = CType(resources.GetObject("ShotOn2.Image"), System.Drawing.Image)
        Me.ShotOn2.Location = New System.Drawing.Point(1542, 89)
        Me.ShotOn2.Name = "ShotOn2"
        Me.ShotOn2.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn2.TabIndex = 64
        Me.ShotOn2.TabStop = False
        '
        'ShotL2
        '
        Me.ShotL2.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL2.Location = New System.Drawing.Point(1352, 89)
        Me.ShotL2.Name = "ShotL2"
        Me.ShotL2.Size = New System.Drawing.Size(184, 49)
        Me.ShotL2.TabIndex = 63
        Me.ShotL2.Text = "Timeout"
        Me.ShotL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn3
        '
        Me.ShotOn3.Image = CType(resources.GetObject("ShotOn3.Image"), System.Drawing.Image)
        Me.ShotOn3.Location = New System.Drawing.Point(1542, 160)
        Me.ShotOn3.Name = "ShotOn3"
        Me.ShotOn3.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn3.TabIndex = 66
        Me.ShotOn3.TabStop = False
        '
        'ShotL3
        '
        Me.ShotL3.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL3.Location = New System.Drawing.Point(1352, 160)
        Me.ShotL3.Name = "ShotL3"
        Me.ShotL3.Size = New System.Drawing.Size(184, 49)
        Me.ShotL3.TabIndex = 65
        Me.ShotL3.Text = "Timeout"
        Me.ShotL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn4
        '
        Me.ShotOn4.Image = CType(resources.GetObject("ShotOn4.Image"), System.Drawing.Image)
        Me.ShotOn4.Location = New System.Drawing.Point(1542, 227)
        Me.ShotOn4.Name = "ShotOn4"
        Me.ShotOn4.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn4.TabIndex = 68
        Me.ShotOn4.TabStop = False
        '
        'ShotL4
        '
        Me.ShotL4.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL4.Location = New System.Drawing.Point(1352, 227)
        Me.ShotL4.Name = "ShotL4"
        Me.ShotL4.Size = New System.Drawing.Size(184, 49)
        Me.ShotL4.TabIndex = 67
        Me.ShotL4.Text = "Timeout"
        Me.ShotL4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn5
        '
        Me.ShotOn5.Image = CType(resources.GetObject("ShotOn5.Image"), System.Drawing.Image)
        Me.ShotOn5.Location = New System.Drawing.Point(1542, 304)
        Me.ShotOn5.Name = "ShotOn5"
        Me.ShotOn5.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn5.TabIndex = 70
        Me.ShotOn5.TabStop = False
        '
        'ShotL5
        '
        Me.ShotL5.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL5.Location = New System.Drawing.Point(1352, 304)
        Me.ShotL5.Name = "ShotL5"
        Me.ShotL5.Size = New System.Drawing.Size(184, 49)
        Me.ShotL5.TabIndex = 69
        Me.ShotL5.Text = "Timeout"
        Me.ShotL5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn6
        '
        Me.ShotOn6.Image = CType(resources.GetObject("ShotOn6.Image"), System.Drawing.Image)
        Me.ShotOn6.Location = New System.Drawing.Point(1542, 375)
        Me.ShotOn6.Name = "ShotOn6"
        Me.ShotOn6.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn6.TabIndex = 72
        Me.ShotOn6.TabStop = False
        '
        'ShotL6
        '
        Me.ShotL6.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL6.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL6.Location = New System.Drawing.Point(1352, 375)
        Me.ShotL6.Name = "ShotL6"
        Me.ShotL6.Size = New System.Drawing.Size(184, 49)
        Me.ShotL6.TabIndex = 71
        Me.ShotL6.Text = "Timeout"
        Me.ShotL6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn7
        '
        Me.ShotOn7.Image = CType(resources.GetObject("ShotOn7.Image"), System.Drawing.Image)
        Me.ShotOn7.Location = New System.Drawing.Point(1542, 440)
        Me.ShotOn7.Name = "ShotOn7"
        Me.ShotOn7.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn7.TabIndex = 74
        Me.ShotOn7.TabStop = False
        '
        'ShotL7
        '
        Me.ShotL7.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL7.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL7.Location = New System.Drawing.Point(1352, 440)
        Me.ShotL7.Name = "ShotL7"
        Me.ShotL7.Size = New System.Drawing.Size(184, 49)
        Me.ShotL7.TabIndex = 73
        Me.ShotL7.Text = "Timeout"
        Me.ShotL7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn8
        '
        Me.ShotOn8.Image = CType(resources.GetObject("ShotOn8.Image"), System.Drawing.Image)
        Me.ShotOn8.Location = New System.Drawing.Point(1542, 512)
        Me.ShotOn8.Name = "ShotOn8"
        Me.ShotOn8.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn8.TabIndex = 76
        Me.ShotOn8.TabStop = False
        '
        'ShotL8
        '
        Me.ShotL8.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL8.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL8.Location = New System.Drawing.Point(1352, 512)
        Me.ShotL8.Name = "ShotL8"
        Me.ShotL8.Size = New System.Drawing.Size(184, 49)
        Me.ShotL8.TabIndex = 75
        Me.ShotL8.Text = "Timeout"
        Me.ShotL8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShotOn9
        '
        Me.ShotOn9.Image = CType(resources.GetObject("ShotOn9.Image"), System.Drawing.Image)
        Me.ShotOn9.Location = New System.Drawing.Point(1543, 731)
        Me.ShotOn9.Name = "ShotOn9"
        Me.ShotOn9.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn9.TabIndex = 78
        Me.ShotOn9.TabStop = False
        '
        'ShotL9
        '
        Me.ShotL9.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL9.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL9.Location = New System.Drawing.Point(1353, 731)
        Me.ShotL9.Name = "ShotL9"
        Me.ShotL9.Size = New System.Drawing.Size(184, 49)
        Me.ShotL9.TabIndex = 77
        Me.ShotL9.Text = "Timeout"
        Me.ShotL9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BelBij5
        '
        Me.BelBij5.BackColor = System.Drawing.Color.LightCyan
        Me.BelBij5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BelBij5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BelBij5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BelBij5.Location = New System.Drawing.Point(265, 769)
        Me.BelBij5.Name = "BelBij5"
        Me.BelBij5.Size = New System.Drawing.Size(320, 48)
        Me.BelBij5.TabIndex = 79
        Me.BelBij5.Text = "Bel bij nog 5"
        Me.BelBij5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetsAant
        '
        Me.SetsAant.BackColor = System.Drawing.Color.LightCyan
        Me.SetsAant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SetsAant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SetsAant.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetsAant.Location = New System.Drawing.Point(939, 652)
        Me.SetsAant.Name = "SetsAant"
        Me.SetsAant.Size = New System.Drawing.Size(205, 49)
        Me.SetsAant.TabIndex = 85
        Me.SetsAant.Text = "Aantal sets"
        Me.SetsAant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OffS
        '
        Me.OffS.BackColor = System.Drawing.Color.GhostWhite
        Me.OffS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OffS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OffS.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffS.Location = New System.Drawing.Point(1088, 581)
        Me.OffS.Name = "OffS"
        Me.OffS.Size = New System.Drawing.Size(238, 49)
        Me.OffS.TabIndex = 84
        Me.OffS.Text = "0 is onbeperkt"
        Me.OffS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetsMaxTSP
        '
        Me.SetsMaxTSP.BackColor = System.Drawing.Color.LightCyan
        Me.SetsMaxTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SetsMaxTSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SetsMaxTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetsMaxTSP.Location = New System.Drawing.Point(610, 580)
        Me.SetsMaxTSP.Name = "SetsMaxTSP"
        Me.SetsMaxTSP.Size = New System.Drawing.Size(308, 49)
        Me.SetsMaxTSP.TabIndex = 83
        Me.SetsMaxTSP.Text = "Te spelen beurten"
        Me.SetsMaxTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetsMax
        '
        Me.SetsMax.BackColor = System.Drawing.Color.LightCyan
        Me.SetsMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SetsMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SetsMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetsMax.Location = New System.Drawing.Point(268, 579)
        Me.SetsMax.Name = "SetsMax"
        Me.SetsMax.Size = New System.Drawing.Size(320, 48)
        Me.SetsMax.TabIndex = 82
        Me.SetsMax.Text = "Maximum beurten"
        Me.SetsMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetsNumBRT
        '
        Me.SetsNumBRT.BackColor = System.Drawing.Color.LightCyan
        Me.SetsNumBRT.Enabled = False
        Me.SetsNumBRT.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetsNumBRT.Location = New System.Drawing.Point(942, 582)
        Me.SetsNumBRT.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.SetsNumBRT.Name = "SetsNumBRT"
        Me.SetsNumBRT.Size = New System.Drawing.Size(90, 40)
        Me.SetsNumBRT.TabIndex = 81
        Me.SetsNumBRT.TabStop = False
        Me.SetsNumBRT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Sets
        '
        Me.Sets.BackColor = System.Drawing.Color.LightCyan
        Me.Sets.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sets.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Sets.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sets.Location = New System.Drawing.Point(21, 578)
        Me.Sets.Name = "Sets"
        Me.Sets.Size = New System.Drawing.Size(219, 49)
        Me.Sets.TabIndex = 80
        Me.Sets.Text = "Sets"
        Me.Sets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetsNumAant
        '
        Me.SetsNumAant.BackColor = System.Drawing.Color.LightCyan
        Me.SetsNumAant.Enabled = False
        Me.SetsNumAant.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetsNumAant.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.SetsNumAant.Location = New System.Drawing.Point(1192, 652)
        Me.SetsNumAant.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.SetsNumAant.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SetsNumAant.Name = "SetsNumAant"
        Me.SetsNumAant.Size = New System.Drawing.Size(87, 44)
        Me.SetsNumAant.TabIndex = 86
        Me.SetsNumAant.TabStop = False
        Me.SetsNumAant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SetsNumAant.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'OngelijkeB
        '
        Me.OngelijkeB.BackColor = System.Drawing.Color.LightCyan
        Me.OngelijkeB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OngelijkeB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OngelijkeB.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OngelijkeB.Location = New System.Drawing.Point(1299, 647)
        Me.OngelijkeB.Name = "OngelijkeB"
        Me.OngelijkeB.Size = New System.Drawing.Size(238, 49)
        Me.OngelijkeB.TabIndex = 87
        Me.OngelijkeB.Text = "Zonder nabeurt"
        Me.OngelijkeB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ongelijk
        '
        Me.Ongelijk.Image = CType(resources.GetObject("Ongelijk.Image"), System.Drawing.Image)
        Me.Ongelijk.Location = New System.Drawing.Point(1542, 647)
        Me.Ongelijk.Name = "Ongelijk"
        Me.Ongelijk.Size = New System.Drawing.Size(53, 49)
        Me.Ongelijk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Ongelijk.TabIndex = 88
        Me.Ongelijk.TabStop = False
        '
        'ShotOn10
        '
        Me.ShotOn10.Image = CType(resources.GetObject("ShotOn10.Image"), System.Drawing.Image)
        Me.ShotOn10.Location = New System.Drawing.Point(1542, 578)
        Me.ShotOn10.Name = "ShotOn10"
        Me.ShotOn10.Size = New System.Drawing.Size(53, 49)
        Me.ShotOn10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ShotOn10.TabIndex = 90
        Me.ShotOn10.TabStop = False
        '
        'ShotL10
        '
        Me.ShotL10.BackColor = System.Drawing.Color.LightCyan
        Me.ShotL10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShotL10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShotL10.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShotL10.Location = New System.Drawing.Point(1352, 578)
        Me.ShotL10.Name = "ShotL10"
        Me.ShotL10.Size = New System.Drawing.Size(184, 49)
        Me.ShotL10.TabIndex = 89
        Me.ShotL10.Text = "Timeout"
        Me.ShotL10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalWisselL
        '
        Me.BalWisselL.BackColor = System.Drawing.Color.LightCyan
        Me.BalWisselL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BalWisselL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BalWisselL.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalWisselL.Location = New System.Drawing.Point(265, 648)
        Me.BalWisselL.Name = "BalWisselL"
        Me.BalWisselL.Size = New System.Drawing.Size(590, 49)
        Me.BalWisselL.TabIndex = 91
        Me.BalWisselL.Text = "Balkleuren wisselen na iedere set"
        Me.BalWisselL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Balwissel
        '
        Me.Balwissel.Image = My.Resources.Resources.Uit
        Me.Balwissel.Location = New System.Drawing.Point(865, 652)
        Me.Balwissel.Name = "Balwissel"
        Me.Balwissel.Size = New System.Drawing.Size(53, 49)
        Me.Balwissel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Balwissel.TabIndex = 92
        Me.Balwissel.TabStop = False
        '
        'ValueTimer
        '
        Me.ValueTimer.Interval = 10
        '
        'LijstInstellingen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(1386, 906)
        Me.ControlBox = False
        Me.Controls.Add(Me.Balwissel)
        Me.Controls.Add(Me.BalWisselL)
        Me.Controls.Add(Me.ShotOn10)
        Me.Controls.Add(Me.ShotL10)
        Me.Controls.Add(Me.Ongelijk)
        Me.Controls.Add(Me.OngelijkeB)
        Me.Controls.Add(Me.SetsNumAant)
        Me.Controls.Add(Me.SetsAant)
        Me.Controls.Add(Me.OffS)
        Me.Controls.Add(Me.SetsMaxTSP)
        Me.Controls.Add(Me.SetsMax)
        Me.Controls.Add(Me.SetsNumBRT)
        Me.Controls.Add(Me.Sets)
        Me.Controls.Add(Me.BelBij5)
        Me.Controls.Add(Me.ShotOn9)
        Me.Controls.Add(Me.ShotL9)
        Me.Controls.Add(Me.ShotOn8)
        Me.Controls.Add(Me.ShotL8)
        Me.Controls.Add(Me.ShotOn7)
        Me.Controls.Add(Me.ShotL7)
        Me.Controls.Add(Me.ShotOn6)
        Me.Controls.Add(Me.ShotL6)
        Me.Controls.Add(Me.ShotOn5)
        Me.Controls.Add(Me.ShotL5)
        Me.Controls.Add(Me.ShotOn4)
        Me.Controls.Add(Me.ShotL4)
        Me.Controls.Add(Me.ShotOn3)
        Me.Controls.Add(Me.ShotL3)
        Me.Controls.Add(Me.ShotOn2)
        Me.Controls.Add(Me.ShotL2)
        Me.Controls.Add(Me.ShotOn1)
        Me.Controls.Add(Me.ShotL1)
        Me.Controls.Add(Me.TextlengteTest)
        Me.Controls.Add(Me.Off9)
        Me.Controls.Add(Me.Off8)
        Me.Controls.Add(Me.Off7)
        Me.Controls.Add(Me.Off6)
        Me.Controls.Add(Me.Off5)
        Me.Controls.Add(Me.Off4)
        Me.Controls.Add(Me.Off3)
        Me.Controls.Add(Me.Off2)
        Me.Controls.Add(Me.AndereTSP)
        Me.Controls.Add(Me.MTDriebandTSP)
        Me.Controls.Add(Me.MTKaderTSP)
        Me.Controls.Add(Me.MTBandTSP)
        Me.Controls.Add(Me.MTVrijTSP)
        Me.Controls.Add(Me.KlDriebandTSP)
        Me.Controls.Add(Me.KLKaderTSP)
        Me.Controls.Add(Me.KLBandTSP)
        Me.Controls.Add(Me.Off1)
        Me.Controls.Add(Me.KLVrijTSP)
        Me.Controls.Add(Me.EditListName)
        Me.Controls.Add(Me.AndereMax)
        Me.Controls.Add(Me.AndereNum)
        Me.Controls.Add(Me.Andere)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.MTMaxDrieband)
        Me.Controls.Add(Me.MTNumDrieband)
        Me.Controls.Add(Me.MTDrieband)
        Me.Controls.Add(Me.MTMaxKader)
        Me.Controls.Add(Me.MTNumKader)
        Me.Controls.Add(Me.MTKader)
        Me.Controls.Add(Me.MTMaxBand)
        Me.Controls.Add(Me.MTNumBand)
        Me.Controls.Add(Me.MTBand)
        Me.Controls.Add(Me.MTMaxVrij)
        Me.Controls.Add(Me.MTNumVrij)
        Me.Controls.Add(Me.MTVrij)
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.KLMaxDrieband)
        Me.Controls.Add(Me.KLNumDrieband)
        Me.Controls.Add(Me.KLDrieband)
        Me.Controls.Add(Me.KLMaxKader)
        Me.Controls.Add(Me.KLNumKader)
        Me.Controls.Add(Me.KLKader)
        Me.Controls.Add(Me.KLMaxBand)
        Me.Controls.Add(Me.KLNumBand)
        Me.Controls.Add(Me.KLBand)
        Me.Controls.Add(Me.KLMaxVrij)
        Me.Controls.Add(Me.KLNumVrij)
        Me.Controls.Add(Me.KLVrij)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LijstInstellingen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord"
        CType(Me.KLNumVrij, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KLNumBand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KLNumKader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KLNumDrieband, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTNumDrieband, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTNumKader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTNumBand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTNumVrij, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AndereNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetsNumBRT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetsNumAant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ongelijk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShotOn10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Balwissel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
