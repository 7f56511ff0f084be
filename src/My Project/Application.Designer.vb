Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CharsReplacer.FMain
        End Sub
    End Class
End Namespace
