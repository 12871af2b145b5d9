Partial Class LijstInstellingen
    Inherits System.Windows.Forms.Form

    Friend WithEvents MTDriebandTSP As Label
    Friend WithEvents AndereTSP As Label
    Friend WithEvents Off2 As Label
    Friend WithEvents Off3 As Label
    Friend WithEvents Off4 As Label
    Friend WithEvents Off5 As Label
    Friend WithEvents Off6 As Label
    Friend WithEvents Off7 As Label
    Friend WithEvents Off8 As Label
    Friend WithEvents Off9 As Label
    Friend WithEvents TextlengteTest As Label
    Friend WithEvents ShotL1 As Label
    Friend WithEvents ShotOn1 As PictureBox
    Friend WithEvents ShotOn2 As PictureBox
    Friend WithEvents ShotL2 As Label
    Friend WithEvents ShotOn3 As PictureBox
    Friend WithEvents ShotL3 As Label
    Friend WithEvents ShotOn4 As PictureBox
    Friend WithEvents ShotL4 As Label
    Friend WithEvents ShotOn5 As PictureBox
    Friend WithEvents ShotL5 As Label
    Friend WithEvents ShotOn6 As PictureBox
    Friend WithEvents ShotL6 As Label
    Friend WithEvents ShotOn7 As PictureBox
    Friend WithEvents ShotL7 As Label
    Friend WithEvents ShotOn8 As PictureBox
    Friend WithEvents ShotL8 As Label
    Friend WithEvents ShotOn9 As PictureBox
    Friend WithEvents ShotL9 As Label
    Friend WithEvents BelBij5 As Label
    Friend WithEvents SetsAant As Label
    Friend WithEvents OffS As Label
    Friend WithEvents SetsMaxTSP As Label
    Friend WithEvents SetsMax As Label
    Friend WithEvents SetsNumBRT As NumericUpDown
    Friend WithEvents Sets As Label
    Friend WithEvents SetsNumAant As NumericUpDown
    Friend WithEvents OngelijkeB As Label
    Friend WithEvents Ongelijk As PictureBox
    Friend WithEvents ShotOn10 As PictureBox
    Friend WithEvents ShotL10 As Label
    Friend WithEvents BalWisselL As Label
    Friend WithEvents Balwissel As PictureBox
    Friend WithEvents ValueTimer As Timer
End Class
