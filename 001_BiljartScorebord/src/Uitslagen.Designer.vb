<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uitslagen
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
        Me.components = New System.ComponentModel.Container()
        Me.Sluiten = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.UitslagVersturen = New System.Windows.Forms.Label()
        Me.Afdrukken = New System.Windows.Forms.Label()
        Me.Totalen = New System.Windows.Forms.Label()
        Me.ComboboxTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DoubleClickTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ScrollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LijstKeuze = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Lime
        Me.Sluiten.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(12, 40)
        Me.Sluiten.Name = "Sluiten"
        Me.Sluiten.Size = New System.Drawing.Size(139, 50)
        Me.Sluiten.TabIndex = 0
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Control
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(994, 46)
        Me.ComboBox1.MaxDropDownItems = 16
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(240, 39)
        Me.ComboBox1.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 105)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ShortcutsEnabled = False
        Me.TextBox1.Size = New System.Drawing.Size(1229, 431)
        Me.TextBox1.TabIndex = 2
        '
        'UitslagVersturen
        '
        Me.UitslagVersturen.BackColor = System.Drawing.Color.Lime
        Me.UitslagVersturen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UitslagVersturen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UitslagVersturen.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.UitslagVersturen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UitslagVersturen.Location = New System.Drawing.Point(561, 40)
        Me.UitslagVersturen.Name = "UitslagVersturen"
        Me.UitslagVersturen.Size = New System.Drawing.Size(185, 50)
        Me.UitslagVersturen.TabIndex = 7
        Me.UitslagVersturen.Text = "Versturen"
        Me.UitslagVersturen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Afdrukken
        '
        Me.Afdrukken.BackColor = System.Drawing.Color.Lime
        Me.Afdrukken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Afdrukken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Afdrukken.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.Afdrukken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Afdrukken.Location = New System.Drawing.Point(361, 40)
        Me.Afdrukken.Name = "Afdrukken"
        Me.Afdrukken.Size = New System.Drawing.Size(177, 50)
        Me.Afdrukken.TabIndex = 8
        Me.Afdrukken.Text = "Afdrukken"
        Me.Afdrukken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Totalen
        '
        Me.Totalen.BackColor = System.Drawing.Color.Lime
        Me.Totalen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Totalen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Totalen.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.Totalen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Totalen.Location = New System.Drawing.Point(178, 40)
        Me.Totalen.Name = "Totalen"
        Me.Totalen.Size = New System.Drawing.Size(177, 50)
        Me.Totalen.TabIndex = 9
        Me.Totalen.Text = "Totalen"
        Me.Totalen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboboxTimer
        '
        Me.ComboboxTimer.Interval = 200
        '
        'DoubleClickTimer
        '
        Me.DoubleClickTimer.Interval = 250
        '
        'ScrollTimer
        '
        Me.ScrollTimer.Interval = 50
        '
        'LijstKeuze
        '
        Me.LijstKeuze.BackColor = System.Drawing.Color.Yellow
        Me.LijstKeuze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LijstKeuze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LijstKeuze.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LijstKeuze.Location = New System.Drawing.Point(630, 18)
        Me.LijstKeuze.Name = "LijstKeuze"
        Me.LijstKeuze.Size = New System.Drawing.Size(236, 47)
        Me.LijstKeuze.TabIndex = 10
        Me.LijstKeuze.Text = "LijstKeuze"
        Me.LijstKeuze.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Uitslagen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1274, 548)
        Me.Controls.Add(Me.LijstKeuze)
        Me.Controls.Add(Me.Totalen)
        Me.Controls.Add(Me.Afdrukken)
        Me.Controls.Add(Me.UitslagVersturen)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Sluiten)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Uitslagen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Sluiten As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents UitslagVersturen As System.Windows.Forms.Label
    Friend WithEvents Afdrukken As System.Windows.Forms.Label
    Friend WithEvents Totalen As System.Windows.Forms.Label
    Friend WithEvents ComboboxTimer As System.Windows.Forms.Timer
    Friend WithEvents DoubleClickTimer As System.Windows.Forms.Timer
    Friend WithEvents ScrollTimer As System.Windows.Forms.Timer
    Friend WithEvents LijstKeuze As System.Windows.Forms.Label
End Class
