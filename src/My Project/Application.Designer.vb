Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PelriFen.FormTerm
        End Sub
    End Class
End Namespace
