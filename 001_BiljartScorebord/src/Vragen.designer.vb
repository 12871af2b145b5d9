<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vragen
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Nee = New System.Windows.Forms.Button
        Me.Ja = New System.Windows.Forms.Button
        Me.Achtergrond = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(627, 60)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Zeker wissen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Nee
        '
        Me.Nee.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Nee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Nee.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nee.Location = New System.Drawing.Point(370, 96)
        Me.Nee.Name = "Nee"
        Me.Nee.Size = New System.Drawing.Size(180, 61)
        Me.Nee.TabIndex = 8
        Me.Nee.TabStop = False
        Me.Nee.Text = "Nee"
        '
        'Ja
        '
        Me.Ja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ja.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ja.Location = New System.Drawing.Point(152, 96)
        Me.Ja.Name = "Ja"
        Me.Ja.Size = New System.Drawing.Size(180, 61)
        Me.Ja.TabIndex = 9
        Me.Ja.TabStop = False
        Me.Ja.Text = "Ja"
        '
        'Achtergrond
        '
        Me.Achtergrond.BackColor = System.Drawing.Color.Blue
        Me.Achtergrond.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Achtergrond.Location = New System.Drawing.Point(12, 3)
        Me.Achtergrond.Name = "Achtergrond"
        Me.Achtergrond.Size = New System.Drawing.Size(670, 292)
        Me.Achtergrond.TabIndex = 11
        Me.Achtergrond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vragen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(736, 315)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Nee)
        Me.Controls.Add(Me.Ja)
        Me.Controls.Add(Me.Achtergrond)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Vragen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Nee As System.Windows.Forms.Button
    Friend WithEvents Ja As System.Windows.Forms.Button
    Friend WithEvents Achtergrond As System.Windows.Forms.Label

End Class
