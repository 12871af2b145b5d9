Option Explicit On
Imports System.Runtime.CompilerServices
Partial Public Class Spelers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Backkey As Boolean = False
    Friend WedstrijdInfo As Boolean = True
    Private SBClose As Boolean = False 'Return ook naar het programma bij het afsluiten van het Clubsoftware
    Friend ClosewindowsWhenClosed As Boolean = False 'Sluit alle andere programma's af samen met het scorebord. 
    Friend ExternBeheerGebruikt As Boolean = False
    Friend WifiConnected As Boolean = False
    ''' <summary>
    ''' These are the Win32 SetWindowPos insert-after values. -1 places the window above all
    ''' non-topmost windows, and -2 removes that topmost state.
    ''' </summary>
    Private ReadOnly HWND_NOTOPMOST As New IntPtr(-2)
    Private ReadOnly HWND_TOPMOST As New IntPtr(-1)
    Friend RelatiefGem As Boolean = True
    Friend SingleReady As Boolean = False
    Private SingleKeyPressed As Boolean = False
    Private ProgrammaRestart As Boolean = False 'Restart programma voor Normale start op scorebord systeem
    Private MeldingAfsluiten As Boolean = False 'Als MeldingAfsluiten = true dan is Afsluitescherm geopend
    Friend BlockNotatieOmschakelen As Boolean = True
    Friend ScorebordOnTop As Boolean = False

    Private OnTopTick As Int32 = 0
    Friend InfoLijst As String = ""
    Private LaatsteLijst As String = "" 'Wordt gebruikt bij het overzicht van Wedstrijden om te zien welke lijst het laatst geopend was. 
    Private OpenWith174 As Boolean = False
    Friend WedstrijdRecover As Boolean = False
    Friend ReopenNotAllowed As Boolean = False
    Friend RecoveredWinsA As Int32 = 0 'Dit is hetzelfde op zich als WinStandA of WinStandB 
    Friend RecoveredWinsB As Int32 = 0 'Hier worden de winsten opgeslagen als er een wedstrijd hersteld wordt. 
    Friend Kleurwissel As Boolean = False
    Friend UserPW As Boolean = False 'Wordt True wanneer Gebruikersnaam en Password correct ingevoerd is. 
    Friend UserCode As String = ""
    Private Programclose As Boolean = False 'Sluit het clubsoftware BiljartSC af bij een afsluit actie
    Private Wachttijd As Boolean = False
    Private Wachten As Boolean = False
    Friend WedstrijdReset As Boolean = False
    Friend SendBackup As Boolean = False
    Private OngelijkeBeurtenSetting As Boolean = False
    Friend ScorebordIsOpening As Boolean = False 'Voorkomt dat bij het openen van het programma oude Waarden weggeschreven worden. 
    Friend NoClikOnList As Boolean = False
    Friend SetsOnderbroken As Boolean = False 'gebruikt om te zien of we wel of niet nieuwe Sets moeten Opzetten.
    Friend WinSpA As Boolean = False
    Friend WinSpB As Boolean = False
    Friend NaamSB As Boolean = False 'Namen gebruikt als het scorebord met gebruikersnamen wordt geopend. 

    Private GespSets As Int32 = 0
    Friend PreventClosing As Boolean = False
    Friend OngelijkAUit As Boolean = False
    Private DoNotClose As Boolean = False
    ''' <summary>
    ''' This is a Byte, so its range is 0 to 255. VB arithmetic is overflow-checked by default, so
    ''' going past 255 throws instead of wrapping.
    ''' </summary>
    Friend AantalSets As Byte = 0
    Private RecoverAantalsets As Int32 = 0
    Friend OngelijkeBeurten As Boolean = False
    Friend SaveNotAllowed As Boolean = False
    Friend DoNotSave As Boolean = False
    Private BlockLongPress As Boolean = False
    Private MaxAttach As Boolean = False
    Friend MailToSend As Boolean = False
    Friend AutoMail As Boolean = False
    Private RecoveredMaxBeurten As Int32 = 0
    Private Opgestart As Boolean = False
    Private NoUSB As Boolean = False
    Private BackupCreated As Boolean = False
    Private ClosePressed As Boolean = False
    Friend BelOn5 As Boolean = False
    Private ReversedClicks As Boolean = False
    Private ItemNr As Byte = 0
    Private ItemNr2 As Byte = 0
    Friend NieuwWedstrNr As Int32 = 0
    Private Heropen As Boolean = False
    Friend UitslagenText As String = ""
    Friend HerOpenDatum As String = ""
    Friend HeropenWedstr As Boolean = False
    Friend HerOpenNummer As Int32 = 0
    Private EersteStart As Boolean = False
    Friend BlockChangeMouse As Boolean = False
    Friend MouseStatus As Int32 = 0
    Friend Bel10secTimeout As Boolean = False
    Friend SpelesLijstMouseOn As Boolean = False
    Private FromSetting As Boolean = False
    Friend TimerAutoStart As Boolean = False
    Friend BestandsDatum As String = ""
    Private ExcelOpslagFile As String = ""
    ''' <summary>
    ''' Bound 10 gives 11 entries (0 to 10), and this array and Disiplines must keep the same bound.
    ''' </summary>
    Friend UsedDisiplines(10) As Boolean
    Friend Disiplines(10) As String
    Friend AfsluitenEntered As Boolean = False
    Friend AfdrukDubbel As Boolean = False
    Private FileDamaged As Boolean = False
    Private OpenMatch As Boolean = False
    Private RecoverF8 As Boolean = False
    Friend LijstNummer As Byte = 0
    ''' <summary>
    ''' Bound 11 gives 12 entries (0 to 11).
    ''' </summary>
    Friend SetShotTimerOn(11) As Boolean
    Private SelBackColor As Color = Color.FromArgb(0, 230, 230)
    Private SelectionBoxColor As Color = Color.Cyan
    Private BlockKey As Boolean = False
    Friend KlokBeep As Boolean = False
    Friend BeepOn As Boolean = True
    Friend BellOn As Boolean = True
    Friend SelectedNaam As String = ""
    Private PlayerRight As Boolean = False 'Om te wisselen van kant bij de speler info. 
    Friend MeetAfstoottijd As Boolean = False
    Friend MatchClosedBeforeEnd As Boolean = False
    Friend LaatsteWedstrijdLijst As String = ""
    Private OmschakelLijstNaam As String = "" 'onthoudt de lijstnaam waar vorige wedstrijd geladen was. 
    Friend LijstIsAndere As Boolean = False 'Geeft aan dat de lijst die ingeladen wordt een andere is dan de laatstgebruikte. 
    'Variabelen hieronder zijn voor het ophalen van de vorige waarde bij de kleine Waardes in matchform. 
    Friend PreviousPointsA As String = "0"
    Friend PreviousPointsB As String = "0"
    Friend PreviousTSPA As String = "0"
    Friend PreviousTSPB As String = "0"
    Friend PreviousGemA As String = "0"
    Friend PreviousGemB As String = "0"
    Friend PreviousNameA As String = ""
    Friend PreviousNameB As String = ""
    Friend PreviousHSA As String = ""
    Friend PreviousHSB As String = ""
    ''' <summary>
    ''' SELTSPBoard and MaximumTSBeurten both have 11 entries (0 to 10) and must keep the same
    ''' bound.
    ''' </summary>
    Friend SELTSPBoard(10) As Boolean
    Friend MaximumTSBeurten(10) As Int32
    Private ResNotokay As Boolean = False
    Friend SetTSPBRT As Boolean = False
    Friend ProgresBar As Boolean = False
    Friend Club As String = ""
    Friend CreatedDate As String = ""
    Friend NoHideCarret As Boolean = False
    Private CoKey As Boolean = False
    Friend AndereLijstNaam As String = ""
    Private LastMatchCorrection As Boolean = False
    Friend BlockReset As Boolean = False
    Friend NoAction As Boolean = False
    Private PlayerNaamA As String = ""
    Private PlayerNaamB As String = ""
    Private RecoverMatch As Boolean = False
    Private RecoverPuntenA As Int32 = 0
    Private RecoverPuntenB As Int32 = 0
    Private RecoverTSPA As Int32 = 0
    Private RecoverTSPB As Int32 = 0
    Private RecoverBrt As Int32 = 0
    Private RecoverHRA As Int32 = 0
    Private RecoverHRB As Int32 = 0
    Private RecoverDatum As String = ""
    Private DataWritten As Boolean = False
    Friend MultiInput As Boolean = False
    Private NumlockState As Boolean = False
    Private Skey As Boolean = False
    Private DubbeleNaam As Boolean = False
    Private BlockScoreStart As Boolean = False
    Friend WedstrijdDatum As String = ""
    ''' <summary>
    ''' VB array bounds are inclusive, so these hold 1001 entries (0 to 1000). An index above 1000
    ''' throws, which limits how many innings can be stored.
    ''' </summary>
    Friend ResultA(1000) As Short
    Friend ResultB(1000) As Short
    ''' <summary>
    ''' This is a Short, so it can count far more innings than ResultA and ResultB can hold.
    ''' </summary>
    Friend GespeeldeBeurten As Short = 0
    Friend SpelerA As String = ""
    Friend SpelerB As String = ""
    Friend TeSpelenA As String = ""
    Friend TeSpelenB As String = ""
    Friend WedstrijdGespeeld As Boolean = False
    Friend Ring5 As Boolean = False
    ''' <summary>
    ''' The trailing backslash lets a file name be appended directly, as LastMatchData does.
    ''' </summary>
    Friend TempMap As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Biljartscorebord\Temp\"
    ''' <summary>
    ''' This is built from TempMap at construction time, so TempMap must stay declared above it. A
    ''' later change to TempMap does not update this path.
    ''' </summary>
    Friend LastMatchData As String = TempMap & "MatchData.dat" 'Hierin wordt de laatste data opgeslagen in het Temp map. 
    Friend TempBackupFile As String = "BiljartScorebord-Backup.zip"
    ''' <summary>
    ''' Unlike TempMap, this path has no trailing backslash, so a separator must be added before a
    ''' file name.
    ''' </summary>
    Friend TempBackupMap As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\BiljartscorebordTempBackup"
    Friend Crmp As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Storage\cpstsb\"
    Friend Onderdeel As String = ""
    Friend SpelsoortNaam As String = "" 'Korte naam van de spelsoort 
    Friend Lijst As String = "" 'De naam van de lijst die geladen is 
    Friend SettingMap As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Biljartscorebord\"
    Friend GegevensOpslagBestand As String = "" 'Bestand waar alle gegevens worden opgeslagen
    ''' <summary>
    ''' Fixed path on drive C. The trailing backslash lets sub-folder and file names be appended
    ''' directly.
    ''' </summary>
    Friend WedstrijdOpslagMap As String = If(IO.Path.DirectorySeparatorChar = "\"c, "C:", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) & "\Biljart Scorebord Uitslagen\" 'Map waar alle uitslagen worden opgeslagen
    ''' <summary>
    ''' This is a sub-folder of WedstrijdOpslagMap, and both strings must be edited together if the
    ''' root changes.
    ''' </summary>
    Friend Wedstrijdbladenmap As String = If(IO.Path.DirectorySeparatorChar = "\"c, "C:", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) & "\Biljart Scorebord Uitslagen\Wedstrijdbladen\"
    Friend WedstrijdOpslagSubMap As String = "" 'Sub-map die binnen WedstrjidOpslagMap wordt aangemaakt op basis van kies onderdeel
    Friend TBLocatie(1) As Int32
    Friend NoEnter As Boolean = False
    Private TSPF As Boolean = False
    Private SwitchToTextMode As Boolean = False
    Private ColorB As System.Drawing.Color = Color.FromArgb(183, 226, 253)
    Private TextboxKnipper As Boolean = False
    Private BackColorA As Boolean = False
    Private NoMouse As Boolean = False
    Private KeepMouseVisible As Boolean = False
    Friend CG As Byte = 0
    Friend Muted As Boolean = False
    Friend PCSoundVolume As Int32 = 0
    Friend ScorebordSoundVolume As Int32 = 0
    ''' <summary>
    ''' Only the primary screen is measured. On a multi-monitor setup a form placed on another
    ''' screen is still scaled to the primary screen's size.
    ''' </summary>
    Friend ResH As Int32 = Screen.PrimaryScreen.Bounds.Width 'Get the Horizontal screen resolution. 
    Friend ResV As Int32 = Screen.PrimaryScreen.Bounds.Height 'Get the Vertical screen resolution. 
    ''' <summary>
    ''' Scale factors against a 1600 x 900 design size. A 1920 x 1080 screen gives 1.2 and 1.2.
    ''' These fields have no declared type, so they hold the Double result of "/". Verhv reads ResV,
    ''' and field initializers run in declaration order, so ResV must stay declared above it.
    ''' </summary>
    Friend Verhh = Screen.PrimaryScreen.Bounds.Width / 1600
    Friend Verhv = ResV / 900
    Private FocusedName As String = ""
    Private FocusedNameNr As Byte = 0
    Private Key66 As Boolean = False
    Private FirstMouseSet As Boolean = False
    Private SpelerslijstExists As Boolean = False
    Private TextMode As Boolean = False
    Friend SpelersnaamA As String = ""
    Friend SpelersnaamB As String = ""
    Friend TSPA As String = ""
    Friend TSPB As String = ""
    Private NoUp As Boolean = False
    Private Typing As Boolean = False
    Private WaitToStart As Boolean = False
    Private Keepmouse As Boolean = False
    ''' <summary>
    ''' All the arrays with bound 30 hold 31 entries (0 to 30) and must keep the same bound.
    ''' </summary>
    Friend NamenChecklist(30) As String
    Friend TSPChecklist(30) As String
    Private SelectedTextbox(30) As Boolean
    Private SelectedTSP(30) As String
    Private SelectedName(30) As String
    Private Nr As Byte = 0
    Private Ttextboxstring As String = ""
    Private Ttextboxstring2 As String = ""
    Private TTSPBoxstring As String = ""
    Private Labelstring As String = ""
    Private Labelnummerstring As String = ""
    Friend AutoMatischeBackup As Boolean = False

    ''' <summary>
    ''' These are SetWindowPos flags. Combined as 3, they keep the window's size and position while
    ''' only its z-order changes.
    ''' </summary>
    Private Shared ReadOnly SWP_NOSIZE As UInteger = Convert.ToUInt32(1)
    Private Shared ReadOnly SWP_NOMOVE As UInteger = Convert.ToUInt32(2)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
