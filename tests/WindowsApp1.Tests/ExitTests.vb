''' <summary>
''' Checks that Exit, clicked while the port is open, closes the port and disposes the main window.
''' </summary>
Public Class ExitTests
    <Fact>
    Public Sub ExitClosesThePortAndTheWindow()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 form.btnExit.PerformClick()
                 Assert.False(form.MSComm1.IsOpen)
                 Assert.True(form.IsDisposed)
             End Sub)
    End Sub
End Class
