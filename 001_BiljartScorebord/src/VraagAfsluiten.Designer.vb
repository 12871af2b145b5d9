<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VraagAfsluiten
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ok = New System.Windows.Forms.Button()
        Me.Nee = New System.Windows.Forms.Button()
        Me.Links = New System.Windows.Forms.Label()
        Me.Rechts = New System.Windows.Forms.Label()
        Me.Backvenster = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-5, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(648, 75)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Wedstrijd afsluiten?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ok
        '
        Me.Ok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ok.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ok.ForeColor = System.Drawing.Color.Black
        Me.Ok.Location = New System.Drawing.Point(182, 141)
        Me.Ok.Name = "Ok"
        Me.Ok.Size = New System.Drawing.Size(169, 79)
        Me.Ok.TabIndex = 1
        Me.Ok.Text = "Ja"
        Me.Ok.UseVisualStyleBackColor = False
        '
        'Nee
        '
        Me.Nee.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Nee.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Nee.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Nee.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Nee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Nee.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nee.ForeColor = System.Drawing.Color.Black
        Me.Nee.Location = New System.Drawing.Point(495, 141)
        Me.Nee.Name = "Nee"
        Me.Nee.Size = New System.Drawing.Size(171, 79)
        Me.Nee.TabIndex = 2
        Me.Nee.Text = "Nee"
        Me.Nee.UseVisualStyleBackColor = False
        '
        'Links
        '
        Me.Links.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Links.BackColor = System.Drawing.Color.White
        Me.Links.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Links.Location = New System.Drawing.Point(171, 133)
        Me.Links.Name = "Links"
        Me.Links.Size = New System.Drawing.Size(193, 98)
        Me.Links.TabIndex = 0
        '
        'Rechts
        '
        Me.Rechts.BackColor = System.Drawing.Color.White
        Me.Rechts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rechts.Location = New System.Drawing.Point(484, 133)
        Me.Rechts.Name = "Rechts"
        Me.Rechts.Size = New System.Drawing.Size(197, 96)
        Me.Rechts.TabIndex = 0
        '
        'Backvenster
        '
        Me.Backvenster.BackColor = System.Drawing.Color.Blue
        Me.Backvenster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Backvenster.Location = New System.Drawing.Point(-32, 77)
        Me.Backvenster.Name = "Backvenster"
        Me.Backvenster.Size = New System.Drawing.Size(728, 170)
        Me.Backvenster.TabIndex = 5
        '
        'VraagAfsluiten
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Aqua
        Me.CancelButton = Me.Nee
        Me.ClientSize = New System.Drawing.Size(897, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.Nee)
        Me.Controls.Add(Me.Ok)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Links)
        Me.Controls.Add(Me.Rechts)
        Me.Controls.Add(Me.Backvenster)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VraagAfsluiten"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ok As System.Windows.Forms.Button
    Friend WithEvents Nee As System.Windows.Forms.Button
    Friend WithEvents Links As System.Windows.Forms.Label
    Friend WithEvents Rechts As System.Windows.Forms.Label
    Friend WithEvents Backvenster As System.Windows.Forms.Label
End Class
