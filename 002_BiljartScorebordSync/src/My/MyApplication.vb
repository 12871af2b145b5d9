Namespace My
    Partial Friend Class MyApplication
        ''' <summary>The program starts with ScorebordSync.</summary>
        Protected Overrides Sub OnCreateMainForm()
            ' The default instance of ScorebordSync is the form the application opens first.
            Me.MainForm = Global.BiljartScorebordSync.ScorebordSync
        End Sub
    End Class
End Namespace
