Namespace My
    'Starts the program: My.Application opens the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CAT_F.msgTypeComboBox
        End Sub
    End Class
End Namespace
