<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TotalenScherm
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
        Me.Spelerslijst = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.LijstKeuze = New System.Windows.Forms.Label()
        Me.NaarUitslagen = New System.Windows.Forms.Label()
        Me.ComboboxTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Versturen = New System.Windows.Forms.Label()
        Me.Afdrukken = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Spelerslijst
        '
        Me.Spelerslijst.BackColor = System.Drawing.Color.Lime
        Me.Spelerslijst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Spelerslijst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Spelerslijst.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spelerslijst.Location = New System.Drawing.Point(-2, -1)
        Me.Spelerslijst.Name = "Spelerslijst"
        Me.Spelerslijst.Size = New System.Drawing.Size(171, 47)
        Me.Spelerslijst.TabIndex = 0
        Me.Spelerslijst.Text = "Spelerslijst"
        Me.Spelerslijst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(-1, 57)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ShortcutsEnabled = False
        Me.TextBox1.Size = New System.Drawing.Size(1287, 431)
        Me.TextBox1.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Control
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.ItemHeight = 31
        Me.ComboBox1.Location = New System.Drawing.Point(1015, 1)
        Me.ComboBox1.MaxDropDownItems = 16
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(272, 39)
        Me.ComboBox1.TabIndex = 7
        '
        'LijstKeuze
        '
        Me.LijstKeuze.BackColor = System.Drawing.Color.Yellow
        Me.LijstKeuze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LijstKeuze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LijstKeuze.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LijstKeuze.Location = New System.Drawing.Point(788, 7)
        Me.LijstKeuze.Name = "LijstKeuze"
        Me.LijstKeuze.Size = New System.Drawing.Size(236, 47)
        Me.LijstKeuze.TabIndex = 9
        Me.LijstKeuze.Text = "LijstKeuze"
        Me.LijstKeuze.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaarUitslagen
        '
        Me.NaarUitslagen.BackColor = System.Drawing.Color.Lime
        Me.NaarUitslagen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaarUitslagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaarUitslagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaarUitslagen.Location = New System.Drawing.Point(193, 1)
        Me.NaarUitslagen.Name = "NaarUitslagen"
        Me.NaarUitslagen.Size = New System.Drawing.Size(161, 47)
        Me.NaarUitslagen.TabIndex = 10
        Me.NaarUitslagen.Text = "Uitslagen"
        Me.NaarUitslagen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboboxTimer
        '
        Me.ComboboxTimer.Interval = 200
        '
        'Versturen
        '
        Me.Versturen.BackColor = System.Drawing.Color.Lime
        Me.Versturen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Versturen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Versturen.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Versturen.Location = New System.Drawing.Point(360, 1)
        Me.Versturen.Name = "Versturen"
        Me.Versturen.Size = New System.Drawing.Size(151, 47)
        Me.Versturen.TabIndex = 11
        Me.Versturen.Text = "Versturen"
        Me.Versturen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Afdrukken
        '
        Me.Afdrukken.BackColor = System.Drawing.Color.Lime
        Me.Afdrukken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Afdrukken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Afdrukken.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdrukken.Location = New System.Drawing.Point(537, 1)
        Me.Afdrukken.Name = "Afdrukken"
        Me.Afdrukken.Size = New System.Drawing.Size(151, 47)
        Me.Afdrukken.TabIndex = 12
        Me.Afdrukken.Text = "Afdrukken"
        Me.Afdrukken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalenScherm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1298, 524)
        Me.ControlBox = False
        Me.Controls.Add(Me.Afdrukken)
        Me.Controls.Add(Me.Versturen)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.NaarUitslagen)
        Me.Controls.Add(Me.LijstKeuze)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Spelerslijst)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TotalenScherm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Spelerslijst As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LijstKeuze As System.Windows.Forms.Label
    Friend WithEvents NaarUitslagen As System.Windows.Forms.Label
    Friend WithEvents ComboboxTimer As System.Windows.Forms.Timer
    Friend WithEvents Versturen As System.Windows.Forms.Label
    Friend WithEvents Afdrukken As System.Windows.Forms.Label
End Class
