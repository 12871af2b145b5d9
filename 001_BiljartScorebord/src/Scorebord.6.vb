' Turns one pending key code, held in the shared KEY field, into a scoreboard action for a
' two-sided match. One group of codes lowers the current run of the side whose entry box is
' visible, and another group raises it. Code 13 commits that run and passes the turn, and code 111
' reopens the other side's last committed turn for correction. Side A's block runs first, and
' whichever of NPA or NPB is visible decides which side acts; runs per turn sit in PuntenSA and
' PuntenSB, indexed by the turn count in BRT, totals sit in BPA and BPB, and each committed run is
' appended to the file at Spelers.LastMatchData. Flags such as KeyContr, NoCor,
' CorrectionBlockA/B, MaxBack and the CorPunten fields carry state from one call to the next, so
' the caller must set KEY, and FromKeys for codes 37 to 40, before each call.
Option Compare Text
Imports System.Timers
Imports System.IO
Imports System.Security.AccessControl
Imports NAudio.Gui
Imports NAudio.Wave
Partial Public Class Scorebord
 Inherits System.Windows.Forms.Form

''' <summary>
''' Reads the shared KEY field instead of taking parameters. The normal paths finish by setting KEY
''' back to 0, so a stale code is not replayed on the next call.
''' </summary>
Public Sub dokey()
  ' Both timeout flags are cleared for every code, before any filtering, so even a code that is
  ' then dropped clears them.
  TimeoutExtended = False
  TimeoutEnded = False
  ' Codes 37 to 40 are accepted only when the caller raised FromKeys first; otherwise they are
  ' dropped here with KEY reset.
  If FromKeys = False And KEY > 36 And KEY < 41 Then
   KEY = 0
   Exit Sub
  End If
  ' FromKeys is one-shot. It is cleared for every code that gets this far, so it must be raised
  ' again before each call that should let codes 37 to 40 through.
  FromKeys = False
  ' A commit is ignored while neither entry box is shown, as happens after the end-of-set branch
  ' of B's commit, which leaves both boxes hidden.
  If KEY = 13 And NPA.Visible = False And NPB.Visible = False Then
   KEY = 0
   Exit Sub
  End If
  ' KeyContr acts as a latch. Once a key has been processed it stays True, and every later code
  ' except 111 is discarded until it is cleared; in this method it is cleared only when the
  ' last-turns notice is shown.
  If KeyContr = True And KEY <> 111 Then
   KEY = 0
   Exit Sub
  End If
  ' BeginTijd1Sec is raised for every handled key and is lowered again only by a commit (13).
  BeginTijd1Sec = True
  KeyContr = True
  ' Side A acts when its entry box is visible. BRT.Text is compared numerically with 1000, so
  ' input stops once that many turns are counted.
  If NPA.Visible = True And BRT.Text < 1000 Then
    Select Case KEY

     ' Decrease by one. With no turns yet (BRT 0) and a run of 0 or 1, ShottimeOn is called; any
     ' other state restarts the shot clock through ShottimeStart.
     Case 100
      If Val(BRT.Text) = 0 And Val(NPA.Text) < 2 Then
       ShottimeOn()
      Else
       ShottimeStart()
      End If
      ' Only this decrement code honours MultiInput. When MultiInput is on, the run is left as it
      ' is and only the colours and the remaining-count hint below are refreshed.
      If Spelers.MultiInput = False Then
       If Val(NPA.Text) > 0 Then
        Inputstring = ""
        ' The -= 1 converts the text to a number and back, so the box must hold a numeric string.
        ' The > 0 test keeps the run from going below zero.
        NPA.Text -= 1
        ' DoEvents lets the new digit repaint at once, before the colour logic below runs.
        System.Windows.Forms.Application.DoEvents()
       End If
      End If
      ' Resets the normal colours. Lists other than 10 use white for A and yellow for B; list 10
      ' swaps them when Kleurwissel is on and GespeeldeSets is even.
      If Spelers.LijstNummer <> 10 Then
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
      End If
      ' Red text is the normal state. A blue background with white text marks a run that reaches
      ' the target; the increment codes set that.
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      ' The remaining-to-target hint applies only in target mode (SetTSPBRT False). Remaining =
      ' TSPA - BPA - NPA; with Ring5 it shows for 1 to 5, otherwise for 1 to 3. Example: target
      ' 50, total 44, run 2 gives 4, which shows with Ring5 and is hidden without it.
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      ' Only the acting side's hint stays on screen.
      NTMB.Visible = False

     ' Same as the first decrement code, but without the MultiInput test, so it always lowers a
     ' positive run and always clears Inputstring.
     Case 33
      If Val(BRT.Text) = 0 And Val(NPA.Text) < 2 Then
       ShottimeOn()
      Else
       ShottimeStart()
      End If
      Inputstring = ""
      If Val(NPA.Text) > 0 Then
       NPA.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.LijstNummer <> 10 Then
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      ' Hint recomputed after the decrement. Lowering the run makes the remaining count larger, so
      ' the hint can disappear once it passes 5 or 3.
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' Increase by one. In turns mode (SetTSPBRT True) there is no cap; otherwise the run stops at
     ' TSPA - BPA. Example: a total of 45 against a target of 50 lets the run rise to 5 and no
     ' further.
     Case 102
      ShottimeStart()
      ' Like its paired decrement code, this code leaves the run unchanged while MultiInput is on,
      ' but the colour and hint updates below still run.
      If Spelers.MultiInput = False Then
       If Spelers.SetTSPBRT = True Then
        NPA.Text += 1
       Else
        If Val(BPA.Text) + Val(NPA.Text) < Val(TSPA.Text) Then
         NPA.Text += 1
        End If
       End If
       System.Windows.Forms.Application.DoEvents()
      End If
      ' A run that lands exactly on the target gets the blue/white marking, and the shot clock is
      ' hidden when MeetAfstoottijd is set.
      If Spelers.SetTSPBRT = False And Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
       NPA.BackColor = Color.Blue
       NPA.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.LijstNummer <> 10 Then
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       Else
        If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
         NPA.BackColor = Color.Yellow
         NPB.BackColor = Color.White
        Else
         NPA.BackColor = Color.White
         NPB.BackColor = Color.Yellow
        End If
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      ' The bell rings only on the step where total plus run lands exactly 5 (Ring5) or 3 below
      ' the target. Lowering and raising again across that point rings it again; decrement codes
      ' never ring it.
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 5 Then
          ' Background mode returns at once, so key handling does not wait for the sound to
          ' finish.
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' Increment variant without the MultiInput test. Its DoEvents runs even when the cap leaves
     ' the run unchanged.
     Case 34
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPA.Text += 1
      Else
       If Val(BPA.Text) + Val(NPA.Text) < Val(TSPA.Text) Then
        NPA.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
       NPA.BackColor = Color.Blue
       NPA.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.LijstNummer <> 10 Then
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       Else
        If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
         NPA.BackColor = Color.Yellow
         NPB.BackColor = Color.White
        Else
         NPA.BackColor = Color.White
         NPB.BackColor = Color.Yellow
        End If
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' Decrement variant with the same behaviour as code 33: no MultiInput test, and ShottimeOn is
     ' used only in the opening state.
     Case 37
      If Val(BRT.Text) = 0 And Val(NPA.Text) < 2 Then
       ShottimeOn()
      Else
       ShottimeStart()
      End If
      Inputstring = ""
      If Val(NPA.Text) > 0 Then
       NPA.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.LijstNummer <> 10 Then
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' Increment variant, same as code 34: capped at the target in target mode, and bell and hint
     ' checked after the step.
     Case 38
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPA.Text += 1
      Else
       If Val(BPA.Text) + Val(NPA.Text) < Val(TSPA.Text) Then
        NPA.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
       NPA.BackColor = Color.Blue
       NPA.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.LijstNummer <> 10 Then
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       Else
        If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
         NPA.BackColor = Color.Yellow
         NPB.BackColor = Color.White
        Else
         NPA.BackColor = Color.White
         NPB.BackColor = Color.Yellow
        End If
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' A further increment code with the same cap, colour, bell and hint rules as code 34.
     Case 39
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPA.Text += 1
      Else
       If Val(BPA.Text) + Val(NPA.Text) < Val(TSPA.Text) Then
        NPA.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
       NPA.BackColor = Color.Blue
       NPA.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.LijstNummer <> 10 Then
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       Else
        If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
         NPA.BackColor = Color.Yellow
         NPB.BackColor = Color.White
        Else
         NPA.BackColor = Color.White
         NPB.BackColor = Color.Yellow
        End If
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' A further decrement code, identical in effect to code 33.
     Case 40
      If Val(BRT.Text) = 0 And Val(NPA.Text) < 2 Then
       ShottimeOn()
      Else
       ShottimeStart()
      End If
      Inputstring = ""
      If Val(NPA.Text) > 0 Then
       NPA.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.LijstNummer <> 10 Then
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' Increment code identical to code 34. Of the increment codes for side A, only code 102 looks
     ' at MultiInput.
     Case 107
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPA.Text += 1
      Else
       If Val(BPA.Text) + Val(NPA.Text) < Val(TSPA.Text) Then
        NPA.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
       NPA.BackColor = Color.Blue
       NPA.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.LijstNummer <> 10 Then
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       Else
        If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
         NPA.BackColor = Color.Yellow
         NPB.BackColor = Color.White
        Else
         NPA.BackColor = Color.White
         NPB.BackColor = Color.Yellow
        End If
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' Decrement code identical to code 33.
     Case 109
      If Val(BRT.Text) = 0 And Val(NPA.Text) < 2 Then
       ShottimeOn()
      Else
       ShottimeStart()
      End If
      Inputstring = ""
      If Val(NPA.Text) > 0 Then
       NPA.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.LijstNummer <> 10 Then
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False

     ' Correction: reopens side B's most recent committed turn while A is entering. It is refused
     ' when a correction has already been made (NoCor), while CorrectionBlockB is set (set just
     ' below and cleared only by B's commit), or before any turn exists.
     Case 111
      If NoCor = True Or CorrectionBlockB = True Or Val(BRT.Text) < 1 Then
       Exit Sub
      End If
      ' NoCor is never cleared in this method, so a further correction needs it reset before this
      ' guard lets it through. NoPlayerSwitch stays set until the next commit.
      NoPlayerSwitch = True
      NoCor = True
      ShottimeOff()
      CorrectionBlockB = True
      ' Red background with yellow text marks the box being corrected.
      NPB.BackColor = Color.Red
      NPB.ForeColor = Color.Yellow
      If Val(BRT.Text) = 0 Then
       KEY = 0
       Exit Sub
      End If
      ' MaxBack counts commits since the last correction, up to 3. At 3, A's pending run is also
      ' saved in MaxBackNPA; B's commit raises MaxBack back to 3 before choosing, so that copy is
      ' the one restored there, and CorPuntenA covers lower counts.
      If MaxBack = 3 Then MaxBackNPA = Val(NPA.Text)
      If MaxBack > 0 Then MaxBack -= 1
      CorPuntenA = Val(NPA.Text)
      NPB.Visible = True
      NPA.Visible = False
      SpelerBUit = False
      ' NPB is centred under BPB but kept on the same row as NPA.
      NPB.Location = New Point((BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2)), NPA.Top)
      ' B's last committed run sits at index BRT, because A's commit raises BRT before storing
      ' while B's commit stores at the current BRT. Example: after turn 4 both sides' runs are at
      ' index 4, and this puts PuntenSB(4) back into NPB.
      NPB.Text = PuntenSB(Val(BRT.Text))
      DelLeft = True
      DeleteLastData()
      ' The reopened run is taken back out of B's total. The clamp keeps the total at 0 or above
      ' if the stored values disagree.
      BPB.Text = Val(BPB.Text) - Val(NPB.Text)
      If Val(BPB.Text) < 0 Then
       BPB.Text = 0
      End If
      ' B's high run is rebuilt from turns 0 to BRT-1, leaving out the reopened turn. Example:
      ' runs 3, 7, 2 at turns 1 to 3, with turn 3 reopened, give 7.
      HSB.Text = 0
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
        ' A's hint is hidden because B is now the side entering.
        NTMA.Visible = False
       Else
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
        NTMA.Visible = False
       End If
      End If
      For N1 = 0 To Val(BRT.Text) - 1
       If PuntenSB(N1) > Val(HSB.Text) Then
        HSB.Text = PuntenSB(N1)
       End If
      Next
      ' The reopened slot is zeroed, so it holds nothing until B commits that turn again.
      PuntenSB(Val(BRT.Text)) = 0
      ' Reverses the end-of-set state that B's commit sets (AdjustBackColors, Endcolor True, print
      ' and begin buttons shown), so a reopened turn shows the board in play again.
      AdjustBackColorsBlack()
      Endcolor = False
      AfdrukKnop.Visible = False
      BeginKnop.Visible = False
      System.Windows.Forms.Application.DoEvents()

     ' Commit for side A: adds the run to BPA, records it under a new turn number, logs it to the
     ' match file and hands entry to B.
     Case 13
      NoPlayerSwitch = False
      Spelers.DoNotSave = False
      BeginTijd1Sec = False
      ' Each commit resets the timeout allowance to TimeOutset and drops any extra timeout.
      TimeOutTime = TimeOutset
      ExtraTimeout = 0
      If Spelers.MeetAfstoottijd = True Then
       ShottimeStart()
      End If
      Inputstring = ""
      ' Clears the latch that stopped B from reopening A's turn, so this newly committed turn can
      ' be corrected again.
      CorrectionBlockA = False
      BPA.Text = Val(BPA.Text) + Val(NPA.Text)
      ' HSA is replaced only when no earlier run, turn 0 included, is at least as large as the new
      ' one; ties keep the old value. The scan runs before BRT rises, so the new slot is excluded.
      ' Example: earlier runs 4 and 9 with a new run of 9 leave HSA unchanged, and a run of 10
      ' sets it.
      Dim Empty As Boolean = True
      For N1 = 0 To Val(BRT.Text)
       If PuntenSA(N1) >= Val(NPA.Text) Then
        Empty = False
       End If
      Next
      If Empty Then HSA.Text = NPA.Text
      ' BRT rises before the store, so A's run for turn n always lands in PuntenSA(n).
      BRT.Text += 1
      PuntenSA(Val(BRT.Text)) = Val(NPA.Text)
      ' MaxBack is capped at 3. The correction cases use its value to choose which saved run to
      ' restore.
      If MaxBack < 3 Then MaxBack += 1
      ' Restores B's pending run saved by a correction. It is 0 when no correction happened,
      ' because CorPuntenB is reset after each use.
      If MaxBack = 3 Then
       NPB.Text = MaxBackNPB
       MaxBackNPB = 0
      Else
       NPB.Text = CorPuntenB
      End If
      CorPuntenB = 0
      ' First turn of a match (BRT just became 1). Marker files are prepared and the match file is
      ' started fresh; a StreamWriter without append overwrites, so recommitting turn 1 after a
      ' correction rewrites the header instead of adding a second one.
      If Val(BRT.Text) = 1 And NPB.Visible = False Then
       Spelers.ReopenNotAllowed = False
       Spelers.LijstIsAndere = False
       Spelers.SetAttribNormal(Spelers.TempMap & "WedstrijdNotEnded")
       System.Windows.Forms.Application.DoEvents()
       ' The empty Using block only creates or truncates the marker file; nothing is written to
       ' it.
       Using EndedFile As New StreamWriter(Spelers.TempMap & "WedstrijdNotEnded")
       End Using
       System.Windows.Forms.Application.DoEvents()
       ' For list numbers below 10, the set-series marker is removed and SetsOnderbroken is
       ' cleared.
       If Spelers.LijstNummer < 10 Then
        Spelers.SetsOnderbroken = False
        If File.Exists(Spelers.TempMap & "SetSerieNotEnded") Then
         File.Delete(Spelers.TempMap & "SetSerieNotEnded")
        End If
       End If
       System.Windows.Forms.Application.DoEvents()
       ' FileNotSaved is created empty, and only when it does not already exist.
       If File.Exists(Spelers.TempMap & "FileNotSaved") = False Then
        Using ErrorFile As New StreamWriter(Spelers.TempMap & "FileNotSaved")
        End Using
       End If
       Spelers.SetAttribNormal(Spelers.LastMatchData)
       System.Windows.Forms.Application.DoEvents()
       Using LastData As New StreamWriter(Spelers.LastMatchData)
        LastData.WriteLine(Spelers.SpelsoortNaam)
        If Spelers.OngelijkeBeurten = True Then
         If Spelers.SetTSPBRT = True Then
          LastData.WriteLine("MaxBeurten;" & Spelers.BeurtenMaximum & ";OB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
         Else
          LastData.WriteLine("SetTSP;" & Spelers.BeurtenMaximum & ";OB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
         End If
        Else
         If Spelers.SetTSPBRT = True Then
          LastData.WriteLine("MaxBeurten;" & Spelers.BeurtenMaximum & ";GB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
         Else
          LastData.WriteLine("SetTSP;" & Spelers.BeurtenMaximum & ";GB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
         End If
        End If
        LastData.WriteLine(DatumFile)
        LastData.WriteLine(SPA.Text)
        LastData.WriteLine(TSPA.Text)
        LastData.WriteLine(SPB.Text)
        ' TSPB is written without a line end and every run is prefixed with vbCrLf, so the file
        ' never ends in a newline. Later appends and the set-count rewrite depend on this to keep
        ' one value per line.
        LastData.Write(TSPB.Text)
        LastData.Write(vbCrLf & NPA.Text)
        LastData.AutoFlush = True
       End Using
       System.Windows.Forms.Application.DoEvents()
      Else
       ' Later turns only append A's run on a new line.
       Using LastData As New StreamWriter(Spelers.LastMatchData, True)
        LastData.Write(vbCrLf & NPA.Text)
        LastData.AutoFlush = True
       End Using
       System.Windows.Forms.Application.DoEvents()
      End If
      ' Total and target are compared as strings, case-insensitively under Option Compare Text.
      ' Equal text marks A out.
      If BPA.Text = TSPA.Text Then
       SpelerAUit = True
      End If
      ' With unequal turns (OngelijkeBeurten), A finishing also ends B's turn. OngelijkEinde then
      ' takes over below instead of handing entry to B; otherwise the OngelijkAUit flag is kept
      ' False.
      If Spelers.OngelijkeBeurten = True And SpelerAUit = True Then
       Spelers.OngelijkAUit = True
       SpelerBUit = True
      Else
       Spelers.OngelijkAUit = False
      End If
      ' A's box is zeroed and hidden before B's box is prepared.
      NPA.Text = 0
      NPA.Visible = False
      ' A run restored from a correction can be more than B still needs, so in target mode it is
      ' capped at TSPB - BPB. Example: target 30, total 25, restored run 7 becomes 5, which
      ' reaches the target and turns the box blue.
      If Spelers.SetTSPBRT = False Then
       If Val(BPB.Text) + Val(NPB.Text) >= Val(TSPB.Text) Then
        NPB.Text = Val(TSPB.Text) - Val(BPB.Text)
       End If
       If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
        NPB.BackColor = Color.Blue
        NPB.ForeColor = Color.White
        If Spelers.MeetAfstoottijd Then
         ShottimeHide()
        End If
       Else
        ' Normal colours for B's box; this path skips the LijstNummer test used by A's decrement
        ' codes.
        If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
         NPA.BackColor = Color.Yellow
         NPB.BackColor = Color.White
        Else
         NPA.BackColor = Color.White
         NPB.BackColor = Color.Yellow
        End If
        NPA.ForeColor = Color.Red
        NPB.ForeColor = Color.Red
       End If
      End If
      ' Exits before NPB is shown, so B's box stays hidden and the layout code after the Select is
      ' skipped.
      If Spelers.OngelijkeBeurten = True And SpelerBUit = True Then
       OngelijkEinde()
       Exit Sub
      Else
       NPB.Visible = True
       System.Windows.Forms.Application.DoEvents()
      End If
      ' False here and True after B's commit, so LastinputB records which side committed last.
      LastinputB = False
      Dim S As String = ""
      ' Average to three decimals without rounding: Truncate(BPA / BRT * 1000), padded on the left
      ' to at least four digits, with a comma before the last three. Example: 17 points in 6 turns
      ' gives 2833 and 2,833; 5 in 8 gives 625, padded to 0625 and 0,625. BRT is at least 1 here
      ' because it was just raised.
      Dim Remainder As Decimal = Math.Truncate(CDec(Val(BPA.Text) / Val(BRT.Text) * 1000))
      S = Remainder.ToString
      If Val(S) < 1000 Then S = "0" & S
      If Val(S) < 100 Then S = "0" & S
      If Val(S) < 10 Then S = "0" & S
      If Val(S) > 0 Then
       GemA.Text = S.Insert(S.Length - 3, ",")
      Else
       ' A zero average is shown as a plain 0 rather than 0,000.
       GemA.Text = 0
      End If
      If Mid(GemA.Text, 1, 1) = "," Then GemA.Text = "0" & GemA.Text
      ' B's remaining-count hint is prepared for B's turn with the same 5 or 3 window used for A.
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False
      ' PTS1 to PTS5 show A's last five runs, newest first. Slots beyond the number of turns keep
      ' their earlier text; BRT.Text - 1 is computed numerically before Val.
      If Val(BRT.Text) > 0 Then
       PTS1.Text = PuntenSA(Val(BRT.Text))
      End If
      If Val(BRT.Text) > 1 Then
       PTS2.Text = PuntenSA(Val(BRT.Text - 1))
      End If
      If Val(BRT.Text) > 2 Then
       PTS3.Text = PuntenSA(Val(BRT.Text - 2))
      End If
      If Val(BRT.Text) > 3 Then
       PTS4.Text = PuntenSA(Val(BRT.Text - 3))
      End If
      If Val(BRT.Text) > 4 Then
       PTS5.Text = PuntenSA(Val(BRT.Text - 4))
      End If

    End Select
    ' Shared tail for side A: the sub-bars are recalculated, KEY is cleared, each entry box is
    ' centred under its total, and the shield and hint labels follow the boxes' new positions and
    ' widths.
    BerekenSubBars()
    KEY = 0
    NPA.Left = BPA.Location.X + (BPA.Width / 2) - (NPA.Width / 2)
    NPB.Left = BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2)
    Shield1.Left = NPA.Left
    Shield1.Width = NPA.Width
    Shield2.Left = NPA.Left
    Shield2.Width = NPA.Width
    Shield3.Left = NPB.Left
    Shield3.Width = NPB.Width
    Shield4.Left = NPB.Left
    Shield4.Width = NPB.Width
    NTMA.Left = NPA.Right
    NTMB.Left = NPB.Right
    System.Windows.Forms.Application.DoEvents()
    ' Stops here, so the side-B block cannot run in the same call after a commit has made NPB
    ' visible.
    Exit Sub
  End If
  ' Side B is handled only when A's box is hidden, because the A block exits whenever it runs.
  If NPB.Visible = True And BRT.Text < 1000 Then
    Select Case KEY

     ' B's decrement code with the MultiInput test. Unlike A's version, it always calls
     ' ShottimeStart, and the colour choice ignores LijstNummer.
     Case 100
      ShottimeStart()
      If Spelers.MultiInput = False Then
       If Val(NPB.Text) > 0 Then
        Inputstring = ""
        NPB.Text -= 1
        System.Windows.Forms.Application.DoEvents()
       End If
      End If
      If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
       NPA.BackColor = Color.Yellow
       NPB.BackColor = Color.White
      Else
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      ' B's hint uses B's own target, total and run. A's hint is hidden because only the acting
      ' side shows one.
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' B's increment code with the MultiInput test. The run is capped at TSPB - BPB unless turns
     ' mode is on; the DoEvents here runs whether or not the run changed.
     Case 102
      ShottimeStart()
      If Spelers.MultiInput = False Then
       If Spelers.SetTSPBRT = True Then
        NPB.Text += 1
       Else
        If Val(BPB.Text) + Val(NPB.Text) < Val(TSPB.Text) Then
         NPB.Text += 1
        End If
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      ' Reaching B's target exactly gives the blue/white marking and hides the shot clock when
      ' MeetAfstoottijd is set, as on side A.
      If Spelers.SetTSPBRT = False And Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
       NPB.BackColor = Color.Blue
       NPB.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      ' Bell at exactly 5 or 3 below B's target, the same rule as for A.
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' B's decrement without the MultiInput test; it always clears Inputstring.
     Case 33
      ShottimeStart()
      Inputstring = ""
      If Val(NPB.Text) > 0 Then
       NPB.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
       NPA.BackColor = Color.Yellow
       NPB.BackColor = Color.White
      Else
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' B's increment without the MultiInput test.
     Case 34
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPB.Text += 1
      Else
       If Val(BPB.Text) + Val(NPB.Text) < Val(TSPB.Text) Then
        NPB.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
       NPB.BackColor = Color.Blue
       NPB.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' Another decrement code for B, identical to code 33 on this side.
     Case 37
      ShottimeStart()
      Inputstring = ""
      If Val(NPB.Text) > 0 Then
       NPB.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
       NPA.BackColor = Color.Yellow
       NPB.BackColor = Color.White
      Else
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' Another increment code for B, identical to code 34 on this side.
     Case 38
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPB.Text += 1
      Else
       If Val(BPB.Text) + Val(NPB.Text) < Val(TSPB.Text) Then
        NPB.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
       NPB.BackColor = Color.Blue
       NPB.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' Another increment code for B with the same cap and bell rules.
     Case 39
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPB.Text += 1
      Else
       If Val(BPB.Text) + Val(NPB.Text) < Val(TSPB.Text) Then
        NPB.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
       NPB.BackColor = Color.Blue
       NPB.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' Another decrement code for B, identical to code 33 on this side.
     Case 40
      ShottimeStart()
      Inputstring = ""
      If Val(NPB.Text) > 0 Then
       NPB.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
       NPA.BackColor = Color.Yellow
       NPB.BackColor = Color.White
      Else
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' Another increment code for B, identical to code 34 on this side.
     Case 107
      ShottimeStart()
      If Spelers.SetTSPBRT = True Then
       NPB.Text += 1
      Else
       If Val(BPB.Text) + Val(NPB.Text) < Val(TSPB.Text) Then
        NPB.Text += 1
       End If
      End If
      System.Windows.Forms.Application.DoEvents()
      If Spelers.SetTSPBRT = False And Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
       NPB.BackColor = Color.Blue
       NPB.ForeColor = Color.White
       If Spelers.MeetAfstoottijd Then
        ShottimeHide()
       End If
      Else
       If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
        NPA.BackColor = Color.Yellow
        NPB.BackColor = Color.White
       Else
        NPA.BackColor = Color.White
        NPB.BackColor = Color.Yellow
       End If
       NPA.ForeColor = Color.Red
       NPB.ForeColor = Color.Red
      End If
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 5 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Spelers.BellOn = True Then
         If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then
          My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
         End If
        End If
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' Another decrement code for B, identical to code 33 on this side.
     Case 109
      ShottimeStart()
      Inputstring = ""
      If Val(NPB.Text) > 0 Then
       NPB.Text -= 1
       System.Windows.Forms.Application.DoEvents()
      End If
      If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
       NPA.BackColor = Color.Yellow
       NPB.BackColor = Color.White
      Else
       NPA.BackColor = Color.White
       NPB.BackColor = Color.Yellow
      End If
      NPA.ForeColor = Color.Red
      NPB.ForeColor = Color.Red
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 6 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       Else
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
         NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
         NTMB.Visible = True
        Else
         NTMB.Visible = False
        End If
       End If
      End If
      NTMA.Visible = False

     ' Correction of A's last committed turn while B is entering. A's run at index BRT goes back
     ' into NPA, BPA loses it and BRT drops by one, so A re-enters that same turn. It is refused
     ' while NoCor or CorrectionBlockA is set; A's next commit clears CorrectionBlockA.
     Case 111
      If NoCor = True Or CorrectionBlockA Then
       Exit Sub
      End If
      NoPlayerSwitch = True
      ShottimeOff()
      NoCor = True
      ' B's pending run is saved the same way A's is in the mirror case, and A's next commit
      ' restores it through MaxBackNPB or CorPuntenB.
      If MaxBack = 3 Then MaxBackNPB = Val(NPB.Text)
      If MaxBack > 0 Then MaxBack -= 1
      CorrectionBlockA = True
      ShottimeOff()
      ' A's reopened run is shown in red on yellow, as in the mirror correction.
      NPA.BackColor = Color.Red
      NPA.ForeColor = Color.Yellow
      CorPuntenB = Val(NPB.Text)
      NPA.Visible = True
      NPB.Visible = False
      ' Read before BRT is lowered, because A's run for the current turn is stored at index BRT.
      NPA.Text = PuntenSA(Val(BRT.Text))
      DeleteLastData()
      BPA.Text = Val(BPA.Text) - Val(NPA.Text)
      If Val(BPA.Text) < 0 Then
       BPA.Text = 0
      End If
      ' BRT drops here but not in the mirror case, because only A's commit raises BRT. Example: at
      ' BRT 5, A's run of 6 is reopened, BPA loses 6 and BRT becomes 4; A's recommit raises it
      ' back to 5 and overwrites PuntenSA(5).
      BRT.Text = Val(BRT.Text) - 1
      ' HSA is rebuilt over turns 0 to the new BRT, which leaves out the reopened slot even though
      ' that slot still holds the old value.
      HSA.Text = 0
      For N1 = 0 To Val(BRT.Text)
       If PuntenSA(N1) > Val(HSA.Text) Then
        HSA.Text = PuntenSA(N1)
       End If
      Next
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False
      ' A is no longer out once its finishing run is reopened. The run-history labels hidden at
      ' the end of a set are shown again.
      SpelerAUit = False
      AdjustBackColorsBlack()
      Endcolor = False
      AfdrukKnop.Visible = False
      BeginKnop.Visible = False
      PTS1.Visible = True
      PTS2.Visible = True
      PTS3.Visible = True
      PTS4.Visible = True
      PTS5.Visible = True
      PBS1.Visible = True
      PBS2.Visible = True
      PBS3.Visible = True
      PBS4.Visible = True
      PBS5.Visible = True

     ' Commit for side B: adds the run, logs it, hands entry back to A, and decides whether the
     ' set or the match is over.
     Case 13
      NoPlayerSwitch = False
      Spelers.DoNotSave = False
      ' MaxBack is raised before the restore choice below, so a value of 3 selects MaxBackNPA.
      If MaxBack < 3 Then MaxBack += 1
      TimeOutTime = TimeOutset
      ExtraTimeout = 0
      BeginTijd1Sec = False
      Inputstring = ""
      NTMB.Visible = False
      ' Clears the latch that stopped A from reopening B's turn.
      CorrectionBlockB = False
      BPB.Text = Val(BPB.Text) + Val(NPB.Text)
      ' Unlike A's scan, this one stops at BRT - 1, because B's new run goes into index BRT, which
      ' is written just below.
      Dim Empty As Boolean = True
      For N1 = 0 To Val(BRT.Text) - 1
       If PuntenSB(N1) >= Val(NPB.Text) Then
        Empty = False
       End If
      Next
      ' B's run is always appended. Only A's first commit writes the match file header.
      Using LastData As New StreamWriter(Spelers.LastMatchData, True)
       LastData.Write(vbCrLf & NPB.Text)
       LastData.AutoFlush = True
      End Using
      System.Windows.Forms.Application.DoEvents()
      If Empty Then HSB.Text = NPB.Text
      PuntenSB(Val(BRT.Text)) = Val(NPB.Text)
      ' Restores A's pending run saved by a correction, or CorPuntenA, which is 0 when no
      ' correction was made.
      If MaxBack = 3 Then
       NPA.Text = MaxBackNPA
       MaxBackNPA = 0
      Else
       NPA.Text = CorPuntenA
      End If
      NPB.Visible = False
      ' A restored run is capped at what A still needs, in the same way B's run is capped in A's
      ' commit.
      If Spelers.SetTSPBRT = False Then
       If Val(BPA.Text) + Val(NPA.Text) >= Val(TSPA.Text) Then
        NPA.Text = Val(TSPA.Text) - Val(BPA.Text)
       End If
       If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
        NPA.BackColor = Color.Blue
        NPA.ForeColor = Color.White
        If Spelers.MeetAfstoottijd Then
         ShottimeHide()
        End If
       Else
        If Spelers.Kleurwissel And (GespeeldeSets Mod 2 = 0) Then
         NPA.BackColor = Color.Yellow
         NPB.BackColor = Color.White
        Else
         NPA.BackColor = Color.White
         NPB.BackColor = Color.Yellow
        End If
        NPA.ForeColor = Color.Red
        NPB.ForeColor = Color.Red
       End If
      End If
      CorPuntenA = 0
      NPB.Text = 0
      If Spelers.SetTSPBRT = False Then
       If Spelers.Ring5 = True Then
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 6 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       Else
        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
         NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
         NTMA.Visible = True
        Else
         NTMA.Visible = False
        End If
       End If
      End If
      NTMB.Visible = False
      LastinputB = True
      ' Turn limit. With MaximumBrt in turns mode, both sides are out once BRT reaches
      ' BeurtenMaximum and in again below it; in target mode the limit can only set them out.
      ' Example: with a maximum of 25, B's commit of turn 25 ends the set.
      If MaximumBrt = True Then
       If Spelers.SetTSPBRT = True Then
        If Val(BRT.Text) < Spelers.BeurtenMaximum Then
         SpelerAUit = False
         SpelerBUit = False
        Else
         SpelerAUit = True
         SpelerBUit = True
        End If
       Else
        If Val(BRT.Text) >= Spelers.BeurtenMaximum Then
         SpelerAUit = True
         SpelerBUit = True
        End If
       End If
      End If
      ' B reaching its target ends the set; the two strings are compared as text.
      If Spelers.SetTSPBRT = False Then
       If BPB.Text = TSPB.Text Then
        SpelerBUit = True
       End If
      End If
      ' Nobody is out, so the next turn starts for A: shot clock, A's entry box and B's run
      ' history.
      If SpelerAUit = False And SpelerBUit = False Then
       If Spelers.MeetAfstoottijd Then
        ShottimeStart()
       End If
       NPA.Visible = True
       System.Windows.Forms.Application.DoEvents()
       ' PBS1 to PBS5 show B's last five runs, newest first; B's run for the current turn is at
       ' index BRT.
       If Val(BRT.Text) > 0 Then
        PBS1.Text = PuntenSB(Val(BRT.Text))
       End If
       If Val(BRT.Text) > 1 Then
        PBS2.Text = PuntenSB(Val(BRT.Text - 1))
       End If
       If Val(BRT.Text) > 2 Then
        PBS3.Text = PuntenSB(Val(BRT.Text - 2))
       End If
       If Val(BRT.Text) > 3 Then
        PBS4.Text = PuntenSB(Val(BRT.Text - 3))
       End If
       If Val(BRT.Text) > 4 Then
        PBS5.Text = PuntenSB(Val(BRT.Text - 4))
       End If
       ' Two turns before the limit, the last-turns notice is shown once with the bell; one turn
       ' before, it is shown again with its label changed. TopMost is dropped before each Show,
       ' and KeyContr is released so keys are accepted again.
       If HidelaatseBeurten = False And MaximumBrt = True And Val(BRT.Text) = Spelers.BeurtenMaximum - 2 Then
        System.Windows.Forms.Application.DoEvents()
        TopMost = False
        LaatsteBeurten.PlayBell = True
        LaatsteBeurten.Show()
        HidelaatseBeurten = True
        System.Windows.Forms.Application.DoEvents()
        KeyContr = False
       End If
       If HidelaatseBeurten2 = False And MaximumBrt = True And Val(BRT.Text) = Spelers.BeurtenMaximum - 1 Then
        LaatsteBeurten.Label1.Text = "Laatste beurt"
        TopMost = False
        LaatsteBeurten.Show()
        HidelaatseBeurten2 = True
        System.Windows.Forms.Application.DoEvents()
        KeyContr = False
       End If
      Else
       ' Set over: end-of-set colours, shot clock hidden, print and begin buttons shown, and all
       ' hints and run histories hidden.
       AdjustBackColors()
       ShottimeHide()
       Endcolor = True
       AfdrukKnop.Visible = True
       BeginKnop.Visible = True
       BeginKnop.BringToFront()
       SetNr.Visible = False
       SetStand.Visible = False
       NTMA.Visible = False
       NTMB.Visible = False
       PTS1.Visible = False
       PTS2.Visible = False
       PTS3.Visible = False
       PTS4.Visible = False
       PTS5.Visible = False
       PBS1.Visible = False
       PBS2.Visible = False
       PBS3.Visible = False
       PBS4.Visible = False
       PBS5.Visible = False
       ' Both win flags are cleared first, so a tie or a single-set match leaves neither side
       ' marked as winner.
       Spelers.WinSpA = False
       Spelers.WinSpB = False
       ' Multi-set play on list 10. The set goes to the side with the higher share of its own
       ' target, and equal shares award the set to nobody; NaamSB makes B's board side count for
       ' GewA. Example: A 24 of 30 (0.8), B 18 of 20 (0.9), NaamSB off, so GewB rises.
       If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
        If Spelers.NaamSB Then
         If Val(BPB.Text) / Val(TSPB.Text) > Val(BPA.Text) / Val(TSPA.Text) Then
          GewA += 1
          Spelers.WinSpA = True
          Spelers.WinSpB = False
         ElseIf Val(BPB.Text) / Val(TSPB.Text) < Val(BPA.Text) / Val(TSPA.Text) Then
          Spelers.WinSpA = False
          Spelers.WinSpB = True
          GewB += 1
         End If
        Else
         If Val(BPB.Text) / Val(TSPB.Text) > Val(BPA.Text) / Val(TSPA.Text) Then
          GewB += 1
          Spelers.WinSpA = False
          Spelers.WinSpB = True
         ElseIf Val(BPB.Text) / Val(TSPB.Text) < Val(BPA.Text) / Val(TSPA.Text) Then
          Spelers.WinSpA = True
          Spelers.WinSpB = False
          GewA += 1
         End If
        End If
        ' The set-score labels follow the same swapped order as the counts.
        If Spelers.NaamSB Then
         SetPuntenA.Text = GewB
         SetpuntenB.Text = GewA
        Else
         SetPuntenA.Text = GewA
         SetpuntenB.Text = GewB
        End If
        If File.Exists(Spelers.TempMap & "Ltemp") Then
         Spelers.SetAttribNormal(Spelers.TempMap & "Ltemp")
         File.Delete(Spelers.TempMap & "Ltemp")
        End If
        Using SetScoreTemp As New StreamWriter(Spelers.TempMap & "Ltemp")
         Using ExistingScores As New StreamReader(Spelers.LastMatchData)
          SetScoreTemp.WriteLine(ExistingScores.ReadLine)
          If Spelers.OngelijkeBeurten = True Then
           If Spelers.SetTSPBRT = True Then
            SetScoreTemp.WriteLine("MaxBeurten;" & Spelers.BeurtenMaximum & ";OB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
           Else
            SetScoreTemp.WriteLine("SetTSP;" & Spelers.BeurtenMaximum & ";OB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
           End If
          Else
           If Spelers.SetTSPBRT = True Then
            SetScoreTemp.WriteLine("MaxBeurten;" & Spelers.BeurtenMaximum & ";GB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
           Else
            SetScoreTemp.WriteLine("SetTSP;" & Spelers.BeurtenMaximum & ";GB;" & GewA & ";" & GewB & ";" & GespeeldeSets)
           End If
          End If
          ExistingScores.ReadLine()
          ' The GoTo leaves both Using blocks, which still disposes the reader and the writer, so
          ' both files are closed before the delete and move below.
          If ExistingScores.EndOfStream Then GoTo DeleteAndRename
          SetScoreTemp.Write(ExistingScores.ReadLine)
          While Not ExistingScores.EndOfStream
           SetScoreTemp.Write(vbCrLf & ExistingScores.ReadLine)
          End While
         End Using
        End Using
' Reached both after a full copy and after an early exit when the file held only two lines.
DeleteAndRename:
        System.Windows.Forms.Application.DoEvents()
        ' The old file is deleted first because File.Move does not overwrite an existing target.
        File.Delete(Spelers.LastMatchData)
        System.Windows.Forms.Application.DoEvents()
        File.Move(Spelers.TempMap & "Ltemp", Spelers.LastMatchData)
       End If
       SetP.Text = "Set " & GespeeldeSets
       SetPuntenA.Left = BPA.Left + (BPA.Width / 2) - (SetPuntenA.Width / 2)
       SetpuntenB.Left = BPB.Left + (BPB.Width / 2) - (SetpuntenB.Width / 2)
       If Spelers.LijstNummer = 10 And Spelers.AantalSets > 1 Then
        ' Moves the mouse pointer onto the area of the button to press next: the next-set button
        ' in multi-set play, otherwise the print button.
        SetCursorPos(CInt(BeginKnop.Left + (BeginKnop.Width / 2)), CInt(VolgendeSetKnop.Top - BeginKnop.Height))
        ' A side has won the match once its set count is more than half of AantalSets. Example:
        ' with 3 sets the bar is 1.5, so 2 set wins decide.
        If GewA > Spelers.AantalSets / 2 Or GewB > Spelers.AantalSets / 2 Then
         VolgendeSetKnop.Text = "Winnaar" & vbCrLf & "gekend"
         VolgendeSetKnop.BackColor = Color.Lime
         VolgendeSetKnop.ForeColor = Color.Black
        Else
         VolgendeSetKnop.Text = "Volgende set" & vbCrLf & "Starten"
         VolgendeSetKnop.BackColor = BeginKnop.BackColor
         VolgendeSetKnop.ForeColor = BeginKnop.ForeColor
        End If
       Else
        SetCursorPos(CInt(BeginKnop.Left + (BeginKnop.Width / 2)), CInt(AfdrukKnop.Top - BeginKnop.Height))
       End If
       System.Windows.Forms.Application.DoEvents()
       ' Spelers.ShowCursor(True) is called again while MouseStatus, the value it returns, stays
       ' negative; after that the mouse timer is stopped.
       While Spelers.MouseStatus < 0
        Spelers.MouseStatus = Spelers.ShowCursor(True)
       End While
       Mousetimer.Stop()
      End If
      Dim S As String = ""
      ' B's average uses the same truncation and padding as A's. B's commit does not raise BRT, so
      ' the divisor is the same turn count A's average used.
      Dim Remainder As Decimal = Math.Truncate(CDec(Val(BPB.Text) / Val(BRT.Text) * 1000))
      S = Remainder.ToString
      If Val(S) < 1000 Then S = "0" & S
      If Val(S) < 100 Then S = "0" & S
      If Val(S) < 10 Then S = "0" & S
      ' S > 0 compares the padded string numerically, matching the Val test on A's side.
      If S > 0 Then
       GemB.Text = S.Insert(S.Length - 3, ",")
      Else
       GemB.Text = 0
      End If
      If Mid(GemB.Text, 1, 1) = "," Then GemB.Text = "0" & GemB.Text

    End Select
    ' Shared tail for side B: sub-bars and re-centring of both boxes with their shields and hints.
    ' Unlike A's tail, it has no KEY reset or Exit Sub here.
    BerekenSubBars()
    NPB.Left = BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2)
    NPA.Left = BPA.Location.X + (BPA.Width / 2) - (NPA.Width / 2)
    Shield1.Left = NPA.Left
    Shield1.Width = NPA.Width
    Shield2.Left = NPA.Left
    Shield2.Width = NPA.Width
    Shield3.Left = NPB.Left
    Shield3.Width = NPB.Width
    Shield4.Left = NPB.Left
    Shield4.Width = NPB.Width
    NTMA.Left = NPA.Right
    NTMB.Left = NPB.Right
  End If
  ' One final repaint, whichever side handled the code.
  System.Windows.Forms.Application.DoEvents()

  ' KEY is cleared last, so the same code is not processed again on the next call.
  KEY = 0

 End Sub
End Class
