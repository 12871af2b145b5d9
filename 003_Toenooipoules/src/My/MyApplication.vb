Namespace My
    Partial Friend Class MyApplication
        ''' <summary>The program starts with the default instance of Form1, whose fields the other forms read.</summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Toenooipoules.Form1
        End Sub
    End Class
End Namespace
