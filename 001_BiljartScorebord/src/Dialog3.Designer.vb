<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog3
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Ja_Button = New System.Windows.Forms.Button()
        Me.Nee_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Size = New System.Drawing.Size(640, 54)
        Me.Label1.Text = "Er is een onafgewerkte wedstrijd"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Yellow
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 74)
        Me.Label2.Size = New System.Drawing.Size(640, 54)
        Me.Label2.Text = "Deze wedstrijd openen?"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Name = "Label2"
        '
        'Ja_Button
        '
        Me.Ja_Button.BackColor = System.Drawing.Color.Lime
        Me.Ja_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ja_Button.Location = New System.Drawing.Point(150, 160)
        Me.Ja_Button.Size = New System.Drawing.Size(150, 60)
        Me.Ja_Button.TabIndex = 0
        Me.Ja_Button.Text = "Ja"
        Me.Ja_Button.UseVisualStyleBackColor = False
        Me.Ja_Button.Name = "Ja_Button"
        '
        'Nee_Button
        '
        Me.Nee_Button.BackColor = System.Drawing.Color.Red
        Me.Nee_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nee_Button.Location = New System.Drawing.Point(350, 160)
        Me.Nee_Button.Size = New System.Drawing.Size(150, 60)
        Me.Nee_Button.TabIndex = 1
        Me.Nee_Button.Text = "Nee"
        Me.Nee_Button.UseVisualStyleBackColor = False
        Me.Nee_Button.Name = "Nee_Button"
        '
        'Dialog3
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(650, 240)
        Me.Controls.Add(Me.Nee_Button)
        Me.Controls.Add(Me.Ja_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog3"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Dialog3"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Ja_Button As System.Windows.Forms.Button
    Friend WithEvents Nee_Button As System.Windows.Forms.Button
End Class
