<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Afdrukkentotalen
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
        Me.Afdrukknop = New System.Windows.Forms.Button()
        Me.Annuleren = New System.Windows.Forms.Button()
        Me.KnipperTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintstartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.EindeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Afdrukknop
        '
        Me.Afdrukknop.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Afdrukknop.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdrukknop.Location = New System.Drawing.Point(12, 15)
        Me.Afdrukknop.Name = "Afdrukknop"
        Me.Afdrukknop.Size = New System.Drawing.Size(545, 80)
        Me.Afdrukknop.TabIndex = 0
        Me.Afdrukknop.Text = "Afdrukken"
        Me.Afdrukknop.UseVisualStyleBackColor = False
        '
        'Annuleren
        '
        Me.Annuleren.BackColor = System.Drawing.Color.LightBlue
        Me.Annuleren.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Annuleren.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annuleren.Location = New System.Drawing.Point(21, 115)
        Me.Annuleren.Name = "Annuleren"
        Me.Annuleren.Size = New System.Drawing.Size(536, 80)
        Me.Annuleren.TabIndex = 1
        Me.Annuleren.Text = "Annuleren"
        Me.Annuleren.UseVisualStyleBackColor = False
        '
        'KnipperTimer
        '
        Me.KnipperTimer.Interval = 1000
        '
        'PrintTimer
        '
        Me.PrintTimer.Interval = 1000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintstartTimer
        '
        Me.PrintstartTimer.Interval = 1000
        '
        'EindeTimer
        '
        Me.EindeTimer.Interval = 3000
        '
        'Afdrukkentotalen
        '
        Me.AcceptButton = Me.Afdrukknop
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Annuleren
        Me.ClientSize = New System.Drawing.Size(599, 219)
        Me.Controls.Add(Me.Annuleren)
        Me.Controls.Add(Me.Afdrukknop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Afdrukkentotalen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AfdrukkenTotalen"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Afdrukknop As System.Windows.Forms.Button
    Friend WithEvents Annuleren As System.Windows.Forms.Button
    Friend WithEvents KnipperTimer As System.Windows.Forms.Timer
    Friend WithEvents PrintTimer As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintstartTimer As System.Windows.Forms.Timer
    Friend WithEvents EindeTimer As System.Windows.Forms.Timer
End Class
