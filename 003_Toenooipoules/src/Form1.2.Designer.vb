Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents InEenScorebordlijstPlaatsenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LijstnaamAanpassenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitScorebordInvoerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TeKiezenLijstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThuisploegEnTeKiezenLijstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoulesMakenVanDezeLijstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LijstThuisploegMakenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NamenInvoer As System.Windows.Forms.Button
    Friend WithEvents Links As System.Windows.Forms.Button
    Friend WithEvents Rechts As System.Windows.Forms.Button
    Friend WithEvents Namenlabel As System.Windows.Forms.Label
    Friend WithEvents Kader As System.Windows.Forms.Label
    Friend WithEvents DezeLijst As System.Windows.Forms.Button
    Friend WithEvents VrijspelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriebandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VrijspelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriebandToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSpelersDocumenenmapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Folder As System.Windows.Forms.Label
    Friend WithEvents AfdrukkenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents NieuweLijstMakenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SluitenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
