Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Notitie: de volgende procedure is vereist voor de Windows Form-Ontwerper
    'Deze kan worden aangepast met de Windows Form-Ontwerper.  
    'Pas deze niet aan met de code-editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListBox1 = New WielListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ListBox2 = New WielListBox()
        Me.ListBox3 = New WielListBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BestandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpslaanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpslaanAlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeselecteerdeSpelerVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeselecteerdeSpelersnaamAanpassenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GelecteerdeContactgegevensAanpassenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NamenCheckenInEenAndereLijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NamenInEenScorebordLijstPlaatsenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InEenScorebordlijstPlaatsenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeKiezenLijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThuisploegEnTeKiezenLijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VrijspelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriebandToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitScorebordInvoerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitAndereLijstImpoterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LijstVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LijstnaamAanpassenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LijstThuisploegMakenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VrijspelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriebandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfdrukkenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NieuweLijstMakenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeegmakenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PoulesMakenVanDezeLijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenSpelersDocumenenmapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SluitenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalPerPoule = New System.Windows.Forms.TextBox()
        Me.Naam = New System.Windows.Forms.Label()
        Me.TSP = New System.Windows.Forms.Label()
        Me.Contact = New System.Windows.Forms.Label()
        Me.AantalPP = New System.Windows.Forms.Label()
        Me.ToevoegKnop = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SpelerVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NaamAanpassenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Openbestand = New System.Windows.Forms.Label()
        Me.ErrorTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NiewBestandOpenenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DubbelOfContact = New System.Windows.Forms.Timer(Me.components)
        Me.AantalInlijstLabel = New System.Windows.Forms.Label()
        Me.AantalInLijst = New System.Windows.Forms.Label()
        Me.ScrollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Scherm1 = New System.Windows.Forms.Label()
        Me.Scherm2 = New System.Windows.Forms.Label()
        Me.Scherm3 = New System.Windows.Forms.Label()
        Me.NamenInvoer = New System.Windows.Forms.Button()
        Me.Links = New System.Windows.Forms.Button()
        Me.Rechts = New System.Windows.Forms.Button()
        Me.Namenlabel = New System.Windows.Forms.Label()
        Me.Kader = New System.Windows.Forms.Label()
        Me.DezeLijst = New System.Windows.Forms.Button()
        Me.Folder = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.ColumnWidth = 100
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 31
        Me.ListBox1.Location = New System.Drawing.Point(12, 193)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox1.Size = New System.Drawing.Size(440, 155)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        Me.ListBox1.UseTabStops = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 149)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox1.MaxLength = 200
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(440, 38)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(458, 149)
        Me.TextBox2.MaxLength = 3
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(114, 38)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ListBox2
        '
        Me.ListBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox2.ColumnWidth = 100
        Me.ListBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormatString = "N0"
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 31
        Me.ListBox2.Location = New System.Drawing.Point(458, 193)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(114, 155)
        Me.ListBox2.TabIndex = 0
        Me.ListBox2.TabStop = False
        Me.ListBox2.UseTabStops = False
        '
        'ListBox3
        '
        Me.ListBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox3.ColumnWidth = 100
        Me.ListBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 31
        Me.ListBox3.Location = New System.Drawing.Point(578, 193)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(266, 155)
        Me.ListBox3.TabIndex = 0
        Me.ListBox3.TabStop = False
        Me.ListBox3.UseTabStops = False
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(578, 149)
        Me.TextBox3.MaxLength = 230
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(266, 38)
        Me.TextBox3.TabIndex = 5
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BestandToolStripMenuItem, Me.SluitenToolStripMenuItem1, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MaximumSize = New System.Drawing.Size(300, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(300, 38)
        Me.MenuStrip1.Stretch = False
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BestandToolStripMenuItem
        '
        Me.BestandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpslaanToolStripMenuItem, Me.OpslaanAlsToolStripMenuItem, Me.OpenenToolStripMenuItem, Me.SluitenToolStripMenuItem, Me.GeselecteerdeSpelerVerwijderenToolStripMenuItem, Me.GeselecteerdeSpelersnaamAanpassenToolStripMenuItem, Me.GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem, Me.GelecteerdeContactgegevensAanpassenToolStripMenuItem, Me.NamenCheckenInEenAndereLijstToolStripMenuItem, Me.NamenInEenScorebordLijstPlaatsenToolStripMenuItem, Me.LijstVerwijderenToolStripMenuItem, Me.PoulesMakenVanDezeLijstToolStripMenuItem, Me.OpenSpelersDocumenenmapToolStripMenuItem})
        Me.BestandToolStripMenuItem.Name = "BestandToolStripMenuItem"
        Me.BestandToolStripMenuItem.Size = New System.Drawing.Size(61, 34)
        Me.BestandToolStripMenuItem.Text = "Lijst"
        '
        'OpslaanToolStripMenuItem
        '
        Me.OpslaanToolStripMenuItem.Name = "OpslaanToolStripMenuItem"
        Me.OpslaanToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.OpslaanToolStripMenuItem.Text = "Opslaan"
        '
        'OpslaanAlsToolStripMenuItem
        '
        Me.OpslaanAlsToolStripMenuItem.Name = "OpslaanAlsToolStripMenuItem"
        Me.OpslaanAlsToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.OpslaanAlsToolStripMenuItem.Text = "Opslaan als"
        '
        'OpenenToolStripMenuItem
        '
        Me.OpenenToolStripMenuItem.Name = "OpenenToolStripMenuItem"
        Me.OpenenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.OpenenToolStripMenuItem.Text = "Openen"
        '
        'SluitenToolStripMenuItem
        '
        Me.SluitenToolStripMenuItem.Name = "SluitenToolStripMenuItem"
        Me.SluitenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.SluitenToolStripMenuItem.Text = "Sluiten"
        '
        'GeselecteerdeSpelerVerwijderenToolStripMenuItem
        '
        Me.GeselecteerdeSpelerVerwijderenToolStripMenuItem.Name = "GeselecteerdeSpelerVerwijderenToolStripMenuItem"
        Me.GeselecteerdeSpelerVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.GeselecteerdeSpelerVerwijderenToolStripMenuItem.Text = "Geselecteerde speler verwijderen"
        '
        'GeselecteerdeSpelersnaamAanpassenToolStripMenuItem
        '
        Me.GeselecteerdeSpelersnaamAanpassenToolStripMenuItem.Name = "GeselecteerdeSpelersnaamAanpassenToolStripMenuItem"
        Me.GeselecteerdeSpelersnaamAanpassenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.GeselecteerdeSpelersnaamAanpassenToolStripMenuItem.Text = "Geselecteerde spelersnaam aanpassen"
        '
        'GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem
        '
        Me.GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem.Name = "GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem"
        Me.GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.GeselecteerdeTeSpelenPuntenAanpassenToolStripMenuItem.Text = "Geselecteerde te spelen punten aanpassen"
        '
        'GelecteerdeContactgegevensAanpassenToolStripMenuItem
        '
        Me.GelecteerdeContactgegevensAanpassenToolStripMenuItem.Name = "GelecteerdeContactgegevensAanpassenToolStripMenuItem"
        Me.GelecteerdeContactgegevensAanpassenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.GelecteerdeContactgegevensAanpassenToolStripMenuItem.Text = "Gelecteerde contactgegevens aanpassen"
        '
        'NamenCheckenInEenAndereLijstToolStripMenuItem
        '
        Me.NamenCheckenInEenAndereLijstToolStripMenuItem.Name = "NamenCheckenInEenAndereLijstToolStripMenuItem"
        Me.NamenCheckenInEenAndereLijstToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.NamenCheckenInEenAndereLijstToolStripMenuItem.Text = "Dubbele namen checken in een andere lijst"
        '
        'NamenInEenScorebordLijstPlaatsenToolStripMenuItem
        '
        Me.NamenInEenScorebordLijstPlaatsenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InEenScorebordlijstPlaatsenToolStripMenuItem, Me.UitScorebordInvoerenToolStripMenuItem, Me.UitAndereLijstImpoterenToolStripMenuItem})
        Me.NamenInEenScorebordLijstPlaatsenToolStripMenuItem.Name = "NamenInEenScorebordLijstPlaatsenToolStripMenuItem"
        Me.NamenInEenScorebordLijstPlaatsenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.NamenInEenScorebordLijstPlaatsenToolStripMenuItem.Text = "Namen"
        '
        'InEenScorebordlijstPlaatsenToolStripMenuItem
        '
        Me.InEenScorebordlijstPlaatsenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TeKiezenLijstToolStripMenuItem, Me.ThuisploegEnTeKiezenLijstToolStripMenuItem})
        Me.InEenScorebordlijstPlaatsenToolStripMenuItem.Name = "InEenScorebordlijstPlaatsenToolStripMenuItem"
        Me.InEenScorebordlijstPlaatsenToolStripMenuItem.Size = New System.Drawing.Size(324, 34)
        Me.InEenScorebordlijstPlaatsenToolStripMenuItem.Text = "In het scorebord invoeren"
        '
        'TeKiezenLijstToolStripMenuItem
        '
        Me.TeKiezenLijstToolStripMenuItem.Name = "TeKiezenLijstToolStripMenuItem"
        Me.TeKiezenLijstToolStripMenuItem.Size = New System.Drawing.Size(331, 34)
        Me.TeKiezenLijstToolStripMenuItem.Text = "Deze lijst"
        '
        'ThuisploegEnTeKiezenLijstToolStripMenuItem
        '
        Me.ThuisploegEnTeKiezenLijstToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VrijspelToolStripMenuItem1, Me.DriebandToolStripMenuItem1})
        Me.ThuisploegEnTeKiezenLijstToolStripMenuItem.Name = "ThuisploegEnTeKiezenLijstToolStripMenuItem"
        Me.ThuisploegEnTeKiezenLijstToolStripMenuItem.Size = New System.Drawing.Size(331, 34)
        Me.ThuisploegEnTeKiezenLijstToolStripMenuItem.Text = "Deze lijst en de thuisploeg"
        '
        'VrijspelToolStripMenuItem1
        '
        Me.VrijspelToolStripMenuItem1.Name = "VrijspelToolStripMenuItem1"
        Me.VrijspelToolStripMenuItem1.Size = New System.Drawing.Size(234, 34)
        Me.VrijspelToolStripMenuItem1.Text = "Bezoekers links"
        '
        'DriebandToolStripMenuItem1
        '
        Me.DriebandToolStripMenuItem1.Name = "DriebandToolStripMenuItem1"
        Me.DriebandToolStripMenuItem1.Size = New System.Drawing.Size(234, 34)
        Me.DriebandToolStripMenuItem1.Text = "Thuisploeg links"
        '
        'UitScorebordInvoerenToolStripMenuItem
        '
        Me.UitScorebordInvoerenToolStripMenuItem.Name = "UitScorebordInvoerenToolStripMenuItem"
        Me.UitScorebordInvoerenToolStripMenuItem.Size = New System.Drawing.Size(324, 34)
        Me.UitScorebordInvoerenToolStripMenuItem.Text = "Uit scorebord ophalen"
        '
        'UitAndereLijstImpoterenToolStripMenuItem
        '
        Me.UitAndereLijstImpoterenToolStripMenuItem.Name = "UitAndereLijstImpoterenToolStripMenuItem"
        Me.UitAndereLijstImpoterenToolStripMenuItem.Size = New System.Drawing.Size(324, 34)
        Me.UitAndereLijstImpoterenToolStripMenuItem.Text = "Uit andere lijst invoeren"
        '
        'LijstVerwijderenToolStripMenuItem
        '
        Me.LijstVerwijderenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LijstnaamAanpassenToolStripMenuItem1, Me.LijstThuisploegMakenToolStripMenuItem, Me.AfdrukkenToolStripMenuItem, Me.NieuweLijstMakenToolStripMenuItem, Me.LeegmakenToolStripMenuItem, Me.VerwijderenToolStripMenuItem})
        Me.LijstVerwijderenToolStripMenuItem.Name = "LijstVerwijderenToolStripMenuItem"
        Me.LijstVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.LijstVerwijderenToolStripMenuItem.Text = "Lijst"
        '
        'LijstnaamAanpassenToolStripMenuItem1
        '
        Me.LijstnaamAanpassenToolStripMenuItem1.Name = "LijstnaamAanpassenToolStripMenuItem1"
        Me.LijstnaamAanpassenToolStripMenuItem1.Size = New System.Drawing.Size(297, 34)
        Me.LijstnaamAanpassenToolStripMenuItem1.Text = "Lijstnaam aanpassen"
        '
        'LijstThuisploegMakenToolStripMenuItem
        '
        Me.LijstThuisploegMakenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VrijspelToolStripMenuItem, Me.DriebandToolStripMenuItem})
        Me.LijstThuisploegMakenToolStripMenuItem.Name = "LijstThuisploegMakenToolStripMenuItem"
        Me.LijstThuisploegMakenToolStripMenuItem.Size = New System.Drawing.Size(297, 34)
        Me.LijstThuisploegMakenToolStripMenuItem.Text = "Lijst Thuisploeg maken"
        '
        'VrijspelToolStripMenuItem
        '
        Me.VrijspelToolStripMenuItem.Name = "VrijspelToolStripMenuItem"
        Me.VrijspelToolStripMenuItem.Size = New System.Drawing.Size(277, 34)
        Me.VrijspelToolStripMenuItem.Text = "Thuisploeg-vrijspel"
        '
        'DriebandToolStripMenuItem
        '
        Me.DriebandToolStripMenuItem.Name = "DriebandToolStripMenuItem"
        Me.DriebandToolStripMenuItem.Size = New System.Drawing.Size(277, 34)
        Me.DriebandToolStripMenuItem.Text = "Thuisploeg-drieband"
        '
        'AfdrukkenToolStripMenuItem
        '
        Me.AfdrukkenToolStripMenuItem.Name = "AfdrukkenToolStripMenuItem"
        Me.AfdrukkenToolStripMenuItem.Size = New System.Drawing.Size(297, 34)
        Me.AfdrukkenToolStripMenuItem.Text = "Spelerslijst afdrukken"
        '
        'NieuweLijstMakenToolStripMenuItem
        '
        Me.NieuweLijstMakenToolStripMenuItem.Name = "NieuweLijstMakenToolStripMenuItem"
        Me.NieuweLijstMakenToolStripMenuItem.Size = New System.Drawing.Size(297, 34)
        Me.NieuweLijstMakenToolStripMenuItem.Text = "Nieuwe lijst maken"
        '
        'LeegmakenToolStripMenuItem
        '
        Me.LeegmakenToolStripMenuItem.Name = "LeegmakenToolStripMenuItem"
        Me.LeegmakenToolStripMenuItem.Size = New System.Drawing.Size(297, 34)
        Me.LeegmakenToolStripMenuItem.Text = "Leegmaken"
        '
        'VerwijderenToolStripMenuItem
        '
        Me.VerwijderenToolStripMenuItem.Name = "VerwijderenToolStripMenuItem"
        Me.VerwijderenToolStripMenuItem.Size = New System.Drawing.Size(297, 34)
        Me.VerwijderenToolStripMenuItem.Text = "Verwijderen"
        '
        'PoulesMakenVanDezeLijstToolStripMenuItem
        '
        Me.PoulesMakenVanDezeLijstToolStripMenuItem.Name = "PoulesMakenVanDezeLijstToolStripMenuItem"
        Me.PoulesMakenVanDezeLijstToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.PoulesMakenVanDezeLijstToolStripMenuItem.Text = "Poules maken van deze lijst"
        '
        'OpenSpelersDocumenenmapToolStripMenuItem
        '
        Me.OpenSpelersDocumenenmapToolStripMenuItem.Name = "OpenSpelersDocumenenmapToolStripMenuItem"
        Me.OpenSpelersDocumenenmapToolStripMenuItem.Size = New System.Drawing.Size(486, 34)
        Me.OpenSpelersDocumenenmapToolStripMenuItem.Text = "Open spelers documentenmap"
        '
        'SluitenToolStripMenuItem1
        '
        Me.SluitenToolStripMenuItem1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SluitenToolStripMenuItem1.Image = My.Resources.Resources.Close
        Me.SluitenToolStripMenuItem1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SluitenToolStripMenuItem1.Name = "SluitenToolStripMenuItem1"
        Me.SluitenToolStripMenuItem1.Size = New System.Drawing.Size(104, 34)
        Me.SluitenToolStripMenuItem1.Text = "Sluiten"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(68, 34)
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'AantalPerPoule
        '
        Me.AantalPerPoule.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AantalPerPoule.Location = New System.Drawing.Point(323, 48)
        Me.AantalPerPoule.Name = "AantalPerPoule"
        Me.AantalPerPoule.Size = New System.Drawing.Size(114, 38)
        Me.AantalPerPoule.TabIndex = 0
        Me.AantalPerPoule.TabStop = False
        Me.AantalPerPoule.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Naam
        '
        Me.Naam.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Naam.Location = New System.Drawing.Point(192, 109)
        Me.Naam.Name = "Naam"
        Me.Naam.Size = New System.Drawing.Size(86, 31)
        Me.Naam.TabIndex = 8
        Me.Naam.Text = "Naam"
        Me.Naam.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TSP
        '
        Me.TSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP.Location = New System.Drawing.Point(480, 109)
        Me.TSP.Name = "TSP"
        Me.TSP.Size = New System.Drawing.Size(67, 31)
        Me.TSP.TabIndex = 9
        Me.TSP.Text = "TSP"
        Me.TSP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Contact
        '
        Me.Contact.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Contact.ForeColor = System.Drawing.Color.Black
        Me.Contact.Location = New System.Drawing.Point(650, 109)
        Me.Contact.Name = "Contact"
        Me.Contact.Size = New System.Drawing.Size(257, 31)
        Me.Contact.TabIndex = 10
        Me.Contact.Text = "Contactgegevens"
        Me.Contact.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AantalPP
        '
        Me.AantalPP.AutoSize = True
        Me.AantalPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AantalPP.Location = New System.Drawing.Point(12, 48)
        Me.AantalPP.Name = "AantalPP"
        Me.AantalPP.Size = New System.Drawing.Size(305, 31)
        Me.AantalPP.TabIndex = 11
        Me.AantalPP.Text = "Aantal spelers per poule"
        '
        'ToevoegKnop
        '
        Me.ToevoegKnop.BackColor = System.Drawing.Color.Gainsboro
        Me.ToevoegKnop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ToevoegKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToevoegKnop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToevoegKnop.Location = New System.Drawing.Point(856, 147)
        Me.ToevoegKnop.Name = "ToevoegKnop"
        Me.ToevoegKnop.Size = New System.Drawing.Size(179, 45)
        Me.ToevoegKnop.TabIndex = 0
        Me.ToevoegKnop.TabStop = False
        Me.ToevoegKnop.Text = "Toevoegen"
        Me.ToevoegKnop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToevoegKnop.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpelerVerwijderenToolStripMenuItem, Me.NaamAanpassenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(256, 72)
        '
        'SpelerVerwijderenToolStripMenuItem
        '
        Me.SpelerVerwijderenToolStripMenuItem.Name = "SpelerVerwijderenToolStripMenuItem"
        Me.SpelerVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(255, 34)
        Me.SpelerVerwijderenToolStripMenuItem.Text = "Speler verwijderen"
        '
        'NaamAanpassenToolStripMenuItem
        '
        Me.NaamAanpassenToolStripMenuItem.Name = "NaamAanpassenToolStripMenuItem"
        Me.NaamAanpassenToolStripMenuItem.Size = New System.Drawing.Size(255, 34)
        Me.NaamAanpassenToolStripMenuItem.Text = "Naam aanpassen"
        '
        'Openbestand
        '
        Me.Openbestand.BackColor = System.Drawing.Color.Lime
        Me.Openbestand.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Openbestand.Location = New System.Drawing.Point(461, 2)
        Me.Openbestand.Name = "Openbestand"
        Me.Openbestand.Size = New System.Drawing.Size(207, 31)
        Me.Openbestand.TabIndex = 14
        Me.Openbestand.Text = "bestand"
        Me.Openbestand.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ErrorTimer
        '
        Me.ErrorTimer.Interval = 50
        '
        'NiewBestandOpenenTimer
        '
        Me.NiewBestandOpenenTimer.Interval = 50
        '
        'DubbelOfContact
        '
        Me.DubbelOfContact.Interval = 2000
        '
        'AantalInlijstLabel
        '
        Me.AantalInlijstLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AantalInlijstLabel.Location = New System.Drawing.Point(461, 55)
        Me.AantalInlijstLabel.Name = "AantalInlijstLabel"
        Me.AantalInlijstLabel.Size = New System.Drawing.Size(306, 31)
        Me.AantalInlijstLabel.TabIndex = 17
        Me.AantalInlijstLabel.Text = "Aantal spelers in de lijst"
        '
        'AantalInLijst
        '
        Me.AantalInLijst.AutoSize = True
        Me.AantalInLijst.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.AantalInLijst.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AantalInLijst.Location = New System.Drawing.Point(773, 55)
        Me.AantalInLijst.Name = "AantalInLijst"
        Me.AantalInLijst.Size = New System.Drawing.Size(29, 31)
        Me.AantalInLijst.TabIndex = 0
        Me.AantalInLijst.Text = "0"
        '
        'ScrollTimer
        '
        Me.ScrollTimer.Interval = 30
        '
        'Scherm1
        '
        Me.Scherm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Scherm1.Location = New System.Drawing.Point(197, 261)
        Me.Scherm1.Name = "Scherm1"
        Me.Scherm1.Size = New System.Drawing.Size(19, 71)
        Me.Scherm1.TabIndex = 0
        '
        'Scherm2
        '
        Me.Scherm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Scherm2.Location = New System.Drawing.Point(232, 261)
        Me.Scherm2.Name = "Scherm2"
        Me.Scherm2.Size = New System.Drawing.Size(17, 71)
        Me.Scherm2.TabIndex = 0
        '
        'Scherm3
        '
        Me.Scherm3.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Scherm3.Location = New System.Drawing.Point(269, 261)
        Me.Scherm3.Name = "Scherm3"
        Me.Scherm3.Size = New System.Drawing.Size(19, 71)
        Me.Scherm3.TabIndex = 0
        '
        'NamenInvoer
        '
        Me.NamenInvoer.BackColor = System.Drawing.Color.Lime
        Me.NamenInvoer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NamenInvoer.FlatAppearance.BorderSize = 8
        Me.NamenInvoer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NamenInvoer.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NamenInvoer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NamenInvoer.Location = New System.Drawing.Point(856, 653)
        Me.NamenInvoer.Name = "NamenInvoer"
        Me.NamenInvoer.Size = New System.Drawing.Size(278, 104)
        Me.NamenInvoer.TabIndex = 19
        Me.NamenInvoer.TabStop = False
        Me.NamenInvoer.Text = "Namen uit het scorebord invoeren"
        Me.NamenInvoer.UseVisualStyleBackColor = False
        '
        'Links
        '
        Me.Links.BackColor = System.Drawing.Color.Lime
        Me.Links.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Links.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Links.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Links.Location = New System.Drawing.Point(864, 365)
        Me.Links.Name = "Links"
        Me.Links.Size = New System.Drawing.Size(259, 68)
        Me.Links.TabIndex = 20
        Me.Links.TabStop = False
        Me.Links.Text = "ThuisPloeg links"
        Me.Links.UseVisualStyleBackColor = False
        '
        'Rechts
        '
        Me.Rechts.BackColor = System.Drawing.Color.Lime
        Me.Rechts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rechts.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rechts.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Rechts.Location = New System.Drawing.Point(864, 439)
        Me.Rechts.Name = "Rechts"
        Me.Rechts.Size = New System.Drawing.Size(259, 68)
        Me.Rechts.TabIndex = 21
        Me.Rechts.TabStop = False
        Me.Rechts.Text = "Bezoekers links"
        Me.Rechts.UseVisualStyleBackColor = False
        '
        'Namenlabel
        '
        Me.Namenlabel.BackColor = System.Drawing.Color.Yellow
        Me.Namenlabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Namenlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namenlabel.Location = New System.Drawing.Point(866, 251)
        Me.Namenlabel.Name = "Namenlabel"
        Me.Namenlabel.Size = New System.Drawing.Size(257, 97)
        Me.Namenlabel.TabIndex = 22
        Me.Namenlabel.Text = "Namen in het scorebord plaatsen"
        Me.Namenlabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Kader
        '
        Me.Kader.BackColor = System.Drawing.Color.Blue
        Me.Kader.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kader.Location = New System.Drawing.Point(859, 246)
        Me.Kader.Name = "Kader"
        Me.Kader.Size = New System.Drawing.Size(275, 376)
        Me.Kader.TabIndex = 23
        Me.Kader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DezeLijst
        '
        Me.DezeLijst.BackColor = System.Drawing.Color.Lime
        Me.DezeLijst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DezeLijst.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DezeLijst.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DezeLijst.Location = New System.Drawing.Point(864, 513)
        Me.DezeLijst.Name = "DezeLijst"
        Me.DezeLijst.Size = New System.Drawing.Size(259, 68)
        Me.DezeLijst.TabIndex = 24
        Me.DezeLijst.TabStop = False
        Me.DezeLijst.Text = "Enkel spelers uit deze lijst"
        Me.DezeLijst.UseVisualStyleBackColor = False
        '
        'Folder
        '
        Me.Folder.BackColor = System.Drawing.Color.Yellow
        Me.Folder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Folder.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Folder.Location = New System.Drawing.Point(871, 9)
        Me.Folder.Name = "Folder"
        Me.Folder.Size = New System.Drawing.Size(273, 100)
        Me.Folder.TabIndex = 25
        Me.Folder.Text = "Bestand bevindt zich in de standaardmap"
        Me.Folder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(1156, 773)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Folder)
        Me.Controls.Add(Me.DezeLijst)
        Me.Controls.Add(Me.Rechts)
        Me.Controls.Add(Me.Links)
        Me.Controls.Add(Me.Namenlabel)
        Me.Controls.Add(Me.NamenInvoer)
        Me.Controls.Add(Me.Scherm3)
        Me.Controls.Add(Me.Scherm2)
        Me.Controls.Add(Me.Scherm1)
        Me.Controls.Add(Me.AantalInLijst)
        Me.Controls.Add(Me.AantalInlijstLabel)
        Me.Controls.Add(Me.Openbestand)
        Me.Controls.Add(Me.ToevoegKnop)
        Me.Controls.Add(Me.AantalPP)
        Me.Controls.Add(Me.Contact)
        Me.Controls.Add(Me.TSP)
        Me.Controls.Add(Me.Naam)
        Me.Controls.Add(Me.AantalPerPoule)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Kader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Spelerslijst"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
