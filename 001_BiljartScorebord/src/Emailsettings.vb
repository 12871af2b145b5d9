Option Compare Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.IO.Ports
Imports System.Threading
Imports System.Printing
Imports System.Management


''' <summary>
''' Edits the outgoing-mail settings: SMTP host, sender address, port, an SSL flag, an optional
''' password and up to seven recipient addresses. On load it scales and lays out the controls to the
''' screen width, builds the key string Dnr from WMI board and processor serials through GetPNR and
''' GetSerialNumber, reads Email_Settings.dat from Spelers.SettingMap and decrypts the stored
''' password with that key. The real password is kept only in InvPW while the textbox shows one
''' asterisk per character, and the flags PWLoaded, PasswvisAlloud and OpenPW control how typing,
''' deleting and revealing may change it. The test buttons probe the server over TCP and send a test
''' mail; a successful send sets CheckPW, which Save requires before it opens BeheerToegang. Save
''' trims the fields, rewrites the settings file and the encrypted password file and closes the
''' form, while Close sets Nosave so field validation cannot block leaving.
''' </summary>
Public Class Emailsettings
    ''' <summary>
    ''' Win32 GetKeyState: the low-order bit of the result is the toggle state and the high-order
    ''' bit the pressed state, so for NumLock a value of 0 or -128 (0xFF80) means the toggle is off.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Int32) As Int16
    ''' <summary>
    ''' keybd_event synthesizes a key press, or a release when KEYEVENTF_KEYUP is passed; load uses
    ''' the pair to switch NumLock on.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    Public Const VK_NUMLOCK = &H90
    Const KEYEVENTF_KEYUP = &H2
    ''' <summary>
    ''' Set once the user has emptied the password box, meaning a new password is being typed; Save
    ''' needs it before showing BeheerToegang.
    ''' </summary>
    Dim OpenPW As Boolean = False
    ''' <summary>
    ''' True only after the most recent test e-mail was sent successfully; a failed send resets it.
    ''' </summary>
    Dim CheckPW As Boolean = False
    ''' <summary>
    ''' Port to restore when SSL is checked again, because unchecking SSL forces the port to 25.
    ''' </summary>
    Dim PoortORG As String = ""

    ''' <summary>
    ''' While True, the Validating handlers skip their address checks, so heading for Close never
    ''' traps focus in an invalid field.
    ''' </summary>
    Dim Nosave As Boolean = False
    Dim FirstLoaded As Boolean = False
    Dim wkey As String
    ''' <summary>
    ''' True only while load fills the box with placeholder asterisks, so WWoord_TextChanged does
    ''' not copy the asterisks into InvPW.
    ''' </summary>
    Dim PWLoaded As Boolean = False
    ''' <summary>
    ''' The actual password in plain text; after loading, the textbox shows only a mask of it, and
    ''' this value is what Save encrypts and TestEmail sends as the SMTP credential.
    ''' </summary>
    Dim InvPW As String = ""
    ''' <summary>
    ''' First line of the settings file; only the value "V3" is parsed.
    ''' </summary>
    Dim EVersie As String = ""

    ''' <summary>
    ''' Key string for AES_Encrypt and AES_Decrypt, built by GetSerialNumber from Pnr and the
    ''' processor id; it must be the same at save and at load for the stored password to come back.
    ''' </summary>
    Friend Dnr As String = ""
    ''' <summary>
    ''' Horizontal scale factor relative to a 1600-pixel working area; on a 1920-pixel-wide screen
    ''' it is 1.2, so the 570-pixel SMTP box becomes 684 pixels.
    ''' </summary>
    Private verhh = Screen.PrimaryScreen.WorkingArea.Width / 1600

    ''' <summary>
    ''' Holds the address currently being checked by a Validating handler.
    ''' </summary>
    Private email As String
    ''' <summary>
    ''' Full path of Email_Settings.dat, set during load; Save writes to it, so Save depends on load
    ''' having run.
    ''' </summary>
    Dim inifile As String = ""
    Dim inidir As String = ""
    ''' <summary>
    ''' Whether the password may be shown in clear. It is True only when the box started empty or
    ''' has since been emptied, so a stored password cannot be revealed without deleting it first.
    ''' </summary>
    Dim PasswvisAlloud As Boolean = False
    ''' <summary>
    ''' Board serial number from GetPNR, or "1212121212" when the WMI query fails; it forms the
    ''' start of Dnr.
    ''' </summary>
    Friend Pnr As String = ""


    ''' <summary>
    ''' Encrypts the ASCII bytes of input with Rijndael and returns Base64. The 32-byte key takes
    ''' the 16-byte MD5 of pass at bytes 0–15 and again at 15–30, so byte 15 ends up holding the
    ''' hash's first byte and byte 31 stays zero. ECB mode uses no IV, so the key alone must match
    ''' between encryptor and decryptor. Non-ASCII characters become '?' under ASCII encoding. On an
    ''' exception the function reaches its end without a Return and yields Nothing.
    ''' </summary>
    Friend Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Mirror of AES_Encrypt with the same key derivation and mode; pass must equal the string used
    ''' to encrypt. Nothing input, invalid Base64 or a key that breaks the padding all raise
    ''' exceptions, which are swallowed, so the result is then Nothing.
    ''' </summary>
    Friend Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.ASCIIEncoding.ASCII.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Reads ProcessorId from every Win32_Processor instance over WMI and joins it with Pnr and
    ''' fixed characters into Dnr; it is called for that side effect and returns no value. The last
    ''' non-empty ProcessorId found wins, and "0101010101" is used when there is none.
    ''' </summary>
    Friend Function GetSerialNumber() As String
        Dim str01 As String = "0101010101"
        Dim S_number As New Management.ManagementObjectSearcher("select * from Win32_Processor")
        Dim S_results As Management.ManagementObjectCollection = Nothing
        Try
            S_results = S_number.Get
            For Each obj As Management.ManagementObject In S_results
                For Each prop As Management.PropertyData In obj.Properties
                    If Not prop.Value Is Nothing Then
                        If prop.Value.ToString <> "" Then
                            If prop.Name = "ProcessorId" Then
                                str01 = prop.Value.ToString
                            End If
                        End If
                    End If
                Next
            Next
        Catch
            ' Returning here skips the Dnr assignment below, so Dnr keeps its previous value;
            ' Finally still disposes the collection and the searcher.
            Return Nothing
        Finally
            If S_results IsNot Nothing Then S_results.Dispose()
            S_number.Dispose()
        End Try
        ' Pnr must already be set at this point, which is why GetPNR calls this only after its own
        ' query.
        Dnr = Pnr & Chr(245) & Chr(146) & Chr(158) & str01 & Chr(157) & Chr(157)
    End Function

    Function EmailAddressCheck(ByVal emailAddress As String) As Boolean
        Dim pattern As String = "^[a-zA-Z0-9][\w\.+-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        If Regex.Match(emailAddress, pattern).Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If
    End Function

    ''' <summary>
    ''' Save: normalizes the fields, writes both files, handles the password-dependent follow-up and
    ''' closes the form.
    ''' </summary>
    Private Sub OpslaanKnop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpslaanKnop.Click
        ' The send button on the VerstuurEmail form is turned yellow whenever settings are saved.
        VerstuurEmail.Versturen.BackColor = Color.Yellow
        ' Re-masks the password and clears the show-password option, so the form never closes with
        ' the password in clear.
        PasswvisAlloud = False
        WWoord.PasswordChar = "*"
        WWvis.CheckState = CheckState.Unchecked

        ' Only space characters are trimmed; tabs and other whitespace remain.
        SMTP.Text = SMTP.Text.TrimStart(" ")
        SMTP.Text = SMTP.Text.TrimEnd(" ")
        Afzender.Text = Afzender.Text.TrimStart(" ")
        Afzender.Text = Afzender.Text.TrimEnd(" ")
        Poort.Text = Poort.Text.TrimStart(" ")
        Poort.Text = Poort.Text.TrimEnd(" ")

        WWoord.Text = WWoord.Text.TrimStart(" ")
        WWoord.Text = WWoord.Text.TrimEnd(" ")

        MailAdres1.Text = MailAdres1.Text.TrimStart(" ")
        MailAdres1.Text = MailAdres1.Text.TrimEnd(" ")
        MailAdres2.Text = MailAdres2.Text.TrimStart(" ")
        MailAdres2.Text = MailAdres2.Text.TrimEnd(" ")
        MailAdres3.Text = MailAdres3.Text.TrimStart(" ")
        MailAdres3.Text = MailAdres3.Text.TrimEnd(" ")
        MailAdres4.Text = MailAdres4.Text.TrimStart(" ")
        MailAdres4.Text = MailAdres4.Text.TrimEnd(" ")
        MailAdres5.Text = MailAdres5.Text.TrimStart(" ")
        MailAdres5.Text = MailAdres5.Text.TrimEnd(" ")
        MailAdres6.Text = MailAdres6.Text.TrimStart(" ")
        MailAdres6.Text = MailAdres6.Text.TrimEnd(" ")
        MailAdres7.Text = MailAdres7.Text.TrimStart(" ")
        MailAdres7.Text = MailAdres7.Text.TrimEnd(" ")

        Application.DoEvents()
        ' Spelers.SetAttribNormal is called on each file just before it is rewritten.
        Spelers.SetAttribNormal(inifile)
        Application.DoEvents()
        ' The layout must match the reader in load: "V3", host, sender, port, "SSL" or "NoSSL",
        ' then the seven recipients, one per line with no trailing newline. Changing the order or
        ' the tag makes existing files unreadable to load.
        Using sw As New StreamWriter(inifile)
            sw.Write("V3")
            sw.Write(vbNewLine & SMTP.Text)
            sw.Write(vbNewLine & Afzender.Text)
            sw.Write(vbNewLine & Poort.Text)
            If SSL.CheckState = CheckState.Checked Then
                sw.Write(vbNewLine & "SSL")
            Else
                sw.Write(vbNewLine & "NoSSL")
            End If
            sw.Write(vbNewLine & MailAdres1.Text)
            sw.Write(vbNewLine & MailAdres2.Text)
            sw.Write(vbNewLine & MailAdres3.Text)
            sw.Write(vbNewLine & MailAdres4.Text)
            sw.Write(vbNewLine & MailAdres5.Text)
            sw.Write(vbNewLine & MailAdres6.Text)
            sw.Write(vbNewLine & MailAdres7.Text)
        End Using
        ' The password is stored in a separate file under Spelers.Crmp, encrypted with Dnr. An
        ' empty password writes just a newline, which load turns back into an empty password.
        Spelers.SetAttribNormal(Spelers.Crmp & "4kxfkfh6xn")
        Application.DoEvents()
        ' Errors while writing the password file are ignored; Save still continues and closes the
        ' form.
        Try
            Using sw As New StreamWriter(Spelers.Crmp & "4kxfkfh6xn")
                If InvPW <> "" Then
                    sw.Write(AES_Encrypt(InvPW, Dnr))
                Else
                    sw.Write(vbNewLine)
                End If
            End Using
        Catch
        End Try

        ' An empty password box deletes the podckdryml file under Spelers.Crmp and clears
        ' Spelers.UserPW and Spelers.UserCode.
        If WWoord.Text = "" Then
            If File.Exists(Spelers.Crmp & "podckdryml") Then File.Delete(Spelers.Crmp & "podckdryml")
            Spelers.UserPW = False
            Spelers.UserCode = ""
        Else
            ' BeheerToegang opens only when SSL is on, a new password was typed in this session
            ' (OpenPW) and a test mail with it succeeded (CheckPW).
            If SSL.Checked = True And OpenPW = True And CheckPW = True Then
                BeheerToegang.ShowDialog()
                BeheerToegang.Dispose()
            End If
        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Nosave is set before Close so that any Validating raised while the form closes does not
    ''' cancel with an error.
    ''' </summary>
    Private Sub SluitenKnop_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SluitenKnop.Click
        Nosave = True
        VerstuurEmail.Versturen.Text = "Uitslag versturen"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the board serial number over WMI Win32_BaseBoard into Pnr, then calls GetSerialNumber
    ''' to complete Dnr; load runs this before it decrypts the password. With several boards the
    ''' last one wins. A missing SerialNumber makes ToString on Nothing throw, which falls into the
    ''' fallback below.
    ''' </summary>
    Friend Sub GetPNR()
        ' Define the query
        Dim wmiQuery As String = "SELECT * FROM Win32_BaseBoard"

        ' Initiate the search using the query
        Dim objBaseBoardInfo As Management.ManagementObject
        Dim searcher As Management.ManagementObjectSearcher = New Management.ManagementObjectSearcher(wmiQuery)
        Dim results As Management.ManagementObjectCollection = Nothing

        ' Get the data from the query and pass to a generic object collection 
        Try
            results = searcher.Get
            For Each objBaseBoardInfo In results
                Pnr = objBaseBoardInfo.GetPropertyValue("SerialNumber").ToString
            Next
        Catch
            ' Fallback value so that Dnr can still be built.
            Pnr = "1212121212"
        Finally
            If results IsNot Nothing Then results.Dispose()
            searcher.Dispose()
        End Try
        ' Must come after Pnr is set, because GetSerialNumber puts Pnr at the front of Dnr.
        GetSerialNumber()
    End Sub

    ''' <summary>
    ''' Load: forces NumLock on, builds Dnr, scales and places the controls, reads the settings and
    ''' password files and sizes the window.
    ''' </summary>
    Private Sub Emailadressen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns NumLock on when its toggle bit is clear by sending a press and a release, so
        ' keypad keys type digits in the port box (Poort_KeyDown accepts codes 96–105, NumPad0 to
        ' NumPad9).
        If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
            keybd_event(VK_NUMLOCK, 0, 0, IntPtr.Zero)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, IntPtr.Zero)
        End If
        Me.Cursor = Spelers.cur


        ' Must run before the password file is decrypted further down, because it fills Dnr.
        GetPNR()

        ' One scaled font is shared by all controls: the designer size times verhh, so 10 pt at
        ' verhh 1.2 becomes 12 pt.
        SMTPLB.Font = New Font(SMTPLB.Font.FontFamily, SMTPLB.Font.Size * verhh)
        AfzenderLB.Font = SMTPLB.Font
        Poort.Font = SMTPLB.Font
        PoortLB.Font = SMTPLB.Font
        SSL.Font = SMTPLB.Font
        WWvis.Font = SMTPLB.Font
        StandaardButton.Font = SMTPLB.Font
        SMTP.Font = SMTPLB.Font
        Afzender.Font = SMTPLB.Font
        WachtwoordLB.Font = SMTPLB.Font
        WWoord.Font = SMTPLB.Font
        UitslagLB.Font = SMTPLB.Font
        MailAdres1.Font = SMTPLB.Font
        MailAdres2.Font = SMTPLB.Font
        MailAdres3.Font = SMTPLB.Font
        MailAdres4.Font = SMTPLB.Font
        MailAdres5.Font = SMTPLB.Font
        MailAdres6.Font = SMTPLB.Font
        MailAdres7.Font = SMTPLB.Font
        OpslaanKnop.Font = SMTPLB.Font
        SluitenKnop.Font = SMTPLB.Font

        With SSL
            .Width *= verhh
        End With
        ' Every text box takes the SMTP width so they form a single column.
        SMTP.Width = 570 * verhh
        Afzender.Width = SMTP.Width
        MailAdres1.Width = SMTP.Width
        MailAdres2.Width = SMTP.Width
        MailAdres3.Width = SMTP.Width
        MailAdres4.Width = SMTP.Width
        MailAdres5.Width = SMTP.Width
        MailAdres6.Width = SMTP.Width
        MailAdres7.Width = SMTP.Width
        OpslaanKnop.Width *= verhh
        OpslaanKnop.Height *= verhh
        SluitenKnop.Width = OpslaanKnop.Width
        SluitenKnop.Height = OpslaanKnop.Height
        With StandaardButton
            .Height *= verhh
        End With

        ' Positions are scaled from designer coordinates; all labels share SMTPLB's scaled left
        ' edge, and the port box starts exactly where its label ends.
        SMTPLB.Location = New Point(SMTPLB.Left * verhh, SMTPLB.Top * verhh)
        AfzenderLB.Location = New Point(SMTPLB.Left, AfzenderLB.Top * verhh)
        PoortLB.Location = New Point(SMTPLB.Left, PoortLB.Top * verhh)
        Poort.Location = New Point(PoortLB.Bounds.Right, PoortLB.Top)

        ' The password label follows the port box on the same row, and the SMTP column starts 10
        ' scaled pixels right of that label, so the left edge of every text box depends on the
        ' widths in the port row.
        WachtwoordLB.Location = New Point(Poort.Bounds.Right + 3 * verhh, PoortLB.Top)
        SSL.Location = New Point(SMTPLB.Left + 4, SSL.Top * verhh)
        WWvis.Location = New Point(SSL.Bounds.Right + 10 * verhh, SSL.Top)

        SMTP.Location = New Point(WachtwoordLB.Right + 10 * verhh, SMTPLB.Top)
        Afzender.Location = New Point(SMTP.Left, AfzenderLB.Top)
        ' The password box sits on the port row, aligned with the SMTP column.
        WWoord.Location = New Point(SMTP.Left, PoortLB.Top)
        WWoord.Width = SMTP.Width
        StandaardButton.Location = New Point(SSL.Left, StandaardButton.Top * verhh)

        UitslagLB.Location = New Point(SMTPLB.Left, UitslagLB.Top * verhh)
        MailAdres1.Location = New Point(SMTP.Left, MailAdres1.Top * verhh)
        MailAdres2.Location = New Point(SMTP.Left, MailAdres2.Top * verhh)
        MailAdres3.Location = New Point(SMTP.Left, MailAdres3.Top * verhh)
        MailAdres4.Location = New Point(SMTP.Left, MailAdres4.Top * verhh)
        MailAdres5.Location = New Point(SMTP.Left, MailAdres5.Top * verhh)
        MailAdres6.Location = New Point(SMTP.Left, MailAdres6.Top * verhh)
        MailAdres7.Location = New Point(SMTP.Left, MailAdres7.Top * verhh)

        OpslaanKnop.Location = New Point(OpslaanKnop.Left * verhh, OpslaanKnop.Top * verhh)
        SluitenKnop.Location = New Point(SluitenKnop.Left * verhh, OpslaanKnop.Top)

        WWvis.AutoSize = True
        WWvis.TextAlign = ContentAlignment.MiddleLeft
        ' Three buttons share one row: each is a third of (SMTP.Right + left margin + 4) minus a
        ' scaled gap. With SMTP.Right 700, margin 20 and verhh 1, that is 724/3 − 20 ≈ 221.
        StandaardButton.Width = ((SMTP.Right + StandaardButton.Left + 4) / 3) - 20 * verhh

        With TestSMTP
            .Height = StandaardButton.Height
            .Width = StandaardButton.Width
            .Font = SMTPLB.Font
        End With
        With TestEmail
            .Height = StandaardButton.Height
            .Width = StandaardButton.Width
            .Top = StandaardButton.Top
            .BackColor = Color.Yellow
            .Font = StandaardButton.Font
            ' TestEmail is right-aligned with the SMTP column.
            .Left = SMTP.Right - StandaardButton.Width
        End With
        ' TestSMTP is centered in the gap: the midpoint of StandaardButton.Right and
        ' TestEmail.Left, minus half a button width.
        TestSMTP.Location = New Point(((TestEmail.Left + StandaardButton.Right) / 2) - (StandaardButton.Width / 2), StandaardButton.Top)

        ' If this file is absent, the fields keep their designer values and neither file is read.
        inifile = Spelers.SettingMap & "Email_Settings.dat"
        If File.Exists(inifile) Then
            Try
                Using sr As New StreamReader(inifile)
                    ' Only a file whose first line is "V3" is parsed; any other first line leaves
                    ' the fields untouched. In a short file, ReadLine returns Nothing and the
                    ' remaining boxes become empty.
                    EVersie = sr.ReadLine
                    If EVersie = "V3" Then
                        SMTP.Text = sr.ReadLine
                        Afzender.Text = sr.ReadLine
                        Poort.Text = sr.ReadLine
                        ' A blank or non-numeric port (Val gives 0) defaults to 25, and PoortORG
                        ' takes the value before SSL is touched.
                        If Val(Poort.Text) = 0 Then Poort.Text = "25"
                        PoortORG = Poort.Text
                        ' Checking SSL raises SSL_CheckedChanged, which copies PoortORG into the
                        ' port box; PoortORG was set on the line above, so the loaded port
                        ' survives.
                        If sr.ReadLine = "SSL" Then SSL.CheckState = CheckState.Checked
                        MailAdres1.Text = sr.ReadLine
                        MailAdres2.Text = sr.ReadLine
                        MailAdres3.Text = sr.ReadLine
                        MailAdres4.Text = sr.ReadLine
                        MailAdres5.Text = sr.ReadLine
                        MailAdres6.Text = sr.ReadLine
                        MailAdres7.Text = sr.ReadLine
                        WWvis.Visible = (SSL.Checked)
                    End If
                End Using
            Catch
            End Try
            ' Stored addresses that fail the check are blanked, so the form never opens with an
            ' invalid recipient that its Validating handler would refuse to leave.
            If EmailAddressCheck(MailAdres1.Text) = False Then
                MailAdres1.Text = ""
            End If
            If EmailAddressCheck(MailAdres2.Text) = False Then
                MailAdres2.Text = ""
            End If
            If EmailAddressCheck(MailAdres3.Text) = False Then
                MailAdres3.Text = ""
            End If
            If EmailAddressCheck(MailAdres4.Text) = False Then
                MailAdres4.Text = ""
            End If
            If EmailAddressCheck(MailAdres5.Text) = False Then
                MailAdres5.Text = ""
            End If
            If EmailAddressCheck(MailAdres6.Text) = False Then
                MailAdres6.Text = ""
            End If
            If EmailAddressCheck(MailAdres7.Text) = False Then
                MailAdres7.Text = ""
            End If

            Try
                ' The first line of the password file is Base64 cipher text decrypted with Dnr. A
                ' failed decrypt gives Nothing, which VB string comparison treats as equal to "",
                ' so the box stays empty.
                If File.Exists(Spelers.Crmp & "4kxfkfh6xn") Then
                    Using sr As New StreamReader(Spelers.Crmp & "4kxfkfh6xn")
                        Dim PPW As String = sr.ReadLine
                        InvPW = AES_Decrypt(PPW, Dnr)
                    End Using
                End If
            Catch ex As Exception
            End Try
        End If
        ' PWLoaded blocks WWoord_TextChanged while the mask is built, so InvPW keeps the decrypted
        ' password; a 6-character password shows as "******", with one TextChanged per appended
        ' asterisk.
        PWLoaded = True
        WWoord.Text = ""
        If InvPW <> "" Then
            For N As Integer = 0 To InvPW.Length - 1
                WWoord.Text += "*"
            Next
        End If
        Application.DoEvents()
        PWLoaded = False

        ' A stored password blocks clear display until the box is emptied; an empty box allows it.
        If WWoord.Text = "" Then
            PasswvisAlloud = True
        Else
            PasswvisAlloud = False
        End If
        ' Password editing and the show-password box are active only with SSL, because TestEmail
        ' sends a password only when SSL is checked.
        WWoord.Enabled = (SSL.Checked)
        WWvis.Visible = (SSL.Checked)

        ' Width − ClientSize.Width is the frame thickness, so the client area becomes SMTP.Right
        ' plus a right margin equal to StandaardButton.Left. With SMTP.Right 700, margin 20 and
        ' frame 16, Width is 736.
        Me.Width = (SMTP.Right + StandaardButton.Left + Me.Width) - Me.ClientSize.Width
        With Me
            ' The height is scaled by Spelers.Verhh, and the form is centered within Spelers.ResH
            ' by Spelers.ResV.
            .Height *= Spelers.Verhh
            .Left = (Spelers.ResH / 2) - (Me.Width / 2)
            .Top = (Spelers.ResV / 2) - (Me.Height / 2)
        End With
        Settings.Emailsetting.BackColor = Drawing.Color.FromArgb(192, 255, 192)

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the sender box. A non-empty invalid address shows an error and sets
    ''' e.Cancel, which keeps focus in the box; empty text passes, and Nosave skips the check
    ''' entirely.
    ''' </summary>
    Private Sub Afzender_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Afzender.Validating
        If Nosave = False Then
            If Afzender.Text <> "" Then
                email = Afzender.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Ongeldig E-mail adres", _
                                                                "Ongeldig E-mail adres", _
                                                                MessageBoxButtons.OK, _
                                                                MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the sender check, applied to recipient 1; the handlers for recipients 2 to 7
    ''' below repeat it for their own box.
    ''' </summary>
    Private Sub MailAdres1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MailAdres1.Validating
        If Nosave = False Then
            If MailAdres1.Text <> "" Then
                email = MailAdres1.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Fout in E-mailadres.", _
                                                                "Ongeldig E-mail adres", _
                                                                MessageBoxButtons.OK, _
                                                                MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub MailAdres2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MailAdres2.Validating
        If Nosave = False Then
            If MailAdres2.Text <> "" Then
                email = MailAdres2.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Fout in E-mailadres.", "Ongeldig E-mail adres", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub MailAdres3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MailAdres3.Validating
        If Nosave = False Then
            If MailAdres3.Text <> "" Then
                email = MailAdres3.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Fout in E-mailadres.", "Ongeldig E-mail adres", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub MailAdres4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MailAdres4.Validating
        If Nosave = False Then
            If MailAdres4.Text <> "" Then
                email = MailAdres4.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Fout in E-mailadres.", "Ongeldig E-mail adres", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub MailAdres5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MailAdres5.Validating
        If Nosave = False Then
            If MailAdres5.Text <> "" Then
                email = MailAdres5.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Fout in E-mailadres.", "Ongeldig E-mail adres", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub MailAdres6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MailAdres6.Validating
        If Nosave = False Then
            If MailAdres6.Text <> "" Then
                email = MailAdres6.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Fout in E-mailadres.", "Ongeldig E-mail adres", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub MailAdres7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MailAdres7.Validating
        If Nosave = False Then
            If MailAdres7.Text <> "" Then
                email = MailAdres7.Text
                If EmailAddressCheck(email) = False Then
                    Dim Successful As Integer = MessageBox.Show("Fout in E-mailadres.", "Ongeldig E-mail adres", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change to the host invalidates earlier test results, so both test buttons return to
    ''' yellow with their initial captions; Autoinsert's clearing of the host also lands here.
    ''' </summary>
    Private Sub SMTP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMTP.TextChanged
        SMTP.ForeColor = Color.Black
        TestEmail.BackColor = Color.Yellow
        TestSMTP.BackColor = Color.Yellow
        TestSMTP.Text = "Test SMTP server"
        TestEmail.Text = "Verstuur een test e-mail"
    End Sub

    ''' <summary>
    ''' Only checks that a TCP connection to the host and port opens; no SMTP exchange or login
    ''' takes place. Connect blocks the UI thread, so the caption is changed and DoEvents runs first
    ''' to paint "Even geduld...".
    ''' </summary>
    Private Sub TestSMTP_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestSMTP.Click
        SMTP.Text = SMTP.Text.TrimStart(" ")
        SMTP.Text = SMTP.Text.TrimEnd(" ")
        WWoord.Text = WWoord.Text.TrimStart(" ")
        WWoord.Text = WWoord.Text.TrimEnd(" ")
        TestSMTP.Focus()

        Dim Gevonden As Boolean = True

        Dim SMTP_Server As String = SMTP.Text
        Dim OrigText As String = TestSMTP.Text
        TestSMTP.Text = "Even geduld..."
        Application.DoEvents()

        Using TCPClient As New System.Net.Sockets.TcpClient
            Try
                ' Val returns a Double that is converted to the Integer port; any exception,
                ' including an unreachable host or an out-of-range port, counts as not found.
                TCPClient.Connect(SMTP_Server, Val(Poort.Text))
            Catch ex As Exception
                Gevonden = False
            End Try
            TCPClient.Close()
        End Using
        Application.DoEvents()
        TestSMTP.Text = OrigText

        If Gevonden Then
            TestSMTP.BackColor = Color.Lime
            TestSMTP.Text = "SMTP server gevonden"
        Else
            TestSMTP.BackColor = Color.Orange
            TestEmail.BackColor = Color.Yellow
            TestSMTP.Text = "SMTP server niet gevonden"
        End If

    End Sub

    ''' <summary>
    ''' Sends a real test mail from the sender address to itself. A TCP probe runs first, so an
    ''' unreachable host fails at once instead of waiting out the 15-second SmtpClient timeout. With
    ''' SSL, InvPW is the password; without SSL, an empty password is used. Success sets CheckPW and
    ''' any exception clears it.
    ''' </summary>
    Private Sub TestEmail_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestEmail.Click
        TestEmail.BackColor = Color.Yellow
        Dim SmtpMail As New Net.Mail.SmtpClient()
        Dim objMailMessage As MailMessage = Nothing
        Dim Verstuurd As Boolean = True
        Try
            TestEmail.Text = "Even geduld..."
            Application.DoEvents()
            Using TCPClient As New System.Net.Sockets.TcpClient
                Try
                    TCPClient.Connect(SMTP.Text, Val(Poort.Text))
                    TestSMTP.BackColor = Color.Lime
                    TestSMTP.Text = "SMTP gevonden"
                Catch ex As Exception
                    Verstuurd = False
                    TestEmail.Text = "Versturen niet geslaagd"
                    TestEmail.BackColor = Color.Orange
                    TestSMTP.BackColor = Color.Orange
                    TestSMTP.Text = "SMTP niet gevonden"
                End Try
                TCPClient.Close()
            End Using

            ' Exit Sub inside the Try still runs Finally, so the client is disposed; CheckPW keeps
            ' its earlier value on this path.
            If Verstuurd = False Then Exit Sub
            SmtpMail.Host = SMTP.Text
            SmtpMail.DeliveryMethod = SmtpDeliveryMethod.Network
            SmtpMail.Port = Val(Poort.Text)
            If SSL.CheckState = CheckState.Checked Then
                SmtpMail.Credentials = New System.Net.NetworkCredential(Afzender.Text, InvPW)
                SmtpMail.EnableSsl = True
            Else
                SmtpMail.Credentials = New System.Net.NetworkCredential(Afzender.Text, "")
                SmtpMail.EnableSsl = False
            End If
            SmtpMail.Host = SMTP.Text
            ' The timeout is in milliseconds, so 15000 means 15 seconds.
            SmtpMail.Timeout = 15000
            objMailMessage = New MailMessage()
            ' MailAddress throws on a malformed sender, which ends in the Catch as a failed send.
            objMailMessage.From = New MailAddress(Afzender.Text)
            objMailMessage.To.Add(Afzender.Text)
            objMailMessage.Subject = "Testmail van het Biljart Scorebord"
            objMailMessage.IsBodyHtml = False
            objMailMessage.Body = "Email versturen via het Biljart Scorebord geslaagd"
            SmtpMail.Send(objMailMessage)
            TestEmail.Text = "Versturen geslaagd"
            TestEmail.BackColor = Color.Lime
            CheckPW = True
        Catch ex As Exception
            TestEmail.Text = "Versturen niet geslaagd"
            TestEmail.BackColor = Color.Orange
            CheckPW = False
        Finally
            If objMailMessage IsNot Nothing Then objMailMessage.Dispose()
            SmtpMail.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills in host, port and SSL from the domain of the sender address, using a fixed table of
    ''' provider names, and shows a dialog when no entry applies.
    ''' </summary>
    Sub Autoinsert()
        Dim StandaardOK As Boolean = False
        SMTP.Text = ""
        Try
            Dim VervangdeAfz As String = ""
            Dim VervangdeHost As String = ""

            ' Index 1 is the text after the first '@'. With no '@', the index throws and the Catch
            ' leaves StandaardOK False, so the dialog below appears.
            Dim DomAfzEindG() As String = Afzender.Text.Split("@"c)
            Dim DomAfz = DomAfzEindG(1)
            ' Two domain parts give name plus ".tld", so "club.nl" yields "club" and ".nl". Three
            ' parts keep the first two as the name, so "w.online.nl" yields "w.online" and ".nl".
            ' Any other count leaves both empty and reaches Case Else.
            Dim DomAfzEind() As String = DomAfz.Split("."c)

            If DomAfzEind.Length = 2 Then
                VervangdeAfz = DomAfzEind(0)
                VervangdeHost = "." & DomAfzEind(1)
            End If
            If DomAfzEind.Length = 3 Then
                VervangdeAfz = DomAfzEind(0) & "." & DomAfzEind(1)
                VervangdeHost = "." & DomAfzEind(2)
            End If
            ' Any port other than 465 or 587 is reset to 25 with SSL off; unchecking SSL raises
            ' SSL_CheckedChanged, which stores the port in PoortORG first.
            If Poort.Text <> "465" And Poort.Text <> "587" Then
                Poort.Text = "25"
                SSL.CheckState = CheckState.Unchecked
            End If
            Application.DoEvents()
            ' Matches on the upper-cased name. Each known case sets SSL before the port, because
            ' checking SSL raises SSL_CheckedChanged, which writes PoortORG into the port box;
            ' setting the port afterwards keeps the case's value.
            Select Case UCase(VervangdeAfz)
                Case Is = "GMAIL"
                    SMTP.Text = "smtp-relay.gmail.com"
                    SSL.CheckState = CheckState.Unchecked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "YAHOO"
                    SMTP.Text = "smtp.mail.yahoo" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "465"
                    StandaardOK = True
                Case Is = "AOL"
                    SMTP.Text = "smtp.aol" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "LIVE"
                    SMTP.Text = "smtp-mail.outlook.com"
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "HOTMAIL"
                    SMTP.Text = "smtp-mail.outlook.com"
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "OUTLOOK"
                    SMTP.Text = "smtp-mail.outlook.com"
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "TELENET"
                    SMTP.Text = "smtp.telenet" & VervangdeHost
                    SSL.CheckState = CheckState.Unchecked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "SKYNET"
                    SMTP.Text = "relay.skynet" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "PROXIMUS"
                    SMTP.Text = "relay.proximus" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "BELGACOM"
                    SMTP.Text = "relay.belgacom" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "SCARLET"
                    SMTP.Text = "smtp.scarlet" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "465"
                    StandaardOK = True
                Case Is = "EURONET"
                    SMTP.Text = "smtp.euronet" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "PANDORA"
                    SMTP.Text = " uit.pandora" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "W.ONLINE"
                    SMTP.Text = "smtp.worldonline" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "XS4ALL"
                    SMTP.Text = "smtp.xs4all" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "CASEMA"
                    SMTP.Text = "smtp.ziggo" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "CHELLO"
                    SMTP.Text = "smtp.ziggo" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "DDS"
                    SMTP.Text = "smtp.dds" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "FREELER"
                    SMTP.Text = "mail.kpnmail" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "HCCNET"
                    SMTP.Text = "smtp.hccnet" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "HETNET"
                    SMTP.Text = "mail.kpnmail" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "KPN"
                    SMTP.Text = "mail.kpnmail" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "ONLINE"
                    SMTP.Text = "smtp.online" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "SOLCON"
                    SMTP.Text = "mail.solcon" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "TELE2"
                    SMTP.Text = "smtp.tele2" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "TELFORT"
                    SMTP.Text = "smtp.telfort" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "UPC"
                    SMTP.Text = "smtp.ziggo" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "SOLCON"
                    SMTP.Text = "mail.solcon" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "VODAFONE"
                    SMTP.Text = "sendmail.vodafone" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "ZIGGO"
                    SMTP.Text = "smtp.ziggo" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "ZONNET"
                    SMTP.Text = "smtp.tele2" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "1UND"
                    SMTP.Text = "smtp.1und1" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "AOL"
                    SMTP.Text = "smtp.de.aol" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "ARCOR"
                    SMTP.Text = "mail.arcor" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "COMPUSERVE"
                    SMTP.Text = "smtp.compuserve" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "EPOST"
                    SMTP.Text = "mail.epost" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "FIREBALL"
                    SMTP.Text = "smtp.firemail" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "FIRSTCAMPUS"
                    SMTP.Text = "smtp.firstcampus" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "FREENET"
                    SMTP.Text = "mx.freenet" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "GMX"
                    SMTP.Text = "mail.gmx" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "LYCOS"
                    SMTP.Text = "smtp.lycos" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "NETCOLOGNE"
                    SMTP.Text = "smtp.netcologne" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "SNAFU"
                    SMTP.Text = "mail.snafu" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "STRATO"
                    SMTP.Text = "post.strato" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "T-ONLINE"
                    SMTP.Text = "smtpmail.t-online" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "TISCALI"
                    SMTP.Text = "smtp.tiscali" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "VODAFONE"
                    SMTP.Text = "smtp.email.vodafone" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                Case Is = "T-ONLINE"
                    SMTP.Text = "smtpmail.t-online" & VervangdeHost
                    SSL.CheckState = CheckState.Checked
                    Poort.Text = "587"
                    StandaardOK = True
                ' Unknown names get no host, and StandaardOK stays False, so the dialog below is
                ' shown.
                Case Else
                    Poort.Text = "587"
                    SSL.CheckState = CheckState.Checked
            End Select
            ' PoortORG takes the final port so that a later SSL toggle restores it.
            PoortORG = Poort.Text
            WWoord.Enabled = SSL.Checked
            WWvis.Visible = SSL.Checked
        Catch
        End Try
        If StandaardOK = False Then
            Dialog1.Label1.Text = "Geen standaard instellingen voor dit e-mailadres gevonden"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Records the typed character in wkey (empty for Backspace, ChrW(8)) and sets OpenPW once the
    ''' box is empty, meaning the user has started a new password.
    ''' </summary>
    Private Sub WWoord_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles WWoord.KeyPress
        If Not e.KeyChar = ChrW(8) Then wkey = e.KeyChar Else wkey = ""
        If WWoord.Text = "" Then OpenPW = True
    End Sub

    ''' <summary>
    ''' Typing over a fully selected box clears it first. While a loaded password is shown masked
    ''' (PasswvisAlloud False), Backspace or Delete wipes the whole box instead of a single
    ''' asterisk. Each clearing raises WWoord_TextChanged, which also empties InvPW, and then sets
    ''' OpenPW.
    ''' </summary>
    Private Sub WWoord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WWoord.KeyDown
        If WWoord.TextLength = WWoord.SelectionLength Then WWoord.Text = ""
        If PasswvisAlloud = False Then
            If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
                WWoord.Text = ""
            End If
        End If
        If WWoord.Text = "" Then OpenPW = True
    End Sub

    ''' <summary>
    ''' Outside of loading, every edit copies the box text into InvPW and resets both test buttons,
    ''' so a changed password has to be tested again.
    ''' </summary>
    Private Sub WWoord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WWoord.TextChanged
        If PWLoaded = False Then
            TestSMTP.BackColor = Color.Yellow
            TestSMTP.Text = "Test SMTP server"
            TestEmail.Text = "Verstuur een test e-mail"
            TestEmail.BackColor = Color.Yellow
            InvPW = WWoord.Text
        End If

    End Sub

    ''' <summary>
    ''' Autoinsert needs a sender address to derive the domain; without one, a dialog is shown
    ''' instead.
    ''' </summary>
    Private Sub StandaardButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandaardButton.Click
        If Afzender.Text = "" Then
            Dialog1.Label1.Text = "E-mail van de afzender ontbreekt"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
            Exit Sub
        Else
            Autoinsert()
        End If
    End Sub

    ''' <summary>
    ''' Key filter for the numeric port box. Shift together with CapsLock suppresses every key. With
    ''' neither, only Enter, Backspace, Delete, the left and right arrows and keypad digits (96–105)
    ''' pass, so a top-row 5 (code 53) is dropped. With exactly one of Shift or CapsLock, codes
    ''' 47–58 also pass, along with the same keys except Delete.
    ''' </summary>
    Private Sub Poort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Poort.KeyDown
        If e.Shift = True And Control.IsKeyLocked(Keys.CapsLock) Then
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If e.Shift = False And Not Control.IsKeyLocked(Keys.CapsLock) Then
            If Not (e.KeyCode = Keys.Enter) _
                And Not (e.KeyCode = Keys.Back) _
                And Not (e.KeyCode = Keys.Delete) _
                And Not (e.KeyCode = Keys.Left) _
                And Not (e.KeyCode = Keys.Right) _
                And ((e.KeyCode) < 96 Or (e.KeyCode > 105)) Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
        End If
        If (e.Shift = True Or Control.IsKeyLocked(Keys.CapsLock)) Then
            If (e.KeyCode < 47 Or e.KeyCode > 58) Then
                If Not (e.KeyCode = Keys.Enter) _
                    And Not (e.KeyCode = Keys.Back) _
                    And Not (e.KeyCode = Keys.Left) _
                    And Not (e.KeyCode = Keys.Right) _
                    And ((e.KeyCode) < 96 Or (e.KeyCode > 105)) Then
                    e.SuppressKeyPress = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' For a check box, CheckedChanged runs before Click, so when a stored password blocks clear
    ''' display the box has already been unchecked again by the time this runs. Checked = False here
    ''' therefore marks the refused attempt, and the explanation is shown.
    ''' </summary>
    Private Sub WWvis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WWvis.Click
        If WWoord.Text = "" Then PasswvisAlloud = True
        If PasswvisAlloud = False And WWvis.Checked = False Then
            Dialog1.Label1.Text = "Wachtwoordtekens weergeven kan enkel nadat het wachtwoord verwijderd is"
            Dialog1.ShowDialog()
            Dialog1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Assigning "" to the Char PasswordChar gives the null character, which turns masking off. In
    ''' the refused case the mask is restored and the box unchecked, which raises this handler once
    ''' more and takes the same branch. An empty password box gets focus so a new password can be
    ''' typed.
    ''' </summary>
    Private Sub WWvis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WWvis.CheckedChanged
        If WWoord.Text = "" Then PasswvisAlloud = True
        If PasswvisAlloud = True And WWvis.Checked = True Then
            WWoord.PasswordChar = ""
        Else
            WWoord.PasswordChar = "*"
            WWvis.CheckState = CheckState.Unchecked
        End If
        If WWoord.Text = "" Then WWoord.Select()

    End Sub

    ''' <summary>
    ''' Unchecking SSL stores the current port in PoortORG and forces 25; checking it again restores
    ''' the stored port, so 587 → 25 → 587. The password box and the show-password box follow the
    ''' SSL state.
    ''' </summary>
    Private Sub SSL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSL.CheckedChanged
        If SSL.Checked = False Then
            PoortORG = Poort.Text
            Poort.Text = "25"
        Else
            Poort.Text = PoortORG
        End If
        WWoord.Enabled = SSL.Checked
        WWvis.Visible = SSL.Checked
    End Sub

    ''' <summary>
    ''' Runs on every change of the sender text, so a warning dialog can appear mid-typing as soon
    ''' as a listed domain marker appears. InStr with vbTextCompare ignores case, and
    ''' Scorebord.KeepMouseOn is set before each dialog.
    ''' </summary>
    Private Sub Afzender_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Afzender.TextChanged
        TestEmail.BackColor = Color.Yellow
        TestEmail.Text = "Verstuur een test e-mail"
        If InStr(UCase(Afzender.Text), "@GMAIL.", vbTextCompare) <> 0 Then
            Scorebord.KeepMouseOn = True
            Dialog2.Label1.Text = "Gmail blokkeert de toegang voor externe programma's"
            Dialog2.Label2.Text = "gebruik voor de afzender een ander emailadres"
            Dialog2.Width = 1200
            Dialog2.ShowDialog()
            Dialog2.Dispose()
        Else
            ' The four InStr positions are combined with a bitwise Or, which is non-zero whenever
            ' at least one marker is found.
            If (InStr(UCase(Afzender.Text), "@HOTMAIL.", vbTextCompare) _
            Or InStr(UCase(Afzender.Text), "@OUTLOOK.", vbTextCompare) _
            Or InStr(UCase(Afzender.Text), "@LIVE.", vbTextCompare) _
            Or InStr(UCase(Afzender.Text), "@MSN.", vbTextCompare)) <> 0 Then
                Scorebord.KeepMouseOn = True
                Dialog2.Label1.Text = "Deze account blokkeert de toegang voor externe programma's"
                Dialog2.Label2.Text = "gebruik voor de afzender een ander emailadres"
                Dialog2.Width = 1200
                Dialog2.ShowDialog()
                Dialog2.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hovering over Close sets Nosave before the click moves focus, so the Validating of the field
    ''' being left cannot block closing; leaving the button turns the checks back on.
    ''' </summary>
    Private Sub SluitenKnop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SluitenKnop.MouseEnter
        Nosave = True
    End Sub

    Private Sub SluitenKnop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SluitenKnop.MouseLeave
        Nosave = False
    End Sub

End Class
