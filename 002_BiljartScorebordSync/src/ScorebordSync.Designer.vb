<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScorebordSync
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScorebordSync))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OkayKnop = New System.Windows.Forms.Button()
        Me.Dubbels = New System.Windows.Forms.Button()
        Me.AfdrukKnop = New System.Windows.Forms.Button()
        Me.PrintTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.AnnuleerKnop = New System.Windows.Forms.Button()
        Me.Titel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1314, 65)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selecteer Biljart scorebord backup bestand"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OkayKnop
        '
        Me.OkayKnop.BackColor = System.Drawing.Color.Lime
        Me.OkayKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkayKnop.Location = New System.Drawing.Point(64, 173)
        Me.OkayKnop.Name = "OkayKnop"
        Me.OkayKnop.Size = New System.Drawing.Size(289, 60)
        Me.OkayKnop.TabIndex = 2
        Me.OkayKnop.Text = "Selecteren"
        Me.OkayKnop.UseVisualStyleBackColor = False
        '
        'Dubbels
        '
        Me.Dubbels.BackColor = System.Drawing.Color.Lime
        Me.Dubbels.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dubbels.Location = New System.Drawing.Point(674, 173)
        Me.Dubbels.Name = "Dubbels"
        Me.Dubbels.Size = New System.Drawing.Size(289, 60)
        Me.Dubbels.TabIndex = 4
        Me.Dubbels.Text = "Check dubbels"
        Me.Dubbels.UseVisualStyleBackColor = False
        '
        'AfdrukKnop
        '
        Me.AfdrukKnop.BackColor = System.Drawing.Color.Lime
        Me.AfdrukKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfdrukKnop.Location = New System.Drawing.Point(1019, 173)
        Me.AfdrukKnop.Name = "AfdrukKnop"
        Me.AfdrukKnop.Size = New System.Drawing.Size(289, 60)
        Me.AfdrukKnop.TabIndex = 5
        Me.AfdrukKnop.Text = "Afdrukken"
        Me.AfdrukKnop.UseVisualStyleBackColor = False
        '
        'PrintTimer
        '
        Me.PrintTimer.Interval = 1000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'AnnuleerKnop
        '
        Me.AnnuleerKnop.BackColor = System.Drawing.Color.Lime
        Me.AnnuleerKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnuleerKnop.Location = New System.Drawing.Point(359, 173)
        Me.AnnuleerKnop.Name = "AnnuleerKnop"
        Me.AnnuleerKnop.Size = New System.Drawing.Size(289, 60)
        Me.AnnuleerKnop.TabIndex = 6
        Me.AnnuleerKnop.Text = "Annuleren"
        Me.AnnuleerKnop.UseVisualStyleBackColor = False
        '
        'Titel
        '
        Me.Titel.BackColor = System.Drawing.Color.Aqua
        Me.Titel.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Titel.Location = New System.Drawing.Point(12, 9)
        Me.Titel.Name = "Titel"
        Me.Titel.Size = New System.Drawing.Size(1314, 65)
        Me.Titel.TabIndex = 7
        Me.Titel.Text = "Wedstrijden vanuit een backup bestand invoeren"
        Me.Titel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScorebordSync
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1338, 265)
        Me.Controls.Add(Me.Titel)
        Me.Controls.Add(Me.AnnuleerKnop)
        Me.Controls.Add(Me.AfdrukKnop)
        Me.Controls.Add(Me.Dubbels)
        Me.Controls.Add(Me.OkayKnop)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ScorebordSync"
        Me.Text = "ScorebordSync"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents OkayKnop As Button
    Friend WithEvents Dubbels As Button
    Friend WithEvents AfdrukKnop As Button
    Friend WithEvents PrintTimer As Timer
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents AnnuleerKnop As Button
    Friend WithEvents Titel As Label
End Class
