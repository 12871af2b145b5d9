<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Afbeelding = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'Afbeelding
        '
        Me.Afbeelding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Afbeelding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Afbeelding.Name = "Afbeelding"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'SplashScreen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(229, 229, 229)
        Me.ClientSize = New System.Drawing.Size(600, 340)
        Me.TopMost = True
        Me.Controls.Add(Me.Afbeelding)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SplashScreen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Afbeelding As System.Windows.Forms.PictureBox
End Class
