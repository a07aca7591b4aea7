Namespace My

    ' The compiler's Sub Main for MyType WindowsForms runs this application, which opens ResizerForm.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ResizerForm
        End Sub

    End Class

End Namespace
