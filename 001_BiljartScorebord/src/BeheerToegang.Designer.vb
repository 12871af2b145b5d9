<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BeheerToegang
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
        Me.Wachtwoord1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Wachtwoord2 = New System.Windows.Forms.TextBox()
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
        Me.Label1.Text = "Wachtwoord voor het beheer instellen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Aqua
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 90)
        Me.Label2.Size = New System.Drawing.Size(300, 44)
        Me.Label2.Text = "Wachtwoord"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Name = "Label2"
        '
        'Wachtwoord1
        '
        Me.Wachtwoord1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wachtwoord1.Location = New System.Drawing.Point(320, 90)
        Me.Wachtwoord1.Size = New System.Drawing.Size(320, 38)
        Me.Wachtwoord1.PasswordChar = "*"c
        Me.Wachtwoord1.TabIndex = 0
        Me.Wachtwoord1.Name = "Wachtwoord1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Aqua
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 140)
        Me.Label3.Size = New System.Drawing.Size(300, 44)
        Me.Label3.Text = "Herhaal wachtwoord"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Name = "Label3"
        '
        'Wachtwoord2
        '
        Me.Wachtwoord2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wachtwoord2.Location = New System.Drawing.Point(320, 140)
        Me.Wachtwoord2.Size = New System.Drawing.Size(320, 38)
        Me.Wachtwoord2.PasswordChar = "*"c
        Me.Wachtwoord2.TabIndex = 1
        Me.Wachtwoord2.Name = "Wachtwoord2"
        '
        'Okay
        '
        Me.Okay.BackColor = System.Drawing.Color.Aqua
        Me.Okay.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Okay.Location = New System.Drawing.Point(150, 210)
        Me.Okay.Size = New System.Drawing.Size(150, 50)
        Me.Okay.TabIndex = 2
        Me.Okay.Text = "Okay"
        Me.Okay.UseVisualStyleBackColor = False
        Me.Okay.Name = "Okay"
        '
        'Annuleren
        '
        Me.Annuleren.BackColor = System.Drawing.Color.Aqua
        Me.Annuleren.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annuleren.Location = New System.Drawing.Point(350, 210)
        Me.Annuleren.Size = New System.Drawing.Size(150, 50)
        Me.Annuleren.TabIndex = 3
        Me.Annuleren.Text = "Annuleren"
        Me.Annuleren.UseVisualStyleBackColor = False
        Me.Annuleren.Name = "Annuleren"
        '
        'BeheerToegang
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(650, 280)
        Me.AcceptButton = Me.Okay
        Me.CancelButton = Me.Annuleren
        Me.Controls.Add(Me.Annuleren)
        Me.Controls.Add(Me.Okay)
        Me.Controls.Add(Me.Wachtwoord2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Wachtwoord1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BeheerToegang"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "BeheerToegang"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Wachtwoord1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Wachtwoord2 As System.Windows.Forms.TextBox
    Friend WithEvents Okay As System.Windows.Forms.Button
    Friend WithEvents Annuleren As System.Windows.Forms.Button
End Class
