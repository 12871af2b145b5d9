<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AantalTespelenSets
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AantalTespelenSets))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Gelijke = New System.Windows.Forms.Label()
        Me.Ongelijke = New System.Windows.Forms.Label()
        Me.GelijkP = New System.Windows.Forms.PictureBox()
        Me.OngelijkP = New System.Windows.Forms.PictureBox()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GelijkP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OngelijkP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.Lime
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(422, 326)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(196, 75)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Sluiten"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(928, 425)
        Me.Label1.TabIndex = 1
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 90.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(29, 138)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(201, 139)
        Me.NumericUpDown1.TabIndex = 2
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(894, 81)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Set instellingen"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Gelijke
        '
        Me.Gelijke.BackColor = System.Drawing.Color.LightGray
        Me.Gelijke.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gelijke.ForeColor = System.Drawing.Color.Gray
        Me.Gelijke.Location = New System.Drawing.Point(266, 116)
        Me.Gelijke.Name = "Gelijke"
        Me.Gelijke.Size = New System.Drawing.Size(564, 81)
        Me.Gelijke.TabIndex = 4
        Me.Gelijke.Text = "Met nabeurt"
        Me.Gelijke.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ongelijke
        '
        Me.Ongelijke.BackColor = System.Drawing.Color.Cyan
        Me.Ongelijke.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ongelijke.ForeColor = System.Drawing.Color.Black
        Me.Ongelijke.Location = New System.Drawing.Point(266, 214)
        Me.Ongelijke.Name = "Ongelijke"
        Me.Ongelijke.Size = New System.Drawing.Size(564, 81)
        Me.Ongelijke.TabIndex = 5
        Me.Ongelijke.Text = "Zonder nabeurt"
        Me.Ongelijke.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GelijkP
        '
        Me.GelijkP.Image = CType(resources.GetObject("GelijkP.Image"), System.Drawing.Image)
        Me.GelijkP.Location = New System.Drawing.Point(842, 116)
        Me.GelijkP.Name = "GelijkP"
        Me.GelijkP.Size = New System.Drawing.Size(79, 81)
        Me.GelijkP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GelijkP.TabIndex = 75
        Me.GelijkP.TabStop = False
        '
        'OngelijkP
        '
        Me.OngelijkP.Image = CType(resources.GetObject("OngelijkP.Image"), System.Drawing.Image)
        Me.OngelijkP.Location = New System.Drawing.Point(840, 214)
        Me.OngelijkP.Name = "OngelijkP"
        Me.OngelijkP.Size = New System.Drawing.Size(79, 81)
        Me.OngelijkP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.OngelijkP.TabIndex = 76
        Me.OngelijkP.TabStop = False
        '
        'AantalTespelenSets
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(954, 461)
        Me.ControlBox = False
        Me.Controls.Add(Me.OngelijkP)
        Me.Controls.Add(Me.GelijkP)
        Me.Controls.Add(Me.Ongelijke)
        Me.Controls.Add(Me.Gelijke)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AantalTespelenSets"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AantalTespelenSets"
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GelijkP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OngelijkP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Gelijke As System.Windows.Forms.Label
    Friend WithEvents Ongelijke As System.Windows.Forms.Label
    Friend WithEvents GelijkP As System.Windows.Forms.PictureBox
    Friend WithEvents OngelijkP As System.Windows.Forms.PictureBox
End Class
