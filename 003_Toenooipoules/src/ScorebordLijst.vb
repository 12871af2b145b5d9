''' <summary>
''' Shows a dialog listing ten fixed scoreboard list names in TextBox1 to TextBox10 and hands the
''' chosen name to Form1.ScorebordLijstNaam. On load, every size and position is a pixel value
''' multiplied by Form1.Verhh. If Form1.ScorebordSpelersLijst holds a number above zero, that entry
''' is preselected in lime and the choice is locked. While unlocked, a mouse press on any text box
''' runs ClickHandler, which colours the focused box lime and the others white. OK reads the lime
''' colour back, so the background colour is the only record of the selection.
''' </summary>
Public Class ScorebordLijst
    ''' <summary>
    ''' Hides the typing caret of the window whose handle is passed; ClickHandler calls it on each
    ''' list box.
    ''' </summary>
    Public Declare Function HideCaret Lib "user32" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' Scratch fields shared by three loops that fetch TextBox1 to TextBox10 by name.
    ''' </summary>
    Dim TextBString As String
    Dim TextB As TextBox
    ''' <summary>
    ''' Background for boxes that are not selected.
    ''' </summary>
    Dim Bcolor As Color = Color.White
    ''' <summary>
    ''' Set on load when Form1 already names a list; while True, clicks cannot change the selection.
    ''' </summary>
    Dim GeenLijstKeuze As Boolean = False
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' OK_Button: DialogResult OK
        Dim AnyPouleGekozen As Boolean = False
        ' Every box is checked; if several were lime, the last one in order 1 to 10 would win.
        For i As Integer = 1 To 10
            TextBString = "Textbox" + CStr(i) 'Haal de Spelerstextboxes stuk voor stuk uit de lijst over. 
            ' The string indexer of Controls ignores case, so "Textbox1" finds TextBox1;
            ' DirectCast throws if a name is missing.
            TextB = DirectCast(Controls(TextBString), TextBox) 'Doe die textboxes in de lijst over van  controls
            If TextB.BackColor = Color.Lime Then
                Form1.ScorebordLijstNaam = TextB.Text
                AnyPouleGekozen = True
            End If
        Next
        ' With no lime box the dialog stays open and nothing is returned.
        If AnyPouleGekozen Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Cancel_button: dialogresult.Cancel
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ScorebordLijst_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Every pixel value is scaled, e.g. with Verhh at 1.2 the form is 900 wide.
        Me.Width = 750 * Form1.Verhh
        With Titel
            .Left = 10 * Form1.Verhh
            .Top = .Left
            .Width = Me.Width - 20 * Form1.Verhh
            With Titel
                .Height = .Height * Form1.Verhh
                .Font = New Font(Titel.Font.Name, Titel.Font.Size * Form1.Verhh)
            End With
        End With
        With Aanwijzing
            .Top = Titel.Bottom + 5 * Form1.Verhh
            .Left = Titel.Left
            .Height = Titel.Height
            .Font = Titel.Font
            .Width = Titel.Width
        End With

        With TextBox1
            .Left = Titel.Left
            .Top = Aanwijzing.Bottom + 10 * Form1.Verhh
            .Width = 350 * Form1.Verhh
            .Font = Titel.Font
            .Cursor = Cursors.Default
        End With
        ' Bottm follows the lower edge of the previous box, so TextBox2 to TextBox10 stack 4*Verhh
        ' apart with TextBox1's size and font.
        Dim Bottm As Integer = TextBox1.Bottom
        For i As Integer = 2 To 10
            TextBString = "Textbox" + CStr(i) 'Haal de Spelerstextboxes stuk voor stuk uit de lijst over. 
            TextB = DirectCast(Controls(TextBString), TextBox) 'Doe die textboxes in de lijst over van  controls
            With TextB
                .Height = TextBox1.Height
                .Font = TextBox1.Font
                .Width = TextBox1.Width
                .Top = Bottm + 4 * Form1.Verhh
                .Cursor = Cursors.Default
            End With
            Bottm = TextB.Bottom
        Next
        With OK_Button
            .Width *= Form1.Verhh
            .Height *= Form1.Verhh
            .Font = Titel.Font
            .Left = 450 * Form1.Verhh
            ' Both buttons sit right of the list, OK level with the third box and Cancel (below)
            ' with the seventh.
            .Top = TextBox3.Top
        End With
        With Cancel_Button
            .Width = OK_Button.Width
            .Height = OK_Button.Height
            .Font = Titel.Font
            .Left = OK_Button.Left
            .Top = TextBox7.Top
        End With
        For Each c As Control In Controls
            If TypeOf c Is TextBox Then
                AddHandler c.MouseDown, AddressOf ClickHandler
            End If
        Next
        TextBox1.Text = "Klein-Vrijspel"
        TextBox2.Text = "Klein-Band"
        TextBox3.Text = "Klein-Kader"
        TextBox4.Text = "Klein-Drieband"
        TextBox5.Text = "Matchtafel-Vrijspel"
        TextBox6.Text = "Matchtafel-Band"
        TextBox7.Text = "Matchtafel-Kader"
        TextBox8.Text = "Matchtafel-Drieband"
        TextBox9.Text = "Sets"
        TextBox10.Text = "Andere-spelsoort"
        ' E.g. a value of 3 makes TextBox3 lime and locks it, so OK returns "Klein-Kader".
        If Val(Form1.ScorebordSpelersLijst) > 0 Then
            GeenLijstKeuze = True
        End If
        Select Case Form1.ScorebordSpelersLijst
            Case 1 : TextBox1.BackColor = Color.Lime
            Case 2 : TextBox2.BackColor = Color.Lime
            Case 3 : TextBox3.BackColor = Color.Lime
            Case 4 : TextBox4.BackColor = Color.Lime
            Case 5 : TextBox5.BackColor = Color.Lime
            Case 6 : TextBox6.BackColor = Color.Lime
            Case 7 : TextBox7.BackColor = Color.Lime
            Case 8 : TextBox8.BackColor = Color.Lime
            ' Values 9 and 10 map crosswise: 9 highlights TextBox10 and 10 highlights TextBox9.
            Case 9 : TextBox10.BackColor = Color.Lime
            Case 10 : TextBox9.BackColor = Color.Lime
        End Select
        ' The height ends 10*Verhh below the last box, then the form is centred on Form1.MiddelW
        ' and Form1.MiddelH.
        Me.Height = TextBox10.Bottom + 10 * Form1.Verhh
        Me.Left = Form1.MiddelW - Me.Width / 2
        Me.Top = Form1.MiddelH - Me.Height / 2
    End Sub
    Private Sub ClickHandler(ByVal sender As Object, ByVal e As MouseEventArgs)
        If GeenLijstKeuze = False Then
            For i As Integer = 1 To 10
                TextBString = "Textbox" + CStr(i) 'Haal de Spelerstextboxes stuk voor stuk uit de lijst over. 
                TextB = DirectCast(Controls(TextBString), TextBox) 'Doe die textboxes in de lijst over van  controls
                ' The highlight follows the focused box, so at most one box is lime after a click.
                If TextB.Focused Then
                    TextB.BackColor = Color.Lime
                Else
                    TextB.BackColor = Bcolor
                End If
                ' Run for every box on each click, so no box shows a caret.
                HideCaret(TextB.Handle.ToInt32)
            Next
        End If
    End Sub
End Class
