Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            ' Uses CDWForm's default instance as the form the application starts with.
            Me.MainForm = Global.CDWSample.CDWForm
        End Sub

    End Class

End Namespace
