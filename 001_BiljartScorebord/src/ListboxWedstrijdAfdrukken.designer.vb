<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListboxWedstrijdAfdrukken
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.WedstrijdLabel = New System.Windows.Forms.Label()
        Me.Sluiten = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 37
        Me.ListBox1.Location = New System.Drawing.Point(9, 75)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(1188, 226)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 14
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Control
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(960, 17)
        Me.ComboBox1.MaxDropDownItems = 16
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(240, 39)
        Me.ComboBox1.TabIndex = 16
        '
        'WedstrijdLabel
        '
        Me.WedstrijdLabel.BackColor = System.Drawing.Color.Transparent
        Me.WedstrijdLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.WedstrijdLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.WedstrijdLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.WedstrijdLabel.Location = New System.Drawing.Point(696, 16)
        Me.WedstrijdLabel.Name = "WedstrijdLabel"
        Me.WedstrijdLabel.Size = New System.Drawing.Size(238, 39)
        Me.WedstrijdLabel.TabIndex = 17
        Me.WedstrijdLabel.Text = "Wedstrijden van:"
        Me.WedstrijdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Lime
        Me.Sluiten.Cursor = System.Windows.Forms.Cursors.Default
        Me.Sluiten.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(24, 10)
        Me.Sluiten.Name = "Sluiten"
        Me.Sluiten.Size = New System.Drawing.Size(139, 50)
        Me.Sluiten.TabIndex = 15
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.UseVisualStyleBackColor = False
        '
        'ListboxWedstrijdAfdrukken
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(1227, 456)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.WedstrijdLabel)
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ListboxWedstrijdAfdrukken"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WedstrijdenAfdrukken"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents WedstrijdLabel As System.Windows.Forms.Label
    Friend WithEvents Sluiten As System.Windows.Forms.Button
End Class
