<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPasw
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
        Me.PWText = New System.Windows.Forms.TextBox()
        Me.Okay = New System.Windows.Forms.Button()
        Me.Annuleren = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Size = New System.Drawing.Size(640, 54)
        Me.Label1.Text = "Wachtwoord beheer"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Name = "Label1"
        '
        'PWText
        '
        Me.PWText.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PWText.Location = New System.Drawing.Point(170, 90)
        Me.PWText.Size = New System.Drawing.Size(310, 44)
        Me.PWText.PasswordChar = "*"c
        Me.PWText.TabIndex = 0
        Me.PWText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PWText.Name = "PWText"
        '
        'Okay
        '
        Me.Okay.BackColor = System.Drawing.Color.Aqua
        Me.Okay.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Okay.Location = New System.Drawing.Point(150, 160)
        Me.Okay.Size = New System.Drawing.Size(150, 50)
        Me.Okay.TabIndex = 1
        Me.Okay.Text = "Okay"
        Me.Okay.UseVisualStyleBackColor = False
        Me.Okay.Name = "Okay"
        '
        'Annuleren
        '
        Me.Annuleren.BackColor = System.Drawing.Color.Aqua
        Me.Annuleren.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annuleren.Location = New System.Drawing.Point(350, 160)
        Me.Annuleren.Size = New System.Drawing.Size(150, 50)
        Me.Annuleren.TabIndex = 2
        Me.Annuleren.Text = "Annuleren"
        Me.Annuleren.UseVisualStyleBackColor = False
        Me.Annuleren.Name = "Annuleren"
        '
        'UserPasw
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(650, 230)
        Me.AcceptButton = Me.Okay
        Me.CancelButton = Me.Annuleren
        Me.Controls.Add(Me.Annuleren)
        Me.Controls.Add(Me.Okay)
        Me.Controls.Add(Me.PWText)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserPasw"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "UserPasw"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PWText As System.Windows.Forms.TextBox
    Friend WithEvents Okay As System.Windows.Forms.Button
    Friend WithEvents Annuleren As System.Windows.Forms.Button
End Class
