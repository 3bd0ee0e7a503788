Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The main form is the default instance, the one that Module1 writes its log lines to.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WAppPrompt.Form1
        End Sub
    End Class
End Namespace
