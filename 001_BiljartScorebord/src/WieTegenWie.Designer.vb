<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WieTegenWie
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
        Me.Speler = New System.Windows.Forms.Label()
        Me.Spelsoort = New System.Windows.Forms.Label()
        Me.Uitslagen = New System.Windows.Forms.ListBox()
        Me.Sluiten = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Speler
        '
        Me.Speler.BackColor = System.Drawing.Color.Yellow
        Me.Speler.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Speler.Location = New System.Drawing.Point(10, 10)
        Me.Speler.Size = New System.Drawing.Size(1080, 44)
        Me.Speler.Text = ""
        Me.Speler.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Speler.Name = "Speler"
        '
        'Spelsoort
        '
        Me.Spelsoort.BackColor = System.Drawing.Color.Aqua
        Me.Spelsoort.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spelsoort.Location = New System.Drawing.Point(10, 58)
        Me.Spelsoort.Size = New System.Drawing.Size(1080, 40)
        Me.Spelsoort.Text = ""
        Me.Spelsoort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Spelsoort.Name = "Spelsoort"
        '
        'Uitslagen
        '
        Me.Uitslagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Uitslagen.Location = New System.Drawing.Point(10, 105)
        Me.Uitslagen.Size = New System.Drawing.Size(1080, 520)
        Me.Uitslagen.TabStop = False
        Me.Uitslagen.Name = "Uitslagen"
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Red
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(400, 640)
        Me.Sluiten.Size = New System.Drawing.Size(300, 50)
        Me.Sluiten.TabIndex = 0
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.UseVisualStyleBackColor = False
        Me.Sluiten.Name = "Sluiten"
        '
        'WieTegenWie
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1100, 710)
        Me.CancelButton = Me.Sluiten
        Me.KeyPreview = True
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.Uitslagen)
        Me.Controls.Add(Me.Spelsoort)
        Me.Controls.Add(Me.Speler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WieTegenWie"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "WieTegenWie"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Speler As System.Windows.Forms.Label
    Friend WithEvents Spelsoort As System.Windows.Forms.Label
    Friend WithEvents Uitslagen As System.Windows.Forms.ListBox
    Friend WithEvents Sluiten As System.Windows.Forms.Button
End Class
