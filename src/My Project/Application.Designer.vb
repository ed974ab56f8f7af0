Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.System_Security_Expert.Form1
        End Sub
    End Class
End Namespace
