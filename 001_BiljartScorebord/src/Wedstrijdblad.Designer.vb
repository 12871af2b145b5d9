<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wedstrijdblad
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Spelsoort = New System.Windows.Forms.Label()
        Me.Datum = New System.Windows.Forms.Label()
        Me.Spelersnamen = New System.Windows.Forms.Label()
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
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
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
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Afdrukken = New System.Windows.Forms.Button()
        Me.Sluiten = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Spelsoort
        '
        Me.Spelsoort.BackColor = System.Drawing.Color.Aqua
        Me.Spelsoort.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spelsoort.Location = New System.Drawing.Point(10, 10)
        Me.Spelsoort.Size = New System.Drawing.Size(1480, 40)
        Me.Spelsoort.Text = ""
        Me.Spelsoort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Spelsoort.Name = "Spelsoort"
        '
        'Datum
        '
        Me.Datum.BackColor = System.Drawing.Color.Aqua
        Me.Datum.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Datum.Location = New System.Drawing.Point(10, 55)
        Me.Datum.Size = New System.Drawing.Size(1480, 40)
        Me.Datum.Text = ""
        Me.Datum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Datum.Name = "Datum"
        '
        'Spelersnamen
        '
        Me.Spelersnamen.BackColor = System.Drawing.Color.Yellow
        Me.Spelersnamen.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spelersnamen.Location = New System.Drawing.Point(10, 100)
        Me.Spelersnamen.Size = New System.Drawing.Size(1480, 40)
        Me.Spelersnamen.Text = ""
        Me.Spelersnamen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Spelersnamen.Name = "Spelersnamen"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(10, 150)
        Me.TextBox1.Size = New System.Drawing.Size(56, 600)
        Me.TextBox1.Multiline = True
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.TabStop = False
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1.Name = "TextBox1"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(68, 150)
        Me.TextBox2.Size = New System.Drawing.Size(56, 600)
        Me.TextBox2.Multiline = True
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.TabStop = False
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox2.Name = "TextBox2"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(126, 150)
        Me.TextBox3.Size = New System.Drawing.Size(56, 600)
        Me.TextBox3.Multiline = True
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.TabStop = False
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox3.Name = "TextBox3"
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(184, 150)
        Me.TextBox4.Size = New System.Drawing.Size(56, 600)
        Me.TextBox4.Multiline = True
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.TabStop = False
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox4.Name = "TextBox4"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(242, 150)
        Me.TextBox5.Size = New System.Drawing.Size(56, 600)
        Me.TextBox5.Multiline = True
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.TabStop = False
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox5.Name = "TextBox5"
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(306, 150)
        Me.TextBox6.Size = New System.Drawing.Size(56, 600)
        Me.TextBox6.Multiline = True
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.TabStop = False
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox6.Name = "TextBox6"
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(364, 150)
        Me.TextBox7.Size = New System.Drawing.Size(56, 600)
        Me.TextBox7.Multiline = True
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.TabStop = False
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox7.Name = "TextBox7"
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(422, 150)
        Me.TextBox8.Size = New System.Drawing.Size(56, 600)
        Me.TextBox8.Multiline = True
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.TabStop = False
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox8.Name = "TextBox8"
        '
        'TextBox9
        '
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(480, 150)
        Me.TextBox9.Size = New System.Drawing.Size(56, 600)
        Me.TextBox9.Multiline = True
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.TabStop = False
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox9.Name = "TextBox9"
        '
        'TextBox10
        '
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.Location = New System.Drawing.Point(538, 150)
        Me.TextBox10.Size = New System.Drawing.Size(56, 600)
        Me.TextBox10.Multiline = True
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.TabStop = False
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox10.Name = "TextBox10"
        '
        'TextBox11
        '
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.Location = New System.Drawing.Point(602, 150)
        Me.TextBox11.Size = New System.Drawing.Size(56, 600)
        Me.TextBox11.Multiline = True
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.TabStop = False
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox11.Name = "TextBox11"
        '
        'TextBox12
        '
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.Location = New System.Drawing.Point(660, 150)
        Me.TextBox12.Size = New System.Drawing.Size(56, 600)
        Me.TextBox12.Multiline = True
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.TabStop = False
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox12.Name = "TextBox12"
        '
        'TextBox13
        '
        Me.TextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox13.Location = New System.Drawing.Point(718, 150)
        Me.TextBox13.Size = New System.Drawing.Size(56, 600)
        Me.TextBox13.Multiline = True
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.TabStop = False
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox13.Name = "TextBox13"
        '
        'TextBox14
        '
        Me.TextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox14.Location = New System.Drawing.Point(776, 150)
        Me.TextBox14.Size = New System.Drawing.Size(56, 600)
        Me.TextBox14.Multiline = True
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.TabStop = False
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox14.Name = "TextBox14"
        '
        'TextBox15
        '
        Me.TextBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox15.Location = New System.Drawing.Point(834, 150)
        Me.TextBox15.Size = New System.Drawing.Size(56, 600)
        Me.TextBox15.Multiline = True
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.TabStop = False
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox15.Name = "TextBox15"
        '
        'TextBox16
        '
        Me.TextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox16.Location = New System.Drawing.Point(898, 150)
        Me.TextBox16.Size = New System.Drawing.Size(56, 600)
        Me.TextBox16.Multiline = True
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.TabStop = False
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox16.Name = "TextBox16"
        '
        'TextBox17
        '
        Me.TextBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox17.Location = New System.Drawing.Point(956, 150)
        Me.TextBox17.Size = New System.Drawing.Size(56, 600)
        Me.TextBox17.Multiline = True
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.TabStop = False
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox17.Name = "TextBox17"
        '
        'TextBox18
        '
        Me.TextBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox18.Location = New System.Drawing.Point(1014, 150)
        Me.TextBox18.Size = New System.Drawing.Size(56, 600)
        Me.TextBox18.Multiline = True
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.TabStop = False
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox18.Name = "TextBox18"
        '
        'TextBox19
        '
        Me.TextBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox19.Location = New System.Drawing.Point(1072, 150)
        Me.TextBox19.Size = New System.Drawing.Size(56, 600)
        Me.TextBox19.Multiline = True
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.TabStop = False
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox19.Name = "TextBox19"
        '
        'TextBox20
        '
        Me.TextBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox20.Location = New System.Drawing.Point(1130, 150)
        Me.TextBox20.Size = New System.Drawing.Size(56, 600)
        Me.TextBox20.Multiline = True
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.TabStop = False
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox20.Name = "TextBox20"
        '
        'TextBox21
        '
        Me.TextBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox21.Location = New System.Drawing.Point(1194, 150)
        Me.TextBox21.Size = New System.Drawing.Size(56, 600)
        Me.TextBox21.Multiline = True
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.TabStop = False
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox21.Name = "TextBox21"
        '
        'TextBox22
        '
        Me.TextBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox22.Location = New System.Drawing.Point(1252, 150)
        Me.TextBox22.Size = New System.Drawing.Size(56, 600)
        Me.TextBox22.Multiline = True
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.TabStop = False
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox22.Name = "TextBox22"
        '
        'TextBox23
        '
        Me.TextBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox23.Location = New System.Drawing.Point(1310, 150)
        Me.TextBox23.Size = New System.Drawing.Size(56, 600)
        Me.TextBox23.Multiline = True
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.TabStop = False
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox23.Name = "TextBox23"
        '
        'TextBox24
        '
        Me.TextBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox24.Location = New System.Drawing.Point(1368, 150)
        Me.TextBox24.Size = New System.Drawing.Size(56, 600)
        Me.TextBox24.Multiline = True
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.TabStop = False
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox24.Name = "TextBox24"
        '
        'TextBox25
        '
        Me.TextBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox25.Location = New System.Drawing.Point(1426, 150)
        Me.TextBox25.Size = New System.Drawing.Size(56, 600)
        Me.TextBox25.Multiline = True
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.TabStop = False
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox25.Name = "TextBox25"
        '
        'Afdrukken
        '
        Me.Afdrukken.BackColor = System.Drawing.Color.Lime
        Me.Afdrukken.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdrukken.Location = New System.Drawing.Point(10, 760)
        Me.Afdrukken.Size = New System.Drawing.Size(300, 50)
        Me.Afdrukken.TabIndex = 0
        Me.Afdrukken.Text = "Afdrukken"
        Me.Afdrukken.UseVisualStyleBackColor = False
        Me.Afdrukken.Name = "Afdrukken"
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Red
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(1190, 760)
        Me.Sluiten.Size = New System.Drawing.Size(300, 50)
        Me.Sluiten.TabIndex = 1
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.UseVisualStyleBackColor = False
        Me.Sluiten.Name = "Sluiten"
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'Wedstrijdblad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1500, 830)
        Me.CancelButton = Me.Sluiten
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.Afdrukken)
        Me.Controls.Add(Me.TextBox25)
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
        Me.Controls.Add(Me.TextBox13)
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
        Me.Controls.Add(Me.Spelersnamen)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.Spelsoort)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Wedstrijdblad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Wedstrijdblad"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Spelsoort As System.Windows.Forms.Label
    Friend WithEvents Datum As System.Windows.Forms.Label
    Friend WithEvents Spelersnamen As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Afdrukken As System.Windows.Forms.Button
    Friend WithEvents Sluiten As System.Windows.Forms.Button
End Class
