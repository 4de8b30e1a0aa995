Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BSM_1__PC_.StartForm
        End Sub
    End Class
End Namespace
