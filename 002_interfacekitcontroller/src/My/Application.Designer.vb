Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.interfacekit_controller.Form1
        End Sub
    End Class
End Namespace
