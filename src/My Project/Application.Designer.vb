Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TelleLio.Formulario
        End Sub
    End Class
End Namespace
