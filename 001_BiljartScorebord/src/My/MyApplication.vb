Namespace My
    Partial Friend Class MyApplication
        ''' <summary>The program starts with the player list, Spelers.</summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Biljart_Scorebord.Spelers
        End Sub
    End Class
End Namespace
