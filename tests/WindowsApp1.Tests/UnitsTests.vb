''' <summary>
''' Clicks each of the five units items in turn and sends a record, then checks that only that item
''' is checked and Text1 gives VO2 in its unit.
''' </summary>
Public Class UnitsTests
    <Fact>
    Public Sub UnitsReportedChecksTheChoiceAndText1FollowsIt()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 form.Weight1 = 20
                 Dim items() As ToolStripMenuItem = {form.MlgminToolStripMenuItem, form.MlghrToolStripMenuItem, form.MlkgminToolStripMenuItem, form.MlkghrToolStripMenuItem, form.LiterskghrToolStripMenuItem}
                 ' 2.109 ml/min of O2 (see RecordTests) for 20 g.
                 Dim expected() As String = {"VO2 = 0.105 ml/g/min", "VO2 = 6.327 ml/g/hr", "VO2 = 105.443 ml/kg/min", "VO2 = 6326.561 ml/kg/hr", "VO2 = 6.327 liters/kg/hr"}
                 ' Dividing by 20 g gives ml/g/min, times 60 gives ml/g/hr, and times 1000 moves g
                 ' to kg; liters/kg/hr equals ml/g/hr.
                 For chosen As Integer = 0 To 4
                     Dim index As Integer = chosen
                     items(index).PerformClick()
                     Send(Record)
                     Assert.Equal(Enumerable.Range(0, 5).Select(Function(i) i = index), items.Select(Function(item) item.Checked))
                     Assert.Contains(expected(index), form.Text1.Text)
                 Next
             End Sub)
    End Sub
End Class
