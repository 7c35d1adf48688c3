''' <summary>
''' Checks the log-file menu items. Each test queues its dialog answers with Answer before the click
''' that opens the modal dialog, because the click does not return until the dialog closes.
''' </summary>
Public Class LogTests
    <Fact>
    Public Sub OpenLogFileAppendsTheHeaderAndNamesTheFile()
        OnUi(Sub()
                 Dim form As MMComm = Main()
                 Dim chosen As String = NewFile(".txt")
                 ' The file already has a line, so the header must be appended after it, not
                 ' overwrite it.
                 File.WriteAllText(chosen, "earlier" & vbCrLf)
                 Answer(chosen)
                 form.OpenLogFileToolStripMenuItem.PerformClick()
                 Assert.Equal({"earlier", "Time,Cage,Flow,O2,O2Ref,CO2,CO2Ref,Pressure,Temp,Avg VO2,Avg VCO2,RER,Heat"}, File.ReadAllLines(chosen))
                 Assert.Equal("Configuration file:  " & Path.GetFileName(chosen), form.lblLogFileStrip.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseLogFileStopsTheRecordLines()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 Dim chosen As String = NewFile(".txt")
                 Answer(chosen)
                 form.OpenLogFileToolStripMenuItem.PerformClick()
                 form.CloseLogFileToolStripMenuItem.PerformClick()
                 Assert.Equal("Log File:", form.lblLogFileStrip.Text)
                 ' With an interval of 5, five records would add one record line to an open log
                 ' (see RecordTests), so the single remaining line shows none was written.
                 form.updnLogInterval.Value = 5
                 For count As Integer = 1 To 5
                     Send(Record)
                 Next
                 Answer("after the close")
                 form.AddCommentToolStripMenuItem.PerformClick()
                 ' Only the line written before the open remains: no record line and no comment
                 ' after the close.
                 Assert.Single(File.ReadAllLines(chosen))
             End Sub)
    End Sub

    <Fact>
    Public Sub AddCommentWritesTimeAndCommentFromTheMenuAndFromCtrlSpace()
        OnUi(Sub()
                 Dim form As MMComm = Main()
                 Answer("lights off")
                 form.AddCommentToolStripMenuItem.PerformClick()
                 Answer("lights on")
                 ' OnKeyDown is not public, so it is invoked by reflection; Ctrl+Space must add a
                 ' comment just as the menu item does.
                 form.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {New KeyEventArgs(Keys.Control Or Keys.Space)})
                 Dim lines() As String = File.ReadAllLines(form.sFile.FileName)
                 ' The two comments are the last two lines, each written as HH:MM:SS, a comma and
                 ' the typed text.
                 Assert.Matches("^\d\d:\d\d:\d\d,lights off$", lines(lines.Length - 2))
                 Assert.Matches("^\d\d:\d\d:\d\d,lights on$", lines.Last())
             End Sub)
    End Sub
End Class
