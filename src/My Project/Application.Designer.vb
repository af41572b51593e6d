Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.___zalroto.My.MyProject.Forms.MainForm
        End Sub

    End Class

End Namespace
