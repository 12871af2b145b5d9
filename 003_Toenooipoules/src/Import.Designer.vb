<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Import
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Alles = New System.Windows.Forms.Button()
        Me.Deselect = New System.Windows.Forms.Button()
        Me.Aantal = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-33, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(506, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Selecteer / deselecteer  de namen met een muisklik"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.Color.Blue
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button.Location = New System.Drawing.Point(351, 229)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(150, 45)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.Blue
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.ForeColor = System.Drawing.Color.White
        Me.OK_Button.Location = New System.Drawing.Point(195, 229)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(150, 45)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Alles
        '
        Me.Alles.BackColor = System.Drawing.Color.Lime
        Me.Alles.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Alles.Location = New System.Drawing.Point(507, 229)
        Me.Alles.Name = "Alles"
        Me.Alles.Size = New System.Drawing.Size(260, 45)
        Me.Alles.TabIndex = 6
        Me.Alles.Text = "Alles selecteren"
        Me.Alles.UseVisualStyleBackColor = False
        '
        'Deselect
        '
        Me.Deselect.BackColor = System.Drawing.Color.Lime
        Me.Deselect.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Deselect.Location = New System.Drawing.Point(773, 229)
        Me.Deselect.Name = "Deselect"
        Me.Deselect.Size = New System.Drawing.Size(260, 45)
        Me.Deselect.TabIndex = 7
        Me.Deselect.Text = "Alles deselecteren"
        Me.Deselect.UseVisualStyleBackColor = False
        '
        'Aantal
        '
        Me.Aantal.BackColor = System.Drawing.Color.Lime
        Me.Aantal.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aantal.Location = New System.Drawing.Point(84, 229)
        Me.Aantal.Name = "Aantal"
        Me.Aantal.Size = New System.Drawing.Size(74, 45)
        Me.Aantal.TabIndex = 11
        Me.Aantal.Text = "0"
        Me.Aantal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1025, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.Aantal)
        Me.Controls.Add(Me.Deselect)
        Me.Controls.Add(Me.Alles)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Import"
        Me.Opacity = 0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Alles As System.Windows.Forms.Button
    Friend WithEvents Deselect As System.Windows.Forms.Button
    Friend WithEvents Aantal As System.Windows.Forms.Label
End Class
