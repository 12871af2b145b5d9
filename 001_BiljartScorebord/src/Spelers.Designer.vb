Partial Class Spelers
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Spelers))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TSP1 = New System.Windows.Forms.TextBox()
        Me.TSP2 = New System.Windows.Forms.TextBox()
        Me.TSP3 = New System.Windows.Forms.TextBox()
        Me.TSP4 = New System.Windows.Forms.TextBox()
        Me.TSP5 = New System.Windows.Forms.TextBox()
        Me.TSP6 = New System.Windows.Forms.TextBox()
        Me.TSP7 = New System.Windows.Forms.TextBox()
        Me.TSP8 = New System.Windows.Forms.TextBox()
        Me.TSP9 = New System.Windows.Forms.TextBox()
        Me.TSP10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TSP11 = New System.Windows.Forms.TextBox()
        Me.TSP12 = New System.Windows.Forms.TextBox()
        Me.TSP13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TSP14 = New System.Windows.Forms.TextBox()
        Me.TSP15 = New System.Windows.Forms.TextBox()
        Me.TSP16 = New System.Windows.Forms.TextBox()
        Me.TSP17 = New System.Windows.Forms.TextBox()
        Me.TSP18 = New System.Windows.Forms.TextBox()
        Me.TSP19 = New System.Windows.Forms.TextBox()
        Me.TSP20 = New System.Windows.Forms.TextBox()
        Me.TSP21 = New System.Windows.Forms.TextBox()
        Me.TSP22 = New System.Windows.Forms.TextBox()
        Me.TSP23 = New System.Windows.Forms.TextBox()
        Me.TSP24 = New System.Windows.Forms.TextBox()
        Me.StartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenScore = New System.Windows.Forms.Label()
        Me.TextModeKnop = New System.Windows.Forms.Label()
        Me.Knipper = New System.Windows.Forms.Timer(Me.components)
        Me.Help_Button = New System.Windows.Forms.Label()
        Me.UitslagenKnop = New System.Windows.Forms.Label()
        Me.OpacityTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CurrentList = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelN12 = New System.Windows.Forms.Label()
        Me.LabelN11 = New System.Windows.Forms.Label()
        Me.LabelN10 = New System.Windows.Forms.Label()
        Me.LabelN9 = New System.Windows.Forms.Label()
        Me.LabelN8 = New System.Windows.Forms.Label()
        Me.LabelN7 = New System.Windows.Forms.Label()
        Me.LabelN6 = New System.Windows.Forms.Label()
        Me.LabelN5 = New System.Windows.Forms.Label()
        Me.LabelN4 = New System.Windows.Forms.Label()
        Me.LabelN3 = New System.Windows.Forms.Label()
        Me.LabelN2 = New System.Windows.Forms.Label()
        Me.LabelN1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabelN24 = New System.Windows.Forms.Label()
        Me.LabelN23 = New System.Windows.Forms.Label()
        Me.LabelN22 = New System.Windows.Forms.Label()
        Me.LabelN21 = New System.Windows.Forms.Label()
        Me.LabelN20 = New System.Windows.Forms.Label()
        Me.LabelN19 = New System.Windows.Forms.Label()
        Me.LabelN18 = New System.Windows.Forms.Label()
        Me.LabelN17 = New System.Windows.Forms.Label()
        Me.LabelN16 = New System.Windows.Forms.Label()
        Me.LabelN15 = New System.Windows.Forms.Label()
        Me.LabelN14 = New System.Windows.Forms.Label()
        Me.LabelN13 = New System.Windows.Forms.Label()
        Me.CaretOffTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SettingsKnop = New System.Windows.Forms.PictureBox()
        Me.BoardActionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Afsluiten = New System.Windows.Forms.Label()
        Me.AfsluitClicker = New System.Windows.Forms.Label()
        Me.HerstartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.EnterTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WaitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TussentijdTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LabelN30 = New System.Windows.Forms.Label()
        Me.LabelN29 = New System.Windows.Forms.Label()
        Me.LabelN28 = New System.Windows.Forms.Label()
        Me.LabelN27 = New System.Windows.Forms.Label()
        Me.LabelN26 = New System.Windows.Forms.Label()
        Me.LabelN25 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TSP30 = New System.Windows.Forms.TextBox()
        Me.TSP29 = New System.Windows.Forms.TextBox()
        Me.TSP28 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TSP27 = New System.Windows.Forms.TextBox()
        Me.TSP26 = New System.Windows.Forms.TextBox()
        Me.TSP25 = New System.Windows.Forms.TextBox()
        Me.ScorebordOnTopTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DubbelClickTime = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SettingsKnop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 54)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(402, 20)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(0, 80)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(402, 20)
        Me.TextBox2.TabIndex = 3
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(0, 106)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(402, 20)
        Me.TextBox3.TabIndex = 5
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Location = New System.Drawing.Point(0, 132)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(402, 20)
        Me.TextBox4.TabIndex = 7
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Location = New System.Drawing.Point(0, 158)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(402, 20)
        Me.TextBox5.TabIndex = 9
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Location = New System.Drawing.Point(0, 184)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(402, 20)
        Me.TextBox6.TabIndex = 11
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox7.Location = New System.Drawing.Point(0, 210)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(402, 20)
        Me.TextBox7.TabIndex = 13
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Location = New System.Drawing.Point(0, 236)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(402, 20)
        Me.TextBox8.TabIndex = 15
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox9.Location = New System.Drawing.Point(0, 262)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(402, 20)
        Me.TextBox9.TabIndex = 17
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox10.Location = New System.Drawing.Point(0, 288)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(402, 20)
        Me.TextBox10.TabIndex = 19
        '
        'TSP1
        '
        Me.TSP1.BackColor = System.Drawing.Color.White
        Me.TSP1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP1.Location = New System.Drawing.Point(427, 54)
        Me.TSP1.Name = "TSP1"
        Me.TSP1.Size = New System.Drawing.Size(52, 13)
        Me.TSP1.TabIndex = 2
        Me.TSP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP2
        '
        Me.TSP2.BackColor = System.Drawing.Color.White
        Me.TSP2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP2.Location = New System.Drawing.Point(427, 80)
        Me.TSP2.Name = "TSP2"
        Me.TSP2.Size = New System.Drawing.Size(52, 13)
        Me.TSP2.TabIndex = 4
        Me.TSP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP3
        '
        Me.TSP3.BackColor = System.Drawing.Color.White
        Me.TSP3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP3.Location = New System.Drawing.Point(427, 106)
        Me.TSP3.Name = "TSP3"
        Me.TSP3.Size = New System.Drawing.Size(52, 13)
        Me.TSP3.TabIndex = 6
        Me.TSP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP4
        '
        Me.TSP4.BackColor = System.Drawing.Color.White
        Me.TSP4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP4.Location = New System.Drawing.Point(427, 132)
        Me.TSP4.Name = "TSP4"
        Me.TSP4.Size = New System.Drawing.Size(52, 13)
        Me.TSP4.TabIndex = 8
        Me.TSP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP5
        '
        Me.TSP5.BackColor = System.Drawing.Color.White
        Me.TSP5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP5.Location = New System.Drawing.Point(427, 158)
        Me.TSP5.Name = "TSP5"
        Me.TSP5.Size = New System.Drawing.Size(52, 13)
        Me.TSP5.TabIndex = 10
        Me.TSP5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP6
        '
        Me.TSP6.BackColor = System.Drawing.Color.White
        Me.TSP6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP6.Location = New System.Drawing.Point(427, 184)
        Me.TSP6.Name = "TSP6"
        Me.TSP6.Size = New System.Drawing.Size(52, 13)
        Me.TSP6.TabIndex = 12
        Me.TSP6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP7
        '
        Me.TSP7.BackColor = System.Drawing.Color.White
        Me.TSP7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP7.Location = New System.Drawing.Point(427, 210)
        Me.TSP7.Name = "TSP7"
        Me.TSP7.Size = New System.Drawing.Size(52, 13)
        Me.TSP7.TabIndex = 14
        Me.TSP7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP8
        '
        Me.TSP8.BackColor = System.Drawing.Color.White
        Me.TSP8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP8.Location = New System.Drawing.Point(427, 236)
        Me.TSP8.Name = "TSP8"
        Me.TSP8.Size = New System.Drawing.Size(52, 13)
        Me.TSP8.TabIndex = 16
        Me.TSP8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP9
        '
        Me.TSP9.BackColor = System.Drawing.Color.White
        Me.TSP9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP9.Location = New System.Drawing.Point(427, 262)
        Me.TSP9.Name = "TSP9"
        Me.TSP9.Size = New System.Drawing.Size(52, 13)
        Me.TSP9.TabIndex = 18
        Me.TSP9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP10
        '
        Me.TSP10.BackColor = System.Drawing.Color.White
        Me.TSP10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP10.Location = New System.Drawing.Point(427, 288)
        Me.TSP10.Name = "TSP10"
        Me.TSP10.Size = New System.Drawing.Size(52, 13)
        Me.TSP10.TabIndex = 20
        Me.TSP10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox11.Location = New System.Drawing.Point(0, 314)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(402, 20)
        Me.TextBox11.TabIndex = 21
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox12.Location = New System.Drawing.Point(0, 340)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(402, 20)
        Me.TextBox12.TabIndex = 23
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        Me.TextBox13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox13.Location = New System.Drawing.Point(0, 373)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(402, 13)
        Me.TextBox13.TabIndex = 25
        '
        'TSP11
        '
        Me.TSP11.BackColor = System.Drawing.Color.White
        Me.TSP11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP11.Location = New System.Drawing.Point(427, 314)
        Me.TSP11.Name = "TSP11"
        Me.TSP11.Size = New System.Drawing.Size(52, 13)
        Me.TSP11.TabIndex = 22
        Me.TSP11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP12
        '
        Me.TSP12.BackColor = System.Drawing.Color.White
        Me.TSP12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP12.Location = New System.Drawing.Point(427, 340)
        Me.TSP12.Name = "TSP12"
        Me.TSP12.Size = New System.Drawing.Size(52, 13)
        Me.TSP12.TabIndex = 24
        Me.TSP12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP13
        '
        Me.TSP13.BackColor = System.Drawing.Color.White
        Me.TSP13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP13.Location = New System.Drawing.Point(431, 373)
        Me.TSP13.Name = "TSP13"
        Me.TSP13.Size = New System.Drawing.Size(52, 13)
        Me.TSP13.TabIndex = 26
        Me.TSP13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.White
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox14.Location = New System.Drawing.Point(0, 399)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(402, 13)
        Me.TextBox14.TabIndex = 27
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.White
        Me.TextBox15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox15.Location = New System.Drawing.Point(0, 425)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(402, 13)
        Me.TextBox15.TabIndex = 29
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.White
        Me.TextBox16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox16.Location = New System.Drawing.Point(605, 56)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(402, 13)
        Me.TextBox16.TabIndex = 31
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.White
        Me.TextBox17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox17.Location = New System.Drawing.Point(605, 82)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(402, 13)
        Me.TextBox17.TabIndex = 33
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.White
        Me.TextBox18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox18.Location = New System.Drawing.Point(605, 108)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(402, 13)
        Me.TextBox18.TabIndex = 35
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox19.Location = New System.Drawing.Point(605, 134)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(402, 13)
        Me.TextBox19.TabIndex = 37
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.Color.White
        Me.TextBox20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox20.Location = New System.Drawing.Point(605, 160)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(402, 13)
        Me.TextBox20.TabIndex = 39
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.White
        Me.TextBox21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox21.Location = New System.Drawing.Point(605, 186)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(402, 13)
        Me.TextBox21.TabIndex = 41
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.White
        Me.TextBox22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox22.Location = New System.Drawing.Point(605, 212)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(402, 13)
        Me.TextBox22.TabIndex = 43
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.Color.White
        Me.TextBox23.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox23.Location = New System.Drawing.Point(605, 238)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(402, 13)
        Me.TextBox23.TabIndex = 45
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.Color.White
        Me.TextBox24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox24.Location = New System.Drawing.Point(605, 264)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(402, 13)
        Me.TextBox24.TabIndex = 47
        '
        'TSP14
        '
        Me.TSP14.BackColor = System.Drawing.Color.White
        Me.TSP14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP14.Location = New System.Drawing.Point(431, 399)
        Me.TSP14.Name = "TSP14"
        Me.TSP14.Size = New System.Drawing.Size(52, 13)
        Me.TSP14.TabIndex = 28
        Me.TSP14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP15
        '
        Me.TSP15.BackColor = System.Drawing.Color.White
        Me.TSP15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP15.Location = New System.Drawing.Point(431, 425)
        Me.TSP15.Name = "TSP15"
        Me.TSP15.Size = New System.Drawing.Size(52, 13)
        Me.TSP15.TabIndex = 30
        Me.TSP15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP16
        '
        Me.TSP16.BackColor = System.Drawing.Color.White
        Me.TSP16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP16.Location = New System.Drawing.Point(1036, 56)
        Me.TSP16.Name = "TSP16"
        Me.TSP16.Size = New System.Drawing.Size(52, 13)
        Me.TSP16.TabIndex = 32
        Me.TSP16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP17
        '
        Me.TSP17.BackColor = System.Drawing.Color.White
        Me.TSP17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP17.Location = New System.Drawing.Point(1036, 82)
        Me.TSP17.Name = "TSP17"
        Me.TSP17.Size = New System.Drawing.Size(52, 13)
        Me.TSP17.TabIndex = 34
        Me.TSP17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP18
        '
        Me.TSP18.BackColor = System.Drawing.Color.White
        Me.TSP18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP18.Location = New System.Drawing.Point(1036, 108)
        Me.TSP18.Name = "TSP18"
        Me.TSP18.Size = New System.Drawing.Size(52, 13)
        Me.TSP18.TabIndex = 36
        Me.TSP18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP19
        '
        Me.TSP19.BackColor = System.Drawing.Color.White
        Me.TSP19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP19.Location = New System.Drawing.Point(1036, 134)
        Me.TSP19.Name = "TSP19"
        Me.TSP19.Size = New System.Drawing.Size(52, 13)
        Me.TSP19.TabIndex = 38
        Me.TSP19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP20
        '
        Me.TSP20.BackColor = System.Drawing.Color.White
        Me.TSP20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP20.Location = New System.Drawing.Point(1036, 160)
        Me.TSP20.Name = "TSP20"
        Me.TSP20.Size = New System.Drawing.Size(52, 13)
        Me.TSP20.TabIndex = 40
        Me.TSP20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP21
        '
        Me.TSP21.BackColor = System.Drawing.Color.White
        Me.TSP21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP21.Location = New System.Drawing.Point(1036, 186)
        Me.TSP21.Name = "TSP21"
        Me.TSP21.Size = New System.Drawing.Size(52, 13)
        Me.TSP21.TabIndex = 42
        Me.TSP21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP22
        '
        Me.TSP22.BackColor = System.Drawing.Color.White
        Me.TSP22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP22.Location = New System.Drawing.Point(1036, 212)
        Me.TSP22.Name = "TSP22"
        Me.TSP22.Size = New System.Drawing.Size(52, 13)
        Me.TSP22.TabIndex = 44
        Me.TSP22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP23
        '
        Me.TSP23.BackColor = System.Drawing.Color.White
        Me.TSP23.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP23.Location = New System.Drawing.Point(1036, 238)
        Me.TSP23.Name = "TSP23"
        Me.TSP23.Size = New System.Drawing.Size(52, 13)
        Me.TSP23.TabIndex = 46
        Me.TSP23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP24
        '
        Me.TSP24.BackColor = System.Drawing.Color.White
        Me.TSP24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP24.Location = New System.Drawing.Point(1036, 264)
        Me.TSP24.Name = "TSP24"
        Me.TSP24.Size = New System.Drawing.Size(52, 13)
        Me.TSP24.TabIndex = 48
        Me.TSP24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StartTimer
        '
        Me.StartTimer.Interval = 600
        '
        'OpenScore
        '
        Me.OpenScore.AutoSize = True
        Me.OpenScore.BackColor = System.Drawing.Color.Yellow
        Me.OpenScore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OpenScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenScore.Location = New System.Drawing.Point(224, 9)
        Me.OpenScore.Name = "OpenScore"
        Me.OpenScore.Size = New System.Drawing.Size(238, 33)
        Me.OpenScore.TabIndex = 49
        Me.OpenScore.Text = "Scorebord openen"
        '
        'TextModeKnop
        '
        Me.TextModeKnop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextModeKnop.BackColor = System.Drawing.Color.Lime
        Me.TextModeKnop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextModeKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextModeKnop.Location = New System.Drawing.Point(1120, 9)
        Me.TextModeKnop.Name = "TextModeKnop"
        Me.TextModeKnop.Size = New System.Drawing.Size(326, 33)
        Me.TextModeKnop.TabIndex = 50
        Me.TextModeKnop.Text = "Lijst bewerken inschakelen"
        Me.TextModeKnop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Knipper
        '
        Me.Knipper.Interval = 700
        '
        'Help_Button
        '
        Me.Help_Button.AutoSize = True
        Me.Help_Button.BackColor = System.Drawing.Color.Blue
        Me.Help_Button.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Help_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_Button.ForeColor = System.Drawing.Color.White
        Me.Help_Button.Location = New System.Drawing.Point(0, 9)
        Me.Help_Button.Name = "Help_Button"
        Me.Help_Button.Size = New System.Drawing.Size(72, 33)
        Me.Help_Button.TabIndex = 0
        Me.Help_Button.Text = "Help"
        Me.Help_Button.UseMnemonic = False
        '
        'UitslagenKnop
        '
        Me.UitslagenKnop.AutoSize = True
        Me.UitslagenKnop.BackColor = System.Drawing.Color.Yellow
        Me.UitslagenKnop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UitslagenKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UitslagenKnop.Location = New System.Drawing.Point(468, 9)
        Me.UitslagenKnop.Name = "UitslagenKnop"
        Me.UitslagenKnop.Size = New System.Drawing.Size(130, 33)
        Me.UitslagenKnop.TabIndex = 0
        Me.UitslagenKnop.Text = "Uitslagen"
        '
        'OpacityTimer
        '
        '
        'CurrentList
        '
        Me.CurrentList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CurrentList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CurrentList.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentList.Location = New System.Drawing.Point(673, 9)
        Me.CurrentList.Name = "CurrentList"
        Me.CurrentList.Size = New System.Drawing.Size(433, 33)
        Me.CurrentList.TabIndex = 52
        Me.CurrentList.Text = "KL Vrijspel"
        Me.CurrentList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(143, 452)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 53
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(143, 473)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.TabIndex = 54
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(143, 494)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 15)
        Me.Label3.TabIndex = 56
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(143, 514)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.TabIndex = 55
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(143, 534)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 15)
        Me.Label5.TabIndex = 60
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(143, 555)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 15)
        Me.Label6.TabIndex = 59
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(143, 575)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 15)
        Me.Label7.TabIndex = 58
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(143, 596)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 15)
        Me.Label8.TabIndex = 57
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(143, 618)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 15)
        Me.Label9.TabIndex = 64
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(143, 639)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 15)
        Me.Label10.TabIndex = 63
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(143, 659)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 15)
        Me.Label11.TabIndex = 62
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(143, 680)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 15)
        Me.Label12.TabIndex = 61
        '
        'LabelN12
        '
        Me.LabelN12.BackColor = System.Drawing.Color.White
        Me.LabelN12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN12.Location = New System.Drawing.Point(424, 686)
        Me.LabelN12.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN12.Name = "LabelN12"
        Me.LabelN12.Size = New System.Drawing.Size(100, 15)
        Me.LabelN12.TabIndex = 76
        '
        'LabelN11
        '
        Me.LabelN11.BackColor = System.Drawing.Color.White
        Me.LabelN11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN11.Location = New System.Drawing.Point(424, 665)
        Me.LabelN11.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN11.Name = "LabelN11"
        Me.LabelN11.Size = New System.Drawing.Size(100, 15)
        Me.LabelN11.TabIndex = 75
        '
        'LabelN10
        '
        Me.LabelN10.BackColor = System.Drawing.Color.White
        Me.LabelN10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN10.Location = New System.Drawing.Point(424, 645)
        Me.LabelN10.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN10.Name = "LabelN10"
        Me.LabelN10.Size = New System.Drawing.Size(100, 15)
        Me.LabelN10.TabIndex = 74
        '
        'LabelN9
        '
        Me.LabelN9.BackColor = System.Drawing.Color.White
        Me.LabelN9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN9.Location = New System.Drawing.Point(424, 624)
        Me.LabelN9.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN9.Name = "LabelN9"
        Me.LabelN9.Size = New System.Drawing.Size(100, 15)
        Me.LabelN9.TabIndex = 73
        '
        'LabelN8
        '
        Me.LabelN8.BackColor = System.Drawing.Color.White
        Me.LabelN8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN8.Location = New System.Drawing.Point(424, 602)
        Me.LabelN8.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN8.Name = "LabelN8"
        Me.LabelN8.Size = New System.Drawing.Size(100, 15)
        Me.LabelN8.TabIndex = 72
        '
        'LabelN7
        '
        Me.LabelN7.BackColor = System.Drawing.Color.White
        Me.LabelN7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN7.Location = New System.Drawing.Point(424, 581)
        Me.LabelN7.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN7.Name = "LabelN7"
        Me.LabelN7.Size = New System.Drawing.Size(100, 15)
        Me.LabelN7.TabIndex = 71
        '
        'LabelN6
        '
        Me.LabelN6.BackColor = System.Drawing.Color.White
        Me.LabelN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN6.Location = New System.Drawing.Point(424, 561)
        Me.LabelN6.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN6.Name = "LabelN6"
        Me.LabelN6.Size = New System.Drawing.Size(100, 15)
        Me.LabelN6.TabIndex = 70
        '
        'LabelN5
        '
        Me.LabelN5.BackColor = System.Drawing.Color.White
        Me.LabelN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN5.Location = New System.Drawing.Point(424, 540)
        Me.LabelN5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN5.Name = "LabelN5"
        Me.LabelN5.Size = New System.Drawing.Size(100, 15)
        Me.LabelN5.TabIndex = 69
        '
        'LabelN4
        '
        Me.LabelN4.BackColor = System.Drawing.Color.White
        Me.LabelN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN4.Location = New System.Drawing.Point(424, 520)
        Me.LabelN4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN4.Name = "LabelN4"
        Me.LabelN4.Size = New System.Drawing.Size(100, 15)
        Me.LabelN4.TabIndex = 68
        '
        'LabelN3
        '
        Me.LabelN3.BackColor = System.Drawing.Color.White
        Me.LabelN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN3.Location = New System.Drawing.Point(424, 499)
        Me.LabelN3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN3.Name = "LabelN3"
        Me.LabelN3.Size = New System.Drawing.Size(100, 15)
        Me.LabelN3.TabIndex = 67
        '
        'LabelN2
        '
        Me.LabelN2.BackColor = System.Drawing.Color.White
        Me.LabelN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN2.Location = New System.Drawing.Point(424, 479)
        Me.LabelN2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN2.Name = "LabelN2"
        Me.LabelN2.Size = New System.Drawing.Size(100, 15)
        Me.LabelN2.TabIndex = 66
        '
        'LabelN1
        '
        Me.LabelN1.BackColor = System.Drawing.Color.White
        Me.LabelN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN1.Location = New System.Drawing.Point(424, 458)
        Me.LabelN1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN1.Name = "LabelN1"
        Me.LabelN1.Size = New System.Drawing.Size(100, 15)
        Me.LabelN1.TabIndex = 65
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Location = New System.Drawing.Point(602, 623)
        Me.Label24.Margin = New System.Windows.Forms.Padding(0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 15)
        Me.Label24.TabIndex = 88
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Location = New System.Drawing.Point(602, 602)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 15)
        Me.Label23.TabIndex = 87
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Location = New System.Drawing.Point(602, 582)
        Me.Label22.Margin = New System.Windows.Forms.Padding(0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 15)
        Me.Label22.TabIndex = 86
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Location = New System.Drawing.Point(602, 561)
        Me.Label21.Margin = New System.Windows.Forms.Padding(0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 15)
        Me.Label21.TabIndex = 85
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Location = New System.Drawing.Point(602, 539)
        Me.Label20.Margin = New System.Windows.Forms.Padding(0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 15)
        Me.Label20.TabIndex = 84
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(602, 518)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 15)
        Me.Label19.TabIndex = 83
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(602, 498)
        Me.Label18.Margin = New System.Windows.Forms.Padding(0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 15)
        Me.Label18.TabIndex = 82
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(602, 477)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 15)
        Me.Label17.TabIndex = 81
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(602, 457)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 15)
        Me.Label16.TabIndex = 80
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(142, 743)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 15)
        Me.Label15.TabIndex = 79
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(142, 723)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 15)
        Me.Label14.TabIndex = 78
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(142, 702)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 15)
        Me.Label13.TabIndex = 77
        '
        'LabelN24
        '
        Me.LabelN24.BackColor = System.Drawing.Color.White
        Me.LabelN24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN24.Location = New System.Drawing.Point(988, 623)
        Me.LabelN24.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN24.Name = "LabelN24"
        Me.LabelN24.Size = New System.Drawing.Size(100, 15)
        Me.LabelN24.TabIndex = 100
        '
        'LabelN23
        '
        Me.LabelN23.BackColor = System.Drawing.Color.White
        Me.LabelN23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN23.Location = New System.Drawing.Point(988, 602)
        Me.LabelN23.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN23.Name = "LabelN23"
        Me.LabelN23.Size = New System.Drawing.Size(100, 15)
        Me.LabelN23.TabIndex = 99
        '
        'LabelN22
        '
        Me.LabelN22.BackColor = System.Drawing.Color.White
        Me.LabelN22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN22.Location = New System.Drawing.Point(988, 582)
        Me.LabelN22.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN22.Name = "LabelN22"
        Me.LabelN22.Size = New System.Drawing.Size(100, 15)
        Me.LabelN22.TabIndex = 98
        '
        'LabelN21
        '
        Me.LabelN21.BackColor = System.Drawing.Color.White
        Me.LabelN21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN21.Location = New System.Drawing.Point(988, 561)
        Me.LabelN21.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN21.Name = "LabelN21"
        Me.LabelN21.Size = New System.Drawing.Size(100, 15)
        Me.LabelN21.TabIndex = 97
        '
        'LabelN20
        '
        Me.LabelN20.BackColor = System.Drawing.Color.White
        Me.LabelN20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN20.Location = New System.Drawing.Point(988, 539)
        Me.LabelN20.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN20.Name = "LabelN20"
        Me.LabelN20.Size = New System.Drawing.Size(100, 15)
        Me.LabelN20.TabIndex = 96
        '
        'LabelN19
        '
        Me.LabelN19.BackColor = System.Drawing.Color.White
        Me.LabelN19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN19.Location = New System.Drawing.Point(988, 518)
        Me.LabelN19.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN19.Name = "LabelN19"
        Me.LabelN19.Size = New System.Drawing.Size(100, 15)
        Me.LabelN19.TabIndex = 95
        '
        'LabelN18
        '
        Me.LabelN18.BackColor = System.Drawing.Color.White
        Me.LabelN18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN18.Location = New System.Drawing.Point(988, 498)
        Me.LabelN18.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN18.Name = "LabelN18"
        Me.LabelN18.Size = New System.Drawing.Size(100, 15)
        Me.LabelN18.TabIndex = 94
        '
        'LabelN17
        '
        Me.LabelN17.BackColor = System.Drawing.Color.White
        Me.LabelN17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN17.Location = New System.Drawing.Point(988, 477)
        Me.LabelN17.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN17.Name = "LabelN17"
        Me.LabelN17.Size = New System.Drawing.Size(100, 15)
        Me.LabelN17.TabIndex = 93
        '
        'LabelN16
        '
        Me.LabelN16.BackColor = System.Drawing.Color.White
        Me.LabelN16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN16.Location = New System.Drawing.Point(988, 457)
        Me.LabelN16.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN16.Name = "LabelN16"
        Me.LabelN16.Size = New System.Drawing.Size(100, 15)
        Me.LabelN16.TabIndex = 92
        '
        'LabelN15
        '
        Me.LabelN15.BackColor = System.Drawing.Color.White
        Me.LabelN15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN15.Location = New System.Drawing.Point(427, 749)
        Me.LabelN15.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN15.Name = "LabelN15"
        Me.LabelN15.Size = New System.Drawing.Size(100, 15)
        Me.LabelN15.TabIndex = 91
        '
        'LabelN14
        '
        Me.LabelN14.BackColor = System.Drawing.Color.White
        Me.LabelN14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN14.Location = New System.Drawing.Point(427, 729)
        Me.LabelN14.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN14.Name = "LabelN14"
        Me.LabelN14.Size = New System.Drawing.Size(100, 15)
        Me.LabelN14.TabIndex = 90
        '
        'LabelN13
        '
        Me.LabelN13.BackColor = System.Drawing.Color.White
        Me.LabelN13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN13.Location = New System.Drawing.Point(427, 708)
        Me.LabelN13.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN13.Name = "LabelN13"
        Me.LabelN13.Size = New System.Drawing.Size(100, 15)
        Me.LabelN13.TabIndex = 89
        '
        'CaretOffTimer
        '
        Me.CaretOffTimer.Interval = 20
        '
        'SettingsKnop
        '
        Me.SettingsKnop.Image = CType(resources.GetObject("SettingsKnop.Image"), System.Drawing.Image)
        Me.SettingsKnop.Location = New System.Drawing.Point(633, 9)
        Me.SettingsKnop.Name = "SettingsKnop"
        Me.SettingsKnop.Size = New System.Drawing.Size(34, 33)
        Me.SettingsKnop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SettingsKnop.TabIndex = 101
        Me.SettingsKnop.TabStop = False
        '
        'BoardActionTimer
        '
        Me.BoardActionTimer.Interval = 200
        '
        'Afsluiten
        '
        Me.Afsluiten.AutoSize = True
        Me.Afsluiten.BackColor = System.Drawing.Color.Blue
        Me.Afsluiten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Afsluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afsluiten.ForeColor = System.Drawing.Color.White
        Me.Afsluiten.Location = New System.Drawing.Point(12, 495)
        Me.Afsluiten.Name = "Afsluiten"
        Me.Afsluiten.Size = New System.Drawing.Size(209, 57)
        Me.Afsluiten.TabIndex = 102
        Me.Afsluiten.Text = "Afsluiten"
        '
        'AfsluitClicker
        '
        Me.AfsluitClicker.BackColor = System.Drawing.Color.Blue
        Me.AfsluitClicker.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AfsluitClicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfsluitClicker.Location = New System.Drawing.Point(12, 447)
        Me.AfsluitClicker.Name = "AfsluitClicker"
        Me.AfsluitClicker.Size = New System.Drawing.Size(50, 41)
        Me.AfsluitClicker.TabIndex = 103
        '
        'EnterTimer
        '
        Me.EnterTimer.Interval = 1500
        '
        'WaitTimer
        '
        Me.WaitTimer.Interval = 500
        '
        'TussentijdTimer
        '
        Me.TussentijdTimer.Interval = 2000
        '
        'LabelN30
        '
        Me.LabelN30.BackColor = System.Drawing.Color.White
        Me.LabelN30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN30.Location = New System.Drawing.Point(987, 752)
        Me.LabelN30.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN30.Name = "LabelN30"
        Me.LabelN30.Size = New System.Drawing.Size(100, 15)
        Me.LabelN30.TabIndex = 121
        '
        'LabelN29
        '
        Me.LabelN29.BackColor = System.Drawing.Color.White
        Me.LabelN29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN29.Location = New System.Drawing.Point(987, 731)
        Me.LabelN29.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN29.Name = "LabelN29"
        Me.LabelN29.Size = New System.Drawing.Size(100, 15)
        Me.LabelN29.TabIndex = 120
        '
        'LabelN28
        '
        Me.LabelN28.BackColor = System.Drawing.Color.White
        Me.LabelN28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN28.Location = New System.Drawing.Point(987, 711)
        Me.LabelN28.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN28.Name = "LabelN28"
        Me.LabelN28.Size = New System.Drawing.Size(100, 15)
        Me.LabelN28.TabIndex = 119
        '
        'LabelN27
        '
        Me.LabelN27.BackColor = System.Drawing.Color.White
        Me.LabelN27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN27.Location = New System.Drawing.Point(987, 690)
        Me.LabelN27.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN27.Name = "LabelN27"
        Me.LabelN27.Size = New System.Drawing.Size(100, 15)
        Me.LabelN27.TabIndex = 118
        '
        'LabelN26
        '
        Me.LabelN26.BackColor = System.Drawing.Color.White
        Me.LabelN26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN26.Location = New System.Drawing.Point(987, 668)
        Me.LabelN26.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN26.Name = "LabelN26"
        Me.LabelN26.Size = New System.Drawing.Size(100, 15)
        Me.LabelN26.TabIndex = 117
        '
        'LabelN25
        '
        Me.LabelN25.BackColor = System.Drawing.Color.White
        Me.LabelN25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelN25.Location = New System.Drawing.Point(987, 647)
        Me.LabelN25.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelN25.Name = "LabelN25"
        Me.LabelN25.Size = New System.Drawing.Size(100, 15)
        Me.LabelN25.TabIndex = 116
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Location = New System.Drawing.Point(601, 752)
        Me.Label30.Margin = New System.Windows.Forms.Padding(0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 15)
        Me.Label30.TabIndex = 115
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Location = New System.Drawing.Point(601, 731)
        Me.Label29.Margin = New System.Windows.Forms.Padding(0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 15)
        Me.Label29.TabIndex = 114
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Location = New System.Drawing.Point(601, 711)
        Me.Label28.Margin = New System.Windows.Forms.Padding(0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 15)
        Me.Label28.TabIndex = 113
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Location = New System.Drawing.Point(601, 690)
        Me.Label27.Margin = New System.Windows.Forms.Padding(0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 15)
        Me.Label27.TabIndex = 112
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Location = New System.Drawing.Point(601, 668)
        Me.Label26.Margin = New System.Windows.Forms.Padding(0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 15)
        Me.Label26.TabIndex = 111
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Location = New System.Drawing.Point(601, 647)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 15)
        Me.Label25.TabIndex = 110
        '
        'TSP30
        '
        Me.TSP30.BackColor = System.Drawing.Color.White
        Me.TSP30.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP30.Location = New System.Drawing.Point(1033, 416)
        Me.TSP30.Name = "TSP30"
        Me.TSP30.Size = New System.Drawing.Size(52, 13)
        Me.TSP30.TabIndex = 127
        Me.TSP30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP29
        '
        Me.TSP29.BackColor = System.Drawing.Color.White
        Me.TSP29.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP29.Location = New System.Drawing.Point(1033, 390)
        Me.TSP29.Name = "TSP29"
        Me.TSP29.Size = New System.Drawing.Size(52, 13)
        Me.TSP29.TabIndex = 125
        Me.TSP29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP28
        '
        Me.TSP28.BackColor = System.Drawing.Color.White
        Me.TSP28.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP28.Location = New System.Drawing.Point(1033, 364)
        Me.TSP28.Name = "TSP28"
        Me.TSP28.Size = New System.Drawing.Size(52, 13)
        Me.TSP28.TabIndex = 123
        Me.TSP28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.Color.White
        Me.TextBox30.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox30.Location = New System.Drawing.Point(602, 416)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(402, 13)
        Me.TextBox30.TabIndex = 126
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.Color.White
        Me.TextBox29.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox29.Location = New System.Drawing.Point(602, 390)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(402, 13)
        Me.TextBox29.TabIndex = 124
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.White
        Me.TextBox28.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox28.Location = New System.Drawing.Point(602, 364)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(402, 13)
        Me.TextBox28.TabIndex = 122
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.Color.White
        Me.TextBox25.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox25.Location = New System.Drawing.Point(605, 288)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(402, 13)
        Me.TextBox25.TabIndex = 130
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.Color.White
        Me.TextBox26.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox26.Location = New System.Drawing.Point(604, 314)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(402, 13)
        Me.TextBox26.TabIndex = 129
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = System.Drawing.Color.White
        Me.TextBox27.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox27.Location = New System.Drawing.Point(605, 340)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(402, 13)
        Me.TextBox27.TabIndex = 128
        '
        'TSP27
        '
        Me.TSP27.BackColor = System.Drawing.Color.White
        Me.TSP27.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP27.Location = New System.Drawing.Point(1034, 343)
        Me.TSP27.Name = "TSP27"
        Me.TSP27.Size = New System.Drawing.Size(52, 13)
        Me.TSP27.TabIndex = 133
        Me.TSP27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP26
        '
        Me.TSP26.BackColor = System.Drawing.Color.White
        Me.TSP26.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP26.Location = New System.Drawing.Point(1034, 317)
        Me.TSP26.Name = "TSP26"
        Me.TSP26.Size = New System.Drawing.Size(52, 13)
        Me.TSP26.TabIndex = 132
        Me.TSP26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TSP25
        '
        Me.TSP25.BackColor = System.Drawing.Color.White
        Me.TSP25.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TSP25.Location = New System.Drawing.Point(1034, 291)
        Me.TSP25.Name = "TSP25"
        Me.TSP25.Size = New System.Drawing.Size(52, 13)
        Me.TSP25.TabIndex = 131
        Me.TSP25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ScorebordOnTopTimer
        '
        Me.ScorebordOnTopTimer.Interval = 500
        '
        'DubbelClickTime
        '
        Me.DubbelClickTime.Interval = 500
        '
        'Spelers
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1370, 784)
        Me.ControlBox = False
        Me.Controls.Add(Me.TSP27)
        Me.Controls.Add(Me.TSP26)
        Me.Controls.Add(Me.TSP25)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.TextBox26)
        Me.Controls.Add(Me.TextBox27)
        Me.Controls.Add(Me.TSP30)
        Me.Controls.Add(Me.TSP29)
        Me.Controls.Add(Me.TSP28)
        Me.Controls.Add(Me.TextBox30)
        Me.Controls.Add(Me.TextBox29)
        Me.Controls.Add(Me.TextBox28)
        Me.Controls.Add(Me.LabelN30)
        Me.Controls.Add(Me.LabelN29)
        Me.Controls.Add(Me.LabelN28)
        Me.Controls.Add(Me.LabelN27)
        Me.Controls.Add(Me.LabelN26)
        Me.Controls.Add(Me.LabelN25)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.AfsluitClicker)
        Me.Controls.Add(Me.Afsluiten)
        Me.Controls.Add(Me.SettingsKnop)
        Me.Controls.Add(Me.TSP24)
        Me.Controls.Add(Me.TSP23)
        Me.Controls.Add(Me.TSP22)
        Me.Controls.Add(Me.TSP21)
        Me.Controls.Add(Me.TSP20)
        Me.Controls.Add(Me.TSP19)
        Me.Controls.Add(Me.TSP18)
        Me.Controls.Add(Me.TSP17)
        Me.Controls.Add(Me.TSP16)
        Me.Controls.Add(Me.TSP15)
        Me.Controls.Add(Me.TSP14)
        Me.Controls.Add(Me.TextBox24)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TSP13)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TSP12)
        Me.Controls.Add(Me.TSP11)
        Me.Controls.Add(Me.TSP10)
        Me.Controls.Add(Me.TSP9)
        Me.Controls.Add(Me.TSP8)
        Me.Controls.Add(Me.TSP7)
        Me.Controls.Add(Me.TSP6)
        Me.Controls.Add(Me.TSP5)
        Me.Controls.Add(Me.TSP4)
        Me.Controls.Add(Me.TSP3)
        Me.Controls.Add(Me.TSP2)
        Me.Controls.Add(Me.TSP1)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LabelN24)
        Me.Controls.Add(Me.LabelN23)
        Me.Controls.Add(Me.LabelN22)
        Me.Controls.Add(Me.LabelN21)
        Me.Controls.Add(Me.LabelN20)
        Me.Controls.Add(Me.LabelN19)
        Me.Controls.Add(Me.LabelN18)
        Me.Controls.Add(Me.LabelN17)
        Me.Controls.Add(Me.LabelN16)
        Me.Controls.Add(Me.LabelN15)
        Me.Controls.Add(Me.LabelN14)
        Me.Controls.Add(Me.LabelN13)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LabelN12)
        Me.Controls.Add(Me.LabelN11)
        Me.Controls.Add(Me.LabelN10)
        Me.Controls.Add(Me.LabelN9)
        Me.Controls.Add(Me.LabelN8)
        Me.Controls.Add(Me.LabelN7)
        Me.Controls.Add(Me.LabelN6)
        Me.Controls.Add(Me.LabelN5)
        Me.Controls.Add(Me.LabelN4)
        Me.Controls.Add(Me.LabelN3)
        Me.Controls.Add(Me.LabelN2)
        Me.Controls.Add(Me.LabelN1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CurrentList)
        Me.Controls.Add(Me.UitslagenKnop)
        Me.Controls.Add(Me.Help_Button)
        Me.Controls.Add(Me.TextModeKnop)
        Me.Controls.Add(Me.OpenScore)
        Me.Cursor = System.Windows.Forms.Cursors.No
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Spelers"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.SettingsKnop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
