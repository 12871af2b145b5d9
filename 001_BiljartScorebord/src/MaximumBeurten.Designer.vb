<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaximumBeurten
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
        Me.Beurten = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.Label1.Text = "Maximum aantal beurten"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Name = "Label1"
        '
        'Beurten
        '
        Me.Beurten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Beurten.Location = New System.Drawing.Point(245, 90)
        Me.Beurten.Size = New System.Drawing.Size(160, 44)
        Me.Beurten.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.Beurten.TabIndex = 0
        Me.Beurten.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Beurten.Name = "Beurten"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 140)
        Me.Label2.Size = New System.Drawing.Size(640, 40)
        Me.Label2.Text = "0 = onbeperkt aantal beurten"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Name = "Label2"
        '
        'Okay
        '
        Me.Okay.BackColor = System.Drawing.Color.Aqua
        Me.Okay.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Okay.Location = New System.Drawing.Point(150, 190)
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
        Me.Annuleren.Location = New System.Drawing.Point(350, 190)
        Me.Annuleren.Size = New System.Drawing.Size(150, 50)
        Me.Annuleren.TabIndex = 2
        Me.Annuleren.Text = "Annuleren"
        Me.Annuleren.UseVisualStyleBackColor = False
        Me.Annuleren.Name = "Annuleren"
        '
        'MaximumBeurten
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(650, 260)
        Me.AcceptButton = Me.Okay
        Me.CancelButton = Me.Annuleren
        Me.Controls.Add(Me.Annuleren)
        Me.Controls.Add(Me.Okay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Beurten)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MaximumBeurten"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MaximumBeurten"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Beurten As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Okay As System.Windows.Forms.Button
    Friend WithEvents Annuleren As System.Windows.Forms.Button
End Class
