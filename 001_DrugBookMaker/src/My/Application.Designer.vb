Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DrugBookMaker.MainForm
        End Sub
    End Class
End Namespace
