<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AfsluitenVraag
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
        Me.Nee = New System.Windows.Forms.Button()
        Me.Ja = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ann = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Nee
        '
        Me.Nee.BackColor = System.Drawing.Color.LightGray
        Me.Nee.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Nee.FlatAppearance.BorderColor = System.Drawing.Color.Aqua
        Me.Nee.FlatAppearance.BorderSize = 0
        Me.Nee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Nee.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nee.Location = New System.Drawing.Point(391, 123)
        Me.Nee.Name = "Nee"
        Me.Nee.Size = New System.Drawing.Size(171, 48)
        Me.Nee.TabIndex = 4
        Me.Nee.Text = "Nee"
        Me.Nee.UseVisualStyleBackColor = False
        '
        'Ja
        '
        Me.Ja.BackColor = System.Drawing.Color.LightGray
        Me.Ja.FlatAppearance.BorderColor = System.Drawing.Color.Aqua
        Me.Ja.FlatAppearance.BorderSize = 0
        Me.Ja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ja.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ja.Location = New System.Drawing.Point(16, 123)
        Me.Ja.Name = "Ja"
        Me.Ja.Size = New System.Drawing.Size(171, 48)
        Me.Ja.TabIndex = 3
        Me.Ja.Text = "Ja"
        Me.Ja.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Yellow
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(11, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(563, 39)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Bestand opslaan?"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(563, 38)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Bestand"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ann
        '
        Me.Ann.BackColor = System.Drawing.Color.LightGray
        Me.Ann.FlatAppearance.BorderColor = System.Drawing.Color.Aqua
        Me.Ann.FlatAppearance.BorderSize = 0
        Me.Ann.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ann.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ann.Location = New System.Drawing.Point(203, 123)
        Me.Ann.Name = "Ann"
        Me.Ann.Size = New System.Drawing.Size(171, 48)
        Me.Ann.TabIndex = 7
        Me.Ann.Text = "Annuleren"
        Me.Ann.UseVisualStyleBackColor = False
        '
        'AfsluitenVraag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(591, 200)
        Me.Controls.Add(Me.Ann)
        Me.Controls.Add(Me.Nee)
        Me.Controls.Add(Me.Ja)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AfsluitenVraag"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AfsluitenVraag"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Nee As System.Windows.Forms.Button
    Friend WithEvents Ja As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ann As System.Windows.Forms.Button
End Class
