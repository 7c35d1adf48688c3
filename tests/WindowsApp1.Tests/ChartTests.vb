''' <summary>
''' Checks the chart MMComm draws into Picture1 by sampling its bitmap pixel by pixel. Each test
''' runs on the message-loop thread through OnUi. It gets the window from Connect or Main, feeds
''' records through Send and then counts pixels of one colour inside a rectangle with Pixels. Send
''' returns only after MMComm has handled the record, so the bitmap already holds its drawing when
''' it is sampled.
''' </summary>
Public Class ChartTests
    ''' <summary>
    ''' Collects every point of the inclusive rectangle left..right by top..bottom whose pixel
    ''' matches colour in RGB. Picture1.Image must be a Bitmap, and the bounds must lie inside it or
    ''' GetPixel throws.
    ''' </summary>
    Private Shared Function Pixels(form As MMComm, colour As Color, left As Integer, right As Integer, top As Integer, bottom As Integer) As List(Of Point)
        Dim chart As Bitmap = form.Picture1.Image
        Pixels = New List(Of Point)
        For x As Integer = left To right
            For y As Integer = top To bottom
                ' Alpha is masked off with &HFFFFFF so only RGB is compared, and pixels with alpha
                ' 0 are skipped, so transparent pixels never count whatever their RGB.
                If chart.GetPixel(x, y).A > 0 AndAlso (chart.GetPixel(x, y).ToArgb() And &HFFFFFF) = (colour.ToArgb() And &HFFFFFF) Then Pixels.Add(New Point(x, y))
            Next
        Next
    End Function

    <Fact>
    Public Sub ClearRestartsTheSweepAtZeroOnAFreshGrid()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 Send(Record)
                 Send(Record)
                 form.btnClear.PerformClick()
                 Dim right As Integer = form.Picture1.Width - 1, bottom As Integer = form.Picture1.Height - 1
                 ' Two records drew green before Clear, so an empty result shows Clear wiped the
                 ' whole trace.
                 Assert.Empty(Pixels(form, Color.Green, 0, right, 0, bottom))
                 Send(Record)
                 ' One record after Clear must leave the rightmost green pixel between x = 2 and
                 ' 5, near the left edge where the sweep restarts; the range allows for the drawn
                 ' line's width.
                 Assert.InRange(Pixels(form, Color.Green, 0, right, 0, bottom).Max(Function(p) p.X), 2, 5)
             End Sub)
    End Sub

    <Fact>
    Public Sub AvgSecSetsHowManyRecordsTheAverageSpans()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 ' The average now spans three records, so it mixes the NoUptake record with the
                 ' first uptake records until enough records arrive.
                 form.updnAveraging.Value = 3
                 Send(NoUptake)
                 For count As Integer = 1 To 4
                     Send(Record)
                 Next
                 ' The three records before the last: two of 2.109 ml/m and one without uptake.
                 Assert.Contains("AvgVO2 = 1.406 ml/m", form.Text1.Text)
                 ' The last three records now all carry uptake, so the average rises to the
                 ' single-record value of 2.109.
                 Send(Record)
                 Assert.Contains("AvgVO2 = 2.109 ml/m", form.Text1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub YScaleRedrawsTheGridNumbersForTheNewScale()
        OnUi(Sub()
                 Dim form As MMComm = Main()
                 form.updnYScale.Value = 10
                 ' Going through 10 first makes setting 4 a real change even if 4 was already the
                 ' value, so the redraw always happens.
                 form.updnYScale.Value = 4
                 ' One grid row of four is a quarter of the height; a 15-pixel band there, x 0 to
                 ' 20, holds that row's number.
                 Dim row As Integer = CInt(form.Picture1.Height / 4)
                 ' "3" stands one row of four down; no number stands one row of ten down.
                 Assert.NotEmpty(Pixels(form, Color.IndianRed, 0, 20, row, row + 14))
                 Assert.Empty(Pixels(form, Color.IndianRed, 0, 20, CInt(form.Picture1.Height / 10), CInt(form.Picture1.Height / 10) + 14))
             End Sub)
    End Sub

    <Fact>
    Public Sub ShowRerAndShowGasDeltasDrawTheirLabelsOrNot()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 form.chkbxShowRER.Checked = False
                 form.chkbxShowDelta.Checked = False
                 ' Clear after unchecking both boxes so no label drawn earlier remains on the
                 ' fresh grid.
                 form.btnClear.PerformClick()
                 ' The first labels are written once the sweep passes a 25th of the width.
                 Dim width As Integer = form.Picture1.Width, bottom As Integer = form.Picture1.Height - 1
                 ' width / 25 divided by width / 600 is always 24, so 25 records are sent, enough
                 ' to take the sweep past a 25th of the width at width / 600 px per record.
                 For count As Integer = 0 To CInt(Math.Ceiling(width / 25 / (width / 600)))
                     Send(Record)
                 Next
                 Dim left As Integer = CInt(width / 22) + 3
                 ' The band starts 3 px right of a 22nd of the width and is 81 px wide; black is
                 ' searched from y = 20 down, IndianRed over the full height.
                 Assert.Empty(Pixels(form, Color.Black, left, left + 80, 20, bottom))
                 Assert.Empty(Pixels(form, Color.IndianRed, left, left + 80, 0, bottom))
                 form.chkbxShowRER.Checked = True
                 form.chkbxShowDelta.Checked = True
                 ' One more record with both boxes checked must draw labels in black, IndianRed
                 ' and green inside the same band.
                 Send(Record)
                 Assert.NotEmpty(Pixels(form, Color.Black, left, left + 80, 20, bottom))
                 Assert.NotEmpty(Pixels(form, Color.IndianRed, left, left + 80, 0, bottom))
                 Assert.NotEmpty(Pixels(form, Color.Green, left, left + 80, 0, bottom))
             End Sub)
    End Sub
End Class
