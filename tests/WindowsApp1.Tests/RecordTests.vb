''' <summary>
''' Checks how MMComm takes records from the port: Start and Stop, records split over reads or
''' packed into one read, lines it refuses, cage 0 and the values one record yields. Send sets led1
''' to Blue and waits until handling changes it, so each assertion after Send sees the handled
''' record. Write sends without waiting and is used where no handling is expected.
''' </summary>
Public Class RecordTests
    <Fact>
    Public Sub StartOpensThePortAndLightsTheLed()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 Assert.True(form.MSComm1.IsOpen)
                 Assert.Equal(Color.Lime, form.ledMonitoring.BackColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartWithoutAPortShowsTheErrorAndStaysClosed()
        OnUi(Sub()
                 Dim form As MMComm = Main()
                 ' Stop first so the port is closed and Start has to open it again with the empty
                 ' name.
                 form.btnSTOP.PerformClick()
                 form.comboPort.Text = ""
                 ' An empty text answers the next dialog with its AcceptButton and types nothing;
                 ' the list returned holds that dialog.
                 Dim shown As List(Of Form) = Answer("")
                 form.btnStart.PerformClick()
                 Assert.False(form.MSComm1.IsOpen)
                 Assert.Equal(Color.DarkRed, form.ledMonitoring.BackColor)
                 Assert.Equal("MessageBoxForm", shown.Single().GetType().Name)
                 ' The text is read by reflection from a non-public field of the dialog; it is the
                 ' message SerialPort.Open throws when PortName names no existing file.
                 Assert.Equal("The port '' does not exist.", shown.Single().GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(shown.Single()))
             End Sub)
    End Sub

    <Fact>
    Public Sub StopClosesThePortAndNoRecordIsTakenAfterIt()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 form.btnSTOP.PerformClick()
                 Assert.False(form.MSComm1.IsOpen)
                 Assert.Equal(Color.DarkRed, form.ledMonitoring.BackColor)
                 form.tbxTime.Text = ""
                 ' Write, not Send, because led1 is expected to stay as it is; waiting a second
                 ' while pumping messages gives a handler time to fill tbxTime if it ran.
                 Write(Record)
                 Dim limit As Date = Date.Now.AddSeconds(1)
                 WaitFor(Function() Date.Now > limit)
                 Assert.Equal("", form.tbxTime.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AChunkOf47CharactersIsNotParsedAndEachRecordIsTakenWholeByItsLineEnd()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 Send(Record)
                 Dim other As String = Record.Replace("12:34:56,1,", "23:45:01,2,")
                 ' 47 characters hold no line end, so the boxes keep the previous record's time
                 ' and cage, while led1 turning Red lets Send return.
                 Send(other.Substring(0, 47))
                 Assert.Equal("12:34:56", form.tbxTime.Text)
                 Assert.Equal("1", form.tbxCageID.Text)
                 Assert.Equal(Color.Red, form.led1.BackColor)
                 ' The rest of the record comes in the next read.
                 Send(other.Substring(47))
                 ' Field 250 appears in tbxTemp as 25.0.
                 Assert.Equal({"23:45:01", "2", "25.0"}, {form.tbxTime.Text, form.tbxCageID.Text, form.tbxTemp.Text})
                 ' Five records in one read: each is taken, so one of them reaches the log.
                 form.updnLogInterval.Value = 5
                 Dim before As Integer = File.ReadAllLines(form.sFile.FileName).Length
                 ' Four records and the cage 2 record arrive in one read, so the boxes end on cage
                 ' 2 and the five records add one line at interval 5.
                 Send(String.Concat(Enumerable.Repeat(Record, 4)) & other)
                 Assert.Equal("2", form.tbxCageID.Text)
                 Assert.Equal(before + 1, File.ReadAllLines(form.sFile.FileName).Length)
                 ' A short line, a time that is not HH:MM:SS and a line without its ninth field are not
                 ' parsed, calculated or drawn.
                 form.Text1.Text = ""
                 ' Only two fields.
                 Send("12:34:56,3" & vbCrLf)
                 ' A time of 7 characters, not HH:MM:SS.
                 Send(Record.Replace("12:34:56,1,", "1:34:56,3,"))
                 ' Joining 1010 and 250 leaves eight fields; the cage 333 it carries would show in
                 ' tbxCageID if the line were taken.
                 Send(Record.Replace("12:34:56,1,", "12:34:56,333,").Replace(",1010,250", ",1010250"))
                 ' The cage stays 2 from before and Text1 stays empty, so none of the three lines
                 ' was calculated.
                 Assert.Equal({"2", ""}, {form.tbxCageID.Text, form.Text1.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub CageZeroShowsNoWeightAndAFlatGreySegment()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 ' Averaging over two records makes NoUptake pull the next average down.
                 form.updnAveraging.Value = 2
                 Send(Record)
                 Send(Record)
                 ' No uptake: the average of the next record falls, which a segment for cage 0 must not show.
                 Send(NoUptake)
                 form.btnClear.PerformClick()
                 ' The only ",1," in Record is the cage field, so this sends the same readings for
                 ' cage 0.
                 Send(Record.Replace(",1,", ",0,"))
                 Assert.Equal("- - -", form.tbxWeight.Text)
                 ' The sweep restarts at x = 0 and a record moves it 1.7 px, so the segment spans x = 1.7 to 3.4.
                 Dim chart As Bitmap = form.Picture1.Image
                 ' For column x, yields the rows whose pixel is opaque with equal red and blue and
                 ' a red within 2 of DarkGray's.
                 Dim greyRows As Func(Of Integer, IEnumerable(Of Integer)) =
                     Function(x) Enumerable.Range(0, chart.Height).Where(Function(y) chart.GetPixel(x, y).A > 0 AndAlso chart.GetPixel(x, y).R = chart.GetPixel(x, y).B AndAlso Math.Abs(CInt(chart.GetPixel(x, y).R) - Color.DarkGray.R) < 3)
                 Assert.NotEmpty(greyRows(3))
                 ' Each grey row in columns 2 and 4 lies within one row of a grey row in column 3,
                 ' so the segment is level and does not follow the falling average.
                 Assert.All(greyRows(2).Concat(greyRows(4)), Sub(row) Assert.Contains(greyRows(3), Function(middle) Math.Abs(middle - row) <= 1))
             End Sub)
    End Sub

    <Fact>
    Public Sub ARecordFillsTheBoxesAndText1AndEveryLogIntervalALogLine()
        OnUi(Sub()
                 Dim form As MMComm = Connect()
                 form.updnLogInterval.Value = 5
                 ' Weight1 is set directly, so tbxWeight and the per-weight HEAT use 25 g.
                 form.Weight1 = 25
                 Dim before As Integer = File.ReadAllLines(form.sFile.FileName).Length
                 For count As Integer = 1 To 5
                     Send(Record)
                 Next
                 Assert.Equal({"12:34:56", "1", "0.500", "0.458", "20.500", "0.450", "1010", "25.0", CStr(form.Weight1)},
                              {form.tbxTime.Text, form.tbxCageID.Text, form.tbxFlow.Text, form.tbxFlowSTP.Text, form.tbxO2.Text, form.tbxCO2.Text, form.tbxPressure.Text, form.tbxTemp.Text, form.tbxWeight.Text})
                 ' By hand: STP flow 0.5 x 273.15 / 298.15 = 0.45807; VO2 = 0.45807 x 0.2095 - 0.45807 x 0.7901 / 0.7905 x 0.205.
                 Assert.Contains("VO2 = 2.109 ml/m", form.Text1.Text)
                 Assert.Contains("VCO2 = 1.877 ml/m", form.Text1.Text)
                 Assert.Contains("RER = 0.890", form.Text1.Text)
                 ' RER 0.890 gives 4.911 kcal per litre of O2: 0.0104 kcal/min, and 24.86 kcal/kg/hr for 25 g.
                 Assert.Contains("HEAT = 0.0104 kcal/min", form.Text1.Text)
                 Assert.Contains("HEAT = 24.8588 kcal/kg/hr", form.Text1.Text)
                 Dim lines() As String = File.ReadAllLines(form.sFile.FileName)
                 Assert.Equal(before + 1, lines.Length)
                 ' 13 fields, one for each column of the header.
                 Assert.Equal(13, lines.Last().Split(","c).Length)
             End Sub)
    End Sub
End Class
