Namespace My
    Partial Friend Class MyApplication
        ' The default instance is the main window, so FormWeights writes to the form on screen.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApp1.MMComm
        End Sub
    End Class
End Namespace
