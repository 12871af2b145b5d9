<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAanmelding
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAanmelding))
        Me.TxtNaam = New System.Windows.Forms.TextBox()
        Me.BtnAnnuleren = New System.Windows.Forms.Button()
        Me.BtnAanmelden = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TxtNaam
        '
        Me.TxtNaam.Location = New System.Drawing.Point(86, 12)
        Me.TxtNaam.Name = "TxtNaam"
        Me.TxtNaam.Size = New System.Drawing.Size(305, 26)
        Me.TxtNaam.TabIndex = 0
        '
        'BtnAnnuleren
        '
        Me.BtnAnnuleren.Location = New System.Drawing.Point(12, 79)
        Me.BtnAnnuleren.Name = "BtnAnnuleren"
        Me.BtnAnnuleren.Size = New System.Drawing.Size(268, 78)
        Me.BtnAnnuleren.TabIndex = 2
        Me.BtnAnnuleren.Text = "Annuleren"
        Me.BtnAnnuleren.UseVisualStyleBackColor = True
        '
        'BtnAanmelden
        '
        Me.BtnAanmelden.Location = New System.Drawing.Point(286, 79)
        Me.BtnAanmelden.Name = "BtnAanmelden"
        Me.BtnAanmelden.Size = New System.Drawing.Size(105, 78)
        Me.BtnAanmelden.TabIndex = 7
        Me.BtnAanmelden.Text = "Aanmelden"
        Me.BtnAanmelden.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(86, 44)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(305, 26)
        Me.TxtEmail.TabIndex = 1
        '
        'FrmAanmelding
        '
        Me.AcceptButton = Me.BtnAanmelden
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuleren
        Me.ClientSize = New System.Drawing.Size(403, 168)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.BtnAanmelden)
        Me.Controls.Add(Me.BtnAnnuleren)
        Me.Controls.Add(Me.TxtNaam)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAanmelding"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aanmelding"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtNaam As TextBox
    Friend WithEvents BtnAnnuleren As Button
    Friend WithEvents BtnAanmelden As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TxtEmail As TextBox
End Class
