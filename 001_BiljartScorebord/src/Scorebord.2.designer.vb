Partial Class Scorebord
    Inherits System.Windows.Forms.Form


    Friend WithEvents BeurtenTimer As System.Windows.Forms.Timer
    Friend WithEvents SetP As System.Windows.Forms.Label
    Friend WithEvents SetPuntenA As System.Windows.Forms.Label
    Friend WithEvents SetpuntenB As System.Windows.Forms.Label
    Friend WithEvents VolgendeSetKnop As System.Windows.Forms.Button
    Friend WithEvents SetNr As System.Windows.Forms.Button
    Friend WithEvents SetStand As System.Windows.Forms.Button
    Friend WithEvents NumLockOffTimer As System.Windows.Forms.Timer
    Friend WithEvents NumLockOnTimer As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WaitToStartTimer As System.Windows.Forms.Timer
    Friend WithEvents TussenTimer As System.Windows.Forms.Timer
End Class
