''' <summary>
''' Checks the weights window: each spinner reaches MMComm's WeightN field at once, Save writes the
''' sixteen weights, Load copies a file into the fields and spinners, and Cancel hides it.
''' </summary>
Public Class WeightsTests
    ''' <summary>
    ''' Finds the control named "updnWeight" and the cage number at any depth; Single throws unless
    ''' exactly one matches.
    ''' </summary>
    Private Shared Function Spinner(weights As FormWeights, cage As Integer) As NumericUpDown
        Return weights.Controls.Find("updnWeight" & cage, True).Single()
    End Function

    <Fact>
    Public Sub ASpinnerReachesMMCommAtOnceAndSaveWritesTheSixteenWeights()
        OnUi(Sub()
                 Dim form As MMComm = Main()
                 form.ShowWeightsToolStripMenuItem.PerformClick()
                 Dim weights As FormWeights = WindowsApp1.My.Forms.FormWeights
                 Assert.True(weights.Visible)
                 weights.updnWeight7.Value = 321
                 Assert.Equal(321, form.Weight7)
                 Dim saved As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".cfg")
                 ' The save dialog gets the path; the dialog that follows it is accepted with no
                 ' text.
                 Answer(saved, "")
                 weights.btnWeightsSave.PerformClick()
                 ' The file holds one line: spinners 1 to 16 in order, comma-separated, ending in
                 ' CRLF.
                 Assert.Equal(String.Join(",", Enumerable.Range(1, 16).Select(Function(cage) Spinner(weights, cage).Value)) & vbCrLf, File.ReadAllText(saved))
                 Assert.Contains(",321,", File.ReadAllText(saved))
             End Sub)
    End Sub

    <Fact>
    Public Sub LoadReadsAFileIntoMMCommAndTheSpinnersAndCloseHides()
        OnUi(Sub()
                 Dim form As MMComm = Main()
                 Dim weights As FormWeights = WindowsApp1.My.Forms.FormWeights
                 weights.Show()
                 Dim loaded As String = NewFile(".cfg")
                 ' Cage n gets 100 + n, 101 to 116.
                 File.WriteAllText(loaded, String.Join(",", Enumerable.Range(101, 16)) & vbCrLf)
                 Answer(loaded)
                 weights.btnWeightsLoad.PerformClick()
                 For cage As Integer = 1 To 16
                     ' Weight1 to Weight16 are read by reflection through their names.
                     Assert.Equal(100 + cage, form.GetType().GetField("Weight" & cage).GetValue(form))
                     Assert.Equal(100 + cage, Spinner(weights, cage).Value)
                 Next
                 ' A blank, a word and a weight above 3000 are refused by their spinners, and their weights stay.
                 File.WriteAllText(loaded, "201,,abc,5000" & vbCrLf)
                 Answer(loaded)
                 weights.btnWeightsLoad.PerformClick()
                 ' Cage 1 becomes 201, cages 2 to 4 keep 102 to 104, and cage 5 is not in the
                 ' line, so it keeps 105.
                 Assert.Equal({201, 102, 103, 104, 105}, Enumerable.Range(1, 5).Select(Function(cage) CInt(form.GetType().GetField("Weight" & cage).GetValue(form))))
                 Assert.Equal({201D, 102D, 103D, 104D, 105D}, Enumerable.Range(1, 5).Select(Function(cage) Spinner(weights, cage).Value))
                 ' A file that cannot be opened changes nothing.
                 File.WriteAllText(loaded, String.Join(",", Enumerable.Range(301, 16)) & vbCrLf)
                 ' FileShare.None keeps the file locked while Load tries it, so the 301 to 316 it
                 ' holds never arrive and cage 1 stays 201.
                 Using locked As New FileStream(loaded, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                     Answer(loaded)
                     weights.btnWeightsLoad.PerformClick()
                 End Using
                 Assert.Equal(201, form.Weight1)
                 weights.btnWeightsCancel.PerformClick()
                 ' Cancel hides the window without disposing it.
                 Assert.False(weights.Visible)
             End Sub)
    End Sub
End Class
