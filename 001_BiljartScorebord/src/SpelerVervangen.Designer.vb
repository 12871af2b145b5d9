<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpelerVervangen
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TeVervangA = New System.Windows.Forms.Label()
        Me.TevervangenspelerA = New System.Windows.Forms.Label()
        Me.Vervangdoor = New System.Windows.Forms.Label()
        Me.Vervangendoorspeler = New System.Windows.Forms.Label()
        Me.TeVervangTSPA = New System.Windows.Forms.Label()
        Me.VervangPunten = New System.Windows.Forms.Label()
        Me.TeVervangTSPB = New System.Windows.Forms.Label()
        Me.TevervangenspelerB = New System.Windows.Forms.Label()
        Me.TeVervangB = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OK_Button.FlatAppearance.BorderSize = 0
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(146, 345)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(186, 74)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Okay"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatAppearance.BorderSize = 0
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(417, 345)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(186, 74)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annuleren"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'TeVervangA
        '
        Me.TeVervangA.BackColor = System.Drawing.Color.Yellow
        Me.TeVervangA.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeVervangA.Location = New System.Drawing.Point(29, 87)
        Me.TeVervangA.Name = "TeVervangA"
        Me.TeVervangA.Size = New System.Drawing.Size(237, 48)
        Me.TeVervangA.TabIndex = 2
        Me.TeVervangA.Text = "Speler"
        Me.TeVervangA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TevervangenspelerA
        '
        Me.TevervangenspelerA.BackColor = System.Drawing.Color.Yellow
        Me.TevervangenspelerA.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TevervangenspelerA.Location = New System.Drawing.Point(289, 87)
        Me.TevervangenspelerA.Name = "TevervangenspelerA"
        Me.TevervangenspelerA.Size = New System.Drawing.Size(346, 48)
        Me.TevervangenspelerA.TabIndex = 3
        Me.TevervangenspelerA.Text = "Speler"
        Me.TevervangenspelerA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vervangdoor
        '
        Me.Vervangdoor.BackColor = System.Drawing.Color.Yellow
        Me.Vervangdoor.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vervangdoor.Location = New System.Drawing.Point(29, 210)
        Me.Vervangdoor.Name = "Vervangdoor"
        Me.Vervangdoor.Size = New System.Drawing.Size(237, 48)
        Me.Vervangdoor.TabIndex = 4
        Me.Vervangdoor.Text = "Vervangen door"
        Me.Vervangdoor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vervangendoorspeler
        '
        Me.Vervangendoorspeler.BackColor = System.Drawing.Color.Yellow
        Me.Vervangendoorspeler.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vervangendoorspeler.Location = New System.Drawing.Point(289, 210)
        Me.Vervangendoorspeler.Name = "Vervangendoorspeler"
        Me.Vervangendoorspeler.Size = New System.Drawing.Size(346, 48)
        Me.Vervangendoorspeler.TabIndex = 5
        Me.Vervangendoorspeler.Text = "Speler"
        Me.Vervangendoorspeler.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TeVervangTSPA
        '
        Me.TeVervangTSPA.BackColor = System.Drawing.Color.Yellow
        Me.TeVervangTSPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeVervangTSPA.Location = New System.Drawing.Point(665, 87)
        Me.TeVervangTSPA.Name = "TeVervangTSPA"
        Me.TeVervangTSPA.Size = New System.Drawing.Size(84, 48)
        Me.TeVervangTSPA.TabIndex = 6
        Me.TeVervangTSPA.Text = "TSP"
        Me.TeVervangTSPA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VervangPunten
        '
        Me.VervangPunten.BackColor = System.Drawing.Color.Yellow
        Me.VervangPunten.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangPunten.Location = New System.Drawing.Point(665, 210)
        Me.VervangPunten.Name = "VervangPunten"
        Me.VervangPunten.Size = New System.Drawing.Size(88, 48)
        Me.VervangPunten.TabIndex = 7
        Me.VervangPunten.Text = "TSP"
        Me.VervangPunten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TeVervangTSPB
        '
        Me.TeVervangTSPB.BackColor = System.Drawing.Color.Yellow
        Me.TeVervangTSPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeVervangTSPB.Location = New System.Drawing.Point(663, 149)
        Me.TeVervangTSPB.Name = "TeVervangTSPB"
        Me.TeVervangTSPB.Size = New System.Drawing.Size(84, 48)
        Me.TeVervangTSPB.TabIndex = 10
        Me.TeVervangTSPB.Text = "TSP"
        Me.TeVervangTSPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TevervangenspelerB
        '
        Me.TevervangenspelerB.BackColor = System.Drawing.Color.Yellow
        Me.TevervangenspelerB.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TevervangenspelerB.Location = New System.Drawing.Point(287, 149)
        Me.TevervangenspelerB.Name = "TevervangenspelerB"
        Me.TevervangenspelerB.Size = New System.Drawing.Size(346, 48)
        Me.TevervangenspelerB.TabIndex = 9
        Me.TevervangenspelerB.Text = "Speler"
        Me.TevervangenspelerB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TeVervangB
        '
        Me.TeVervangB.BackColor = System.Drawing.Color.Yellow
        Me.TeVervangB.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeVervangB.Location = New System.Drawing.Point(27, 149)
        Me.TeVervangB.Name = "TeVervangB"
        Me.TeVervangB.Size = New System.Drawing.Size(237, 48)
        Me.TeVervangB.TabIndex = 8
        Me.TeVervangB.Text = "Speler"
        Me.TeVervangB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Aqua
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(76, 270)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(651, 48)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Klik op de te vervangen spelersnaam"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Aqua
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(714, 48)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Speler vervangen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SpelerVervangen
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(774, 450)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TeVervangTSPB)
        Me.Controls.Add(Me.TevervangenspelerB)
        Me.Controls.Add(Me.TeVervangB)
        Me.Controls.Add(Me.VervangPunten)
        Me.Controls.Add(Me.TeVervangTSPA)
        Me.Controls.Add(Me.Vervangendoorspeler)
        Me.Controls.Add(Me.Vervangdoor)
        Me.Controls.Add(Me.TevervangenspelerA)
        Me.Controls.Add(Me.TeVervangA)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SpelerVervangen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SpelerVervangen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TeVervangA As System.Windows.Forms.Label
    Friend WithEvents TevervangenspelerA As System.Windows.Forms.Label
    Friend WithEvents Vervangdoor As System.Windows.Forms.Label
    Friend WithEvents Vervangendoorspeler As System.Windows.Forms.Label
    Friend WithEvents TeVervangTSPA As System.Windows.Forms.Label
    Friend WithEvents VervangPunten As System.Windows.Forms.Label
    Friend WithEvents TeVervangTSPB As System.Windows.Forms.Label
    Friend WithEvents TevervangenspelerB As System.Windows.Forms.Label
    Friend WithEvents TeVervangB As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
