Partial Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    Friend WithEvents KLVrij As Label
    Friend WithEvents KLNumVrij As NumericUpDown
    Friend WithEvents KLMaxVrij As Label
    Friend WithEvents KLMaxBand As Label
    Friend WithEvents KLNumBand As NumericUpDown
    Friend WithEvents KLBand As Label
    Friend WithEvents KLMaxKader As Label
    Friend WithEvents KLNumKader As NumericUpDown
    Friend WithEvents KLKader As Label
    Friend WithEvents KLMaxDrieband As Label
    Friend WithEvents KLNumDrieband As NumericUpDown
    Friend WithEvents KLDrieband As Label
    Friend WithEvents Sluiten As Label
    Friend WithEvents KnipperTimer As Timer
    Friend WithEvents Label10 As Label
    Friend WithEvents MTMaxDrieband As Label
    Friend WithEvents MTNumDrieband As NumericUpDown
    Friend WithEvents MTDrieband As Label
    Friend WithEvents MTMaxKader As Label
    Friend WithEvents MTNumKader As NumericUpDown
    Friend WithEvents MTKader As Label
    Friend WithEvents MTMaxBand As Label
    Friend WithEvents MTNumBand As NumericUpDown
    Friend WithEvents MTBand As Label
    Friend WithEvents MTMaxVrij As Label
    Friend WithEvents MTNumVrij As NumericUpDown
    Friend WithEvents MTVrij As Label
    Friend WithEvents AndereMax As Label
    Friend WithEvents AndereNum As NumericUpDown
    Friend WithEvents Andere As Label
    Friend WithEvents EditListName As Label
    Friend WithEvents KLVrijTSP As Label
    Friend WithEvents Off1 As Label
    Friend WithEvents KLBandTSP As Label
    Friend WithEvents KLKaderTSP As Label
    Friend WithEvents KlDriebandTSP As Label
    Friend WithEvents MTVrijTSP As Label
    Friend WithEvents MTBandTSP As Label
    Friend WithEvents MTKaderTSP As Label
End Class
