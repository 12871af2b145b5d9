<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Selectie
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Met_Lijst = New System.Windows.Forms.Button()
        Me.Zonder = New System.Windows.Forms.Button()
        Me.Annuleren = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Met_Lijst
        '
        Me.Met_Lijst.BackColor = System.Drawing.Color.Yellow
        Me.Met_Lijst.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Met_Lijst.Location = New System.Drawing.Point(15, 20)
        Me.Met_Lijst.Name = "Met_Lijst"
        Me.Met_Lijst.Size = New System.Drawing.Size(386, 48)
        Me.Met_Lijst.TabIndex = 0
        Me.Met_Lijst.TabStop = False
        Me.Met_Lijst.Text = "Met contactgegevens"
        Me.Met_Lijst.UseVisualStyleBackColor = False
        '
        'Zonder
        '
        Me.Zonder.BackColor = System.Drawing.Color.Yellow
        Me.Zonder.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Zonder.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zonder.Location = New System.Drawing.Point(15, 82)
        Me.Zonder.Name = "Zonder"
        Me.Zonder.Size = New System.Drawing.Size(387, 48)
        Me.Zonder.TabIndex = 1
        Me.Zonder.TabStop = False
        Me.Zonder.Text = "Zonder contactgegevens"
        Me.Zonder.UseVisualStyleBackColor = False
        '
        'Annuleren
        '
        Me.Annuleren.BackColor = System.Drawing.Color.Yellow
        Me.Annuleren.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Annuleren.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annuleren.Location = New System.Drawing.Point(12, 146)
        Me.Annuleren.Name = "Annuleren"
        Me.Annuleren.Size = New System.Drawing.Size(387, 48)
        Me.Annuleren.TabIndex = 2
        Me.Annuleren.TabStop = False
        Me.Annuleren.Text = "Annuleren"
        Me.Annuleren.UseVisualStyleBackColor = False
        '
        'Selectie
        '
        Me.AcceptButton = Me.Met_Lijst
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.CancelButton = Me.Zonder
        Me.ClientSize = New System.Drawing.Size(418, 213)
        Me.Controls.Add(Me.Annuleren)
        Me.Controls.Add(Me.Zonder)
        Me.Controls.Add(Me.Met_Lijst)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Selectie"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selectie"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Met_Lijst As Button
    Friend WithEvents Zonder As Button
    Friend WithEvents Annuleren As Button
End Class
