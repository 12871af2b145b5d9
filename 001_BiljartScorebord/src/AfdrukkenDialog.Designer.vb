<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AfdrukkenDialog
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
        Me.LaatsteWedstrijd = New System.Windows.Forms.Button()
        Me.WedstrijdKiezen = New System.Windows.Forms.Button()
        Me.Printer = New System.Windows.Forms.Button()
        Me.Sluiten = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Size = New System.Drawing.Size(640, 54)
        Me.Label1.Text = "Afdrukken"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Name = "Label1"
        '
        'LaatsteWedstrijd
        '
        Me.LaatsteWedstrijd.BackColor = System.Drawing.Color.Lime
        Me.LaatsteWedstrijd.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaatsteWedstrijd.Location = New System.Drawing.Point(95, 90)
        Me.LaatsteWedstrijd.Size = New System.Drawing.Size(460, 60)
        Me.LaatsteWedstrijd.TabIndex = 0
        Me.LaatsteWedstrijd.Text = "Laatste wedstrijd"
        Me.LaatsteWedstrijd.UseVisualStyleBackColor = False
        Me.LaatsteWedstrijd.Name = "LaatsteWedstrijd"
        '
        'WedstrijdKiezen
        '
        Me.WedstrijdKiezen.BackColor = System.Drawing.Color.Lime
        Me.WedstrijdKiezen.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WedstrijdKiezen.Location = New System.Drawing.Point(95, 160)
        Me.WedstrijdKiezen.Size = New System.Drawing.Size(460, 60)
        Me.WedstrijdKiezen.TabIndex = 1
        Me.WedstrijdKiezen.Text = "Wedstrijd kiezen"
        Me.WedstrijdKiezen.UseVisualStyleBackColor = False
        Me.WedstrijdKiezen.Name = "WedstrijdKiezen"
        '
        'Printer
        '
        Me.Printer.BackColor = System.Drawing.Color.Aqua
        Me.Printer.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Printer.Location = New System.Drawing.Point(95, 230)
        Me.Printer.Size = New System.Drawing.Size(460, 60)
        Me.Printer.TabIndex = 2
        Me.Printer.Text = "Printer kiezen"
        Me.Printer.UseVisualStyleBackColor = False
        Me.Printer.Name = "Printer"
        '
        'Sluiten
        '
        Me.Sluiten.BackColor = System.Drawing.Color.Red
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(95, 300)
        Me.Sluiten.Size = New System.Drawing.Size(460, 60)
        Me.Sluiten.TabIndex = 3
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.UseVisualStyleBackColor = False
        Me.Sluiten.Name = "Sluiten"
        '
        'AfdrukkenDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(650, 380)
        Me.CancelButton = Me.Sluiten
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.Printer)
        Me.Controls.Add(Me.WedstrijdKiezen)
        Me.Controls.Add(Me.LaatsteWedstrijd)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AfdrukkenDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AfdrukkenDialog"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LaatsteWedstrijd As System.Windows.Forms.Button
    Friend WithEvents WedstrijdKiezen As System.Windows.Forms.Button
    Friend WithEvents Printer As System.Windows.Forms.Button
    Friend WithEvents Sluiten As System.Windows.Forms.Button
End Class
