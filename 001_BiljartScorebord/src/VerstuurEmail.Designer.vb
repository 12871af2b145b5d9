<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VerstuurEmail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
        Me.EmailConfig = New System.Windows.Forms.Label()
        Me.Versturen = New System.Windows.Forms.Label()
        Me.Sluiten = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'EmailConfig
        '
        Me.EmailConfig.BackColor = System.Drawing.Color.DarkTurquoise
        Me.EmailConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EmailConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EmailConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailConfig.Location = New System.Drawing.Point(118, 192)
        Me.EmailConfig.Name = "EmailConfig"
        Me.EmailConfig.Size = New System.Drawing.Size(157, 25)
        Me.EmailConfig.TabIndex = 0
        Me.EmailConfig.Text = "Email-configuratie"
        Me.EmailConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Versturen
        '
        Me.Versturen.BackColor = System.Drawing.Color.Yellow
        Me.Versturen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Versturen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Versturen.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Versturen.Location = New System.Drawing.Point(12, 9)
        Me.Versturen.Name = "Versturen"
        Me.Versturen.Size = New System.Drawing.Size(461, 54)
        Me.Versturen.TabIndex = 1
        Me.Versturen.Text = "Uitslag versturen"
        Me.Versturen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Lime
        Me.Sluiten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sluiten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(12, 76)
        Me.Sluiten.Name = "Sluiten"
        Me.Sluiten.Size = New System.Drawing.Size(461, 54)
        Me.Sluiten.TabIndex = 2
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VerstuurEmail
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(485, 238)
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.Versturen)
        Me.Controls.Add(Me.EmailConfig)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VerstuurEmail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord Email"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EmailConfig As System.Windows.Forms.Label
    Friend WithEvents Versturen As System.Windows.Forms.Label
    Friend WithEvents Sluiten As System.Windows.Forms.Label
End Class
