<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Waarschuwing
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Ja_Button = New System.Windows.Forms.Button()
        Me.Nee_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Rechts = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Links = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Ja_Button
        '
        Me.Ja_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ja_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Ja_Button.FlatAppearance.BorderSize = 4
        Me.Ja_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ja_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ja_Button.Location = New System.Drawing.Point(174, 208)
        Me.Ja_Button.Name = "Ja_Button"
        Me.Ja_Button.Size = New System.Drawing.Size(150, 70)
        Me.Ja_Button.TabIndex = 0
        Me.Ja_Button.Text = "Ja"
        Me.Ja_Button.UseVisualStyleBackColor = False
        '
        'Nee_Button
        '
        Me.Nee_Button.BackColor = System.Drawing.Color.Lime
        Me.Nee_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Nee_Button.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Nee_Button.FlatAppearance.BorderSize = 4
        Me.Nee_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Nee_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nee_Button.Location = New System.Drawing.Point(384, 208)
        Me.Nee_Button.Name = "Nee_Button"
        Me.Nee_Button.Size = New System.Drawing.Size(150, 70)
        Me.Nee_Button.TabIndex = 1
        Me.Nee_Button.Text = "Nee"
        Me.Nee_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(696, 55)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Niet afgewerkte wedstrijd gevonden"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Rechts
        '
        Me.Rechts.BackColor = System.Drawing.Color.White
        Me.Rechts.Location = New System.Drawing.Point(379, 203)
        Me.Rechts.Name = "Rechts"
        Me.Rechts.Size = New System.Drawing.Size(162, 80)
        Me.Rechts.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Yellow
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(696, 55)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Deze wedstrijd gaat definitief verloren"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Links
        '
        Me.Links.BackColor = System.Drawing.Color.White
        Me.Links.Location = New System.Drawing.Point(168, 201)
        Me.Links.Name = "Links"
        Me.Links.Size = New System.Drawing.Size(162, 80)
        Me.Links.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Yellow
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(696, 55)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Doorgaan?"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Waarschuwing
        '
        Me.AcceptButton = Me.Ja_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.CancelButton = Me.Nee_Button
        Me.ClientSize = New System.Drawing.Size(712, 315)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Nee_Button)
        Me.Controls.Add(Me.Ja_Button)
        Me.Controls.Add(Me.Links)
        Me.Controls.Add(Me.Rechts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Waarschuwing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Waarschuwing"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ja_Button As System.Windows.Forms.Button
    Friend WithEvents Nee_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Rechts As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Links As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
