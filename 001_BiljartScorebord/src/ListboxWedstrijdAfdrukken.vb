' Shows the saved match sheets (".dat" files) of one subfolder and lets the user pick one to
' print. On load, the form scales its layout by Spelers.Verhh and Spelers.Verhv. It fills the
' combo box with the subfolder names and lists the files of the folder chosen on the Uitslagen
' form. Choosing another subfolder rebuilds the list, but only after Loaded is set at the end of
' loading. Filedir always holds the current folder with a trailing backslash, and the click and
' Enter handlers use it to rebuild the full path for VraagAfdrukken and then PrintFromKiezen.
Option Compare Text
Imports System.IO

Public Class ListboxWedstrijdAfdrukken
    Private Loaded As Boolean = False
    Private Filedir As String = ""
    Private DefaultAfdrukFont As System.Drawing.Font

    ''' <summary>
    ''' Measures on a Graphics made from the desktop handle, so no painted control is needed. No
    ''' return type is declared, so the SizeF comes back as Object and callers read ".width"
    ''' late-bound.
    ''' </summary>
    Function MeasureString(ByVal input As String, ByVal Fontn As Font)
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Dim rectSize As SizeF = g.MeasureString(input, Fontn)
            Return rectSize
        End Using
    End Function

    Private Sub Sluiten_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub WedstrijdenAfdrukken_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Design sizes are multiplied by the horizontal factor Verhh or the vertical factor Verhv.
        ' For example, with Verhh 1.5 the form becomes 2025 wide.
        Me.Width = 1350 * Spelers.Verhh
        Me.Cursor = Spelers.cur
        With Sluiten
            .Top = 10
            .Left = 10 * Spelers.Verhh
            .Width = 250 * Spelers.Verhh
            .Height = 50 * Spelers.Verhv
            .Font = Uitslagen.Sluiten.Font
            ' Top was set to 10 above and is scaled here, so it ends up as 10 * Verhh.
            .Top = .Top * Spelers.Verhh
            .Cursor = Spelers.cur
        End With
        With ListBox1
            .Left = Sluiten.Left
            ' Leaves the same margin on both sides. For example, a width of 1350 with Left 10
            ' gives 1330.
            .Width = Me.Width - (2 * Sluiten.Left)
            .Top = Sluiten.Bottom + Sluiten.Top
            .Height = (700 * Spelers.Verhv) - (20 * Spelers.Verhh) - Sluiten.Bottom
            .Font = New System.Drawing.Font(Me.ListBox1.Font.Name, ListBox1.Font.Size * Spelers.Verhh)
        End With
        DefaultAfdrukFont = ListBox1.Font


        With ComboBox1
            .Font = Uitslagen.ComboBox1.Font
            .Width = (185 * Spelers.Verhh) + SystemInformation.VerticalScrollBarWidth
            ' Simplifies to ListBox1.Right - Width - 2, which right-aligns the combo box with the
            ' list just inside its edge.
            .Left = Me.Width - ComboBox1.Width - (Me.Width - ListBox1.Right) - 2
            .Height = Sluiten.Height
            .Top = Sluiten.Top + 2
            .Text = Uitslagen.ComboBox1.Text
            .Cursor = Spelers.cur
        End With
        With WedstrijdLabel
            .Top = Sluiten.Top
            .Width = 300 * Spelers.Verhh
            .Height = Sluiten.Height
            ' Places the label directly left of the combo box.
            .Left = ComboBox1.Left - WedstrijdLabel.Width
            .Font = Sluiten.Font
            .Cursor = Spelers.cur
        End With
        ' Lists 10 and 11 share the "Sets" folder. All other lists use a folder named after the
        ' game type.
        If Spelers.LijstNummer = 10 Or Spelers.LijstNummer = 11 Then Filedir = Spelers.Wedstrijdbladenmap & "Sets\" Else Filedir = Spelers.Wedstrijdbladenmap & Spelers.SpelsoortNaam & "\"
        If Directory.Exists(Filedir) Then
            Try
                For Each MapA As String In Directory.GetDirectories(Filedir)
                    ' Drops leading characters until no backslash is left, keeping only the last
                    ' segment. For example, "D:\Bladen\Sets\Poule A" becomes "Poule A".
                    Do Until InStr(MapA, "\") <= 0
                        MapA = MapA.Remove(0, 1)
                    Loop
                    ComboBox1.Items.Add(MapA)
                Next
            Catch
                'Geen map
            End Try
        End If
        ' Loaded is still False here, so a selection change raised now does not trigger
        ' DochangeComBoBox.
        ComboBox1.SelectedItem = Uitslagen.ComboBox1.Text
        Dim MapCb As String = Uitslagen.ComboBox1.Text
        ' The file folder comes from the Uitslagen combo box text, not from this form's own
        ' selection.
        Filedir &= MapCb & "\"
        Application.DoEvents()
        If Directory.Exists(Filedir) Then
            Try
                For Each Mapnaam As String In Directory.GetFiles(Filedir, "*.dat")
                    ' The comparison ignores case, so a name ending in ".DAT" also loses its extension
                    ' in the list.
                    If Mapnaam.EndsWith(".dat", StringComparison.OrdinalIgnoreCase) Then Mapnaam = System.IO.Path.GetFileNameWithoutExtension(Mapnaam)
                    Dim fsize As Decimal = 0
                    ' Shrinks the font in 0.1-point steps until the name fits. The smaller font
                    ' stays for later names, so the list ends up in the size its widest name
                    ' needs. For example, a name 1400 wide in a 1330 list goes from 12 to 11.9,
                    ' 11.8 and so on.
                    Do While MeasureString(Mapnaam, ListBox1.Font).width > ListBox1.Width
                        fsize = ListBox1.Font.Size - 0.1
                        ListBox1.Font = New System.Drawing.Font(Me.ListBox1.Font.Name, System.Convert.ToSingle(fsize))
                    Loop
                    ListBox1.Items.Add(Mapnaam)
                Next
            Catch

            End Try
        End If
        ' Fits the form to the list with a bottom margin equal to the top one, then centres it on
        ' the screen size ResH × ResV.
        Me.Height = ListBox1.Bottom + Sluiten.Top
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
        Application.DoEvents()
        ' Set last, so combo box events fired while loading are ignored.
        Loaded = True
    End Sub

    Private Sub Sluiten_Click_1(sender As Object, e As EventArgs) Handles Sluiten.Click
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Loaded Then DochangeComBoBox()
    End Sub
    ''' <summary>
    ''' Rebuilds the file list for the subfolder now shown in the combo box.
    ''' </summary>
    Sub DochangeComBoBox()
        ListBox1.Items.Clear()
        ' Starts again from the list font saved at load, so the shrinking below is not carried over from the
        ' previous folder.
        ListBox1.Font = DefaultAfdrukFont
        Dim subMap As String = ComboBox1.Text
        ' Uses the same folder rule as loading, but Filedir is replaced whole, so later clicks
        ' build paths in the new subfolder.
        If Spelers.LijstNummer = 10 Or Spelers.LijstNummer = 11 Then Filedir = Spelers.Wedstrijdbladenmap & "Sets\" & subMap & "\" Else Filedir = Spelers.Wedstrijdbladenmap & Spelers.SpelsoortNaam & "\" & subMap & "\"
        If Directory.Exists(Filedir) Then
            Try
                For Each Mapnaam As String In Directory.GetFiles(Filedir, "*.dat")
                    If Mapnaam.EndsWith(".dat", StringComparison.OrdinalIgnoreCase) Then Mapnaam = System.IO.Path.GetFileNameWithoutExtension(Mapnaam)
                    Dim fsize As Decimal = 0
                    Do While MeasureString(Mapnaam, ListBox1.Font).width > ListBox1.Width
                        fsize = ListBox1.Font.Size - 0.1
                        ListBox1.Font = New System.Drawing.Font(Me.ListBox1.Font.Name, System.Convert.ToSingle(fsize))
                    Loop
                    ListBox1.Items.Add(Mapnaam)
                Next
            Catch

            End Try
        End If
        ListBox1.Focus()
        Me.Height = ListBox1.Bottom + Sluiten.Top
        Me.Left = Spelers.ResH / 2 - Me.Width / 2
        Me.Top = Spelers.ResV / 2 - Me.Height / 2
    End Sub

    Private Sub ComboBox1_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseClick
        ' A single click opens the drop-down list.
        ComboBox1.DroppedDown = True
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        Dim SelectedIndexVoorraadVanBoven As Integer
        With DirectCast(sender, System.Windows.Forms.ListBox)
            Dim MousePt As New Point(e.X, e.Y)
            ' IndexFromPoint gives -1 when the click lands below the last item, and the existing
            ' selection then stays.
            SelectedIndexVoorraadVanBoven = .IndexFromPoint(MousePt)
        End With

        If SelectedIndexVoorraadVanBoven >= 0 Then ListBox1.SelectedItem = ListBox1.Items(SelectedIndexVoorraadVanBoven)

        ' An empty selection (Nothing) counts as equal to "" here, so nothing opens.
        If ListBox1.SelectedItem <> "" Then
            With VraagAfdrukken
                .Label1.Text = ListBox1.SelectedItem
                ' Re-adds the ".dat" extension that was stripped for display.
                .OpenWedstrijblad = Filedir & ListBox1.SelectedItem & ".dat"
                .ShowDialog()
                ' Only an OK answer leads on to the print form, which gets the same path.
                If .DialogResult = DialogResult.OK Then
                    VraagAfdrukken.Dispose()
                    With PrintFromKiezen
                        .Afdrukbestand = Filedir & ListBox1.SelectedItem & ".dat"
                        .ShowDialog()
                        .Dispose()
                    End With
                End If
            End With
            VraagAfdrukken.Dispose()
            ' Clears the selection, so the same item can be clicked again.
            ListBox1.SelectedItem = Nothing
        End If

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter follows the same path as a click, but leaves the selection in place.
        If e.KeyCode = System.Windows.Forms.Keys.Return And ListBox1.SelectedItem <> "" Then
            With VraagAfdrukken
                .Label1.Text = ListBox1.SelectedItem
                .OpenWedstrijblad = Filedir & ListBox1.SelectedItem & ".dat"
                .ShowDialog()
                If .DialogResult = DialogResult.OK Then
                    VraagAfdrukken.Dispose()
                    With PrintFromKiezen
                        .Afdrukbestand = Filedir & ListBox1.SelectedItem & ".dat"
                        .ShowDialog()
                        .Dispose()
                    End With
                End If
            End With
            VraagAfdrukken.Dispose()
        End If
    End Sub

    Private Sub ComboBox1_ComboBox1(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed
        ' Returns focus to the list after a subfolder is picked.
        ListBox1.Focus()
    End Sub
End Class
