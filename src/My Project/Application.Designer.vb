Namespace My

    ' Started by the application framework (MyType WindowsForms): MainWindow is the main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.MainWindow
        End Sub

    End Class

End Namespace
