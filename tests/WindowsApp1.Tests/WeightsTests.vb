Public Class WeightsTests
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
                 Answer(saved, "")
                 weights.btnWeightsSave.PerformClick()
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
                 File.WriteAllText(loaded, String.Join(",", Enumerable.Range(101, 16)) & vbCrLf)
                 Answer(loaded)
                 weights.btnWeightsLoad.PerformClick()
                 For cage As Integer = 1 To 16
                     Assert.Equal(100 + cage, form.GetType().GetField("Weight" & cage).GetValue(form))
                     Assert.Equal(100 + cage, Spinner(weights, cage).Value)
                 Next
                 weights.btnWeightsCancel.PerformClick()
                 Assert.False(weights.Visible)
             End Sub)
    End Sub
End Class
