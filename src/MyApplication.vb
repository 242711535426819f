Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' Uses init's default instance, the same object the tests reach as My.Forms.init.
            Me.MainForm = Global.kopio.init
        End Sub
    End Class
End Namespace
