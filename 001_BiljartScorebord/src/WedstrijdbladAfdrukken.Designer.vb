<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WedstrijdbladAfdrukken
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
        Me.components = New System.ComponentModel.Container()
        Me.Afdrukknop = New System.Windows.Forms.Label()
        Me.Knippertimer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Sluiten = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Afdrukknop
        '
        Me.Afdrukknop.BackColor = System.Drawing.Color.Lime
        Me.Afdrukknop.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdrukknop.ForeColor = System.Drawing.Color.Black
        Me.Afdrukknop.Location = New System.Drawing.Point(12, 17)
        Me.Afdrukknop.Name = "Afdrukknop"
        Me.Afdrukknop.Size = New System.Drawing.Size(545, 59)
        Me.Afdrukknop.TabIndex = 1
        Me.Afdrukknop.Text = "Wedstrijdblad afdrukken"
        Me.Afdrukknop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Knippertimer
        '
        Me.Knippertimer.Interval = 1000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Yellow
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.ForeColor = System.Drawing.Color.Black
        Me.Sluiten.Location = New System.Drawing.Point(12, 92)
        Me.Sluiten.Name = "Sluiten"
        Me.Sluiten.Size = New System.Drawing.Size(542, 59)
        Me.Sluiten.TabIndex = 2
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintDocument1
        '
        '
        'PrintTimer
        '
        Me.PrintTimer.Interval = 1000
        '
        'StartTimer
        '
        '
        'WedstrijdbladAfdrukken
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(569, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.Afdrukknop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WedstrijdbladAfdrukken"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WedstrijdbladAfdrukken"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Afdrukknop As System.Windows.Forms.Label
    Friend WithEvents Knippertimer As System.Windows.Forms.Timer
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Sluiten As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintTimer As System.Windows.Forms.Timer
    Friend WithEvents StartTimer As System.Windows.Forms.Timer
End Class
