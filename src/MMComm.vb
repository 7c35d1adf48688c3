' Reads comma-separated records from a gas analyser on a serial port and turns each into oxygen
' uptake, carbon dioxide output, RER and heat values. It shows them in text boxes and a scrolling
' chart, and appends chosen records to a text log. The serial event is moved to the form's thread,
' where MSComm1_DataReceived buffers the text, takes one line, parses it and picks the cage
' weight. It then calls Calculate, UpdateTextBox, the log writer and UpdatePlot in that order,
' since each later step reads form fields the earlier ones set. Menu items, up-downs and check
' boxes change the units, averaging window, log interval and chart scale between records.
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Drawing2D

Public Class MMComm
    Public fnLogFile As String = "default.txt"

    ''' <summary>
    ''' Number of parsed records between log lines; 15 until updnLogInterval changes it, so records
    ''' 15, 30, 45 and so on are written.
    ''' </summary>
    Dim nLogInterval As Integer = 15
    ''' <summary>
    ''' Counts parsed records since start; only the log-interval test reads it.
    ''' </summary>
    Dim nCounter As ULong
    Dim sData As String
    ''' <summary>
    ''' nAvgSamples is the moving-average window; nCageID 0 gets held, grey traces in the chart and
    ''' no weight.
    ''' </summary>
    Dim nHours, nMinute, nSeconds, nAvgSamples, nCageID As Integer
    Public nFlow As Double
    Public nFlowSTP As Double
    ''' <summary>
    ''' Unit choice 1 to 5 for the weight-corrected values, set by the five unit menu items and read
    ''' by Calculate and UpdateTextBox.
    ''' </summary>
    Dim nUnits As Integer = 1
    ''' <summary>
    ''' Gas percentages: the record's raw integers divided by 1000, so 20950 becomes 20.95, and
    ''' Calculate divides by 100 again to get fractions.
    ''' </summary>
    Dim nO2, nO2amb As Double
    Dim nCO2, nCO2amb As Double
    ''' <summary>
    ''' Starting weight given to all sixteen cages at load.
    ''' </summary>
    Dim DefaultWeight As Integer = 25
    ''' <summary>
    ''' Weight for cage IDs 1 to 16, picked by the record's cage ID; being public, code outside this
    ''' form can read and set them.
    ''' </summary>
    Public Weight1, Weight2, Weight3, Weight4, Weight5, Weight6, Weight7, Weight8, Weight9, Weight10,
        Weight11, Weight12, Weight13, Weight14, Weight15, Weight16 As Integer

    ''' <summary>
    ''' Per-record gas rates in flow units (shown ×1000 as ml/m) and their moving averages.
    ''' </summary>
    Dim nVO2, nOldVO2, nVCO2, nOldVCO2, nMAVO2, nOldMAVO2, nMAVCO2, nOldMAVCO2 As Double
    Dim nVO2Standard, nVCO2Standard, nRER, nCV As Double
    Dim nHeat As Single
    Dim nHeatStandard As Single
    Dim nDeltaO2, nDeltaCO2 As Double
    Dim nN0, nN1, nV0, nV1, nTempC, nPres, nWeight As Double
    ''' <summary>
    ''' Past VO2 and VCO2 values in slots 0 to 200, typed as Object; slot 0 holds the newest and
    ''' Calculate shifts the rest up by one per record, so the window can be at most 200.
    ''' </summary>
    Dim VO2array(200), VCO2array(200)
    Dim nVO2sum As Double = 0.0
    Dim nVCO2sum As Double = 0.0
    Dim xVal As Single
    ''' <summary>
    ''' Pixel y of the four traces for the current record; oldy1 to oldy4 keep the previous ones so
    ''' each segment joins the last.
    ''' </summary>
    Dim yVal1, yVal2, yVal3, yVal4, marTop As Integer
    Dim oldy1, oldy2, oldy3, oldy4 As Integer
    Dim oldx As Single
    ''' <summary>
    ''' UnitsFS is the value at the top of the y axis (after the ×1000 in UpdatePlot); TimeFS is the
    ''' number of records in one sweep across the chart.
    ''' </summary>
    Dim UnitsFS As Single
    Dim TimeFS As Integer
    Dim xMax, yMax, X, Y As Integer
    Dim Temp As String
    Dim flgShowDeltas As Boolean
    ''' <summary>
    ''' Each of the four label positions draws its text once per sweep; the flag is cleared when
    ''' drawn and set again by DrawGrid.
    ''' </summary>
    Dim flgDelta1 As Boolean = True, flgDelta2 As Boolean = True, flgDelta3 As Boolean = True, flgDelta4 As Boolean = True
    Dim flgDisplayRER As Boolean
    Dim flgRER1 As Boolean = True, flgRER2 As Boolean = True, flgRER3 As Boolean = True, flgRER4 As Boolean = True
    ''' <summary>
    ''' Set by msTimer_Tick to end the wait loop in delay.
    ''' </summary>
    Dim End_milliseconds As Boolean

    Dim killTimer As Boolean = False
    Dim length As Integer
    ''' <summary>
    ''' Serial text received but not yet taken as a record; a partial line waits here until its line
    ''' end arrives.
    ''' </summary>
    Dim comBuffer As String = ""
    ''' <summary>
    ''' Sets double buffering on the form itself, not on Picture1, and applies it with UpdateStyles;
    ''' UpdateTextBox calls it again on each record.
    ''' </summary>
    Public Sub EnableDoubleBuffering()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or
                 ControlStyles.UserPaint Or
                 ControlStyles.DoubleBuffer, True)
        UpdateStyles()
    End Sub

    Private Sub MMComm_Load(sender As Object,
                                   e As EventArgs) Handles MyBase.Load
        Dim idx As Integer = 0

        EnableDoubleBuffering()

        KeyPreview = True

        ' UnitsFS must be set before DrawGrid, which divides the picture height by it; the 10 here
        ' is replaced at once by the up-down value.
        TimeFS = 600    'seconds
        UnitsFS = 10    '0-10 L/m or ml/g/hr or KGs etc..
        ' xMax and yMax are the picture size taken once at load; the label and trace math uses
        ' them, not the current size.
        xMax = Picture1.Width
        yMax = Picture1.Height
        UnitsFS = updnYScale.Value


        If chkbxShowRER.Checked = True Then
            flgDisplayRER = True
        Else
            flgDisplayRER = False
        End If

        If chkbxShowDelta.Checked = True Then
            flgShowDeltas = True
        Else
            flgShowDeltas = False
        End If

        GetSerialPortNames()

        ' All sixteen cages start at DefaultWeight, then the weights form's up-downs are set to
        ' match.
        Weight1 = DefaultWeight
        Weight2 = DefaultWeight
        Weight3 = DefaultWeight
        Weight4 = DefaultWeight
        Weight5 = DefaultWeight
        Weight6 = DefaultWeight
        Weight7 = DefaultWeight
        Weight8 = DefaultWeight
        Weight9 = DefaultWeight
        Weight10 = DefaultWeight
        Weight11 = DefaultWeight
        Weight12 = DefaultWeight
        Weight13 = DefaultWeight
        Weight14 = DefaultWeight
        Weight15 = DefaultWeight
        Weight16 = DefaultWeight

        '  setup weights form
        With FormWeights
            .updnWeight1.Value = Weight1
            .updnWeight2.Value = Weight2
            .updnWeight3.Value = Weight3
            .updnWeight4.Value = Weight4
            .updnWeight5.Value = Weight5
            .updnWeight6.Value = Weight6
            .updnWeight7.Value = Weight7
            .updnWeight8.Value = Weight8
            .updnWeight9.Value = Weight9
            .updnWeight10.Value = Weight10
            .updnWeight11.Value = Weight11
            .updnWeight12.Value = Weight12
            .updnWeight13.Value = Weight13
            .updnWeight14.Value = Weight14
            .updnWeight15.Value = Weight15
            .updnWeight16.Value = Weight16
        End With

        nUnits = 1
        MlgminToolStripMenuItem.Checked = True

        ' Slots 200 down to 1 are zeroed, so the averages start from zeros and climb over the
        ' first records of the window.
        For idx = 200 To 1 Step -1
            VO2array(idx) = 0
            VCO2array(idx) = 0
        Next

        OpenLogFileToolStripMenuItem_Click(sender, e)  ' Open a file to which values will be written
        ' Gives Picture1 its first image, which UpdatePlot needs because it copies Picture1.Image.
        DrawGrid()

    End Sub
    ''' <summary>
    ''' Fills comboPort with the port names and selects the first; with no ports the box stays
    ''' empty, so btnStart's Open fails and shows its message.
    ''' </summary>
    Public Sub GetSerialPortNames()
        ' Get a list of serial port names.
        Dim port As String

        ' Add each port name to the combo box.
        For Each port In My.Computer.Ports.SerialPortNames
            comboPort.Items.Add(port)
            comboPort.SelectedIndex = 0  ' default to first port
            comboPort.GetItemText(0)
        Next port

    End Sub

    Private Sub UpdatePlot()

        ' Any failing statement is skipped and the rest of the plot still runs.
        On Error Resume Next

        Dim cycletext As String
        Dim xGrid As Single
        Dim DualPen As Pen
        Dim DeltaPen As Pen
        Dim Pen1 As Pen
        Dim Pen2 As Pen
        Dim Pen3 As Pen

        ' Example: 1020 / 600 = 1.7 px per record, so a sweep spans the 600 records of the grid's
        ' ten minutes.
        xGrid = Picture1.Width / TimeFS
        ' Thin pens draw the per-record traces, thick pens the moving averages; DeltaPen replaces
        ' the thick ones for cage 0.
        DeltaPen = New Pen(Color.DarkGray, 3)
        Pen1 = New Pen(Color.Green, 1)
        DualPen = New Pen(Color.Green, 3)
        Pen2 = New Pen(Color.DarkRed, 1)
        Pen3 = New Pen(Color.DarkRed, 3)
        DualPen = New Pen(Color.Green, 3)

        ' Each value ×1000 is scaled against UnitsFS and flipped, since y grows downward. Example:
        ' yMax 400, UnitsFS 10, nVO2 0.002168 gives 400 − 2.168/10 × 400 = 313.28, stored as 313.
        yVal1 = yMax - nVO2 * 1000 / UnitsFS * yMax
        yVal2 = yMax - nMAVO2 * 1000 / UnitsFS * yMax
        yVal3 = yMax - nVCO2 * 1000 / UnitsFS * yMax
        yVal4 = yMax - nMAVCO2 * 1000 / UnitsFS * yMax

        ' For cage 0 the traces are held at their last heights, so a flat segment is drawn instead
        ' of that record's values.
        If nCageID = 0 Then
            yVal1 = oldy1
            yVal2 = oldy2
            yVal3 = oldy3
            yVal4 = oldy4
        End If

        ' xVal is advanced before drawing, so the segment runs from xVal to xVal + xGrid.
        xVal += xGrid

        ' At the right edge the chart is replaced by a fresh grid, led3 flashes for 100 ms and the
        ' sweep restarts at the left; the traces resume from the old y values.
        If xVal >= Picture1.Width Then
            DrawGrid()
            led3.BackColor = Color.Red
            delay(100)
            led3.BackColor = Color.Beige
            xVal = 0
            ' reset flags that display RER values on screen so it rewrites again.
            flgRER1 = True
            flgRER2 = True
            flgRER3 = True
            flgRER4 = True
        End If

        ' Draw in Buffer
        Dim c As New Bitmap(Picture1.Image)
        Dim g As Graphics
        g = Graphics.FromImage(c)
        g.SmoothingMode = SmoothingMode.HighQuality
        ' Segments are drawn on a copy of the current image, so earlier segments stay and the box
        ' only ever shows a finished frame.
        g.DrawLine(Pen1, xVal, oldy1, xVal + xGrid, yVal1)
        If nCageID = 0 Then
            g.DrawLine(DeltaPen, xVal, oldy2, xVal + xGrid, yVal2)
        Else
            g.DrawLine(DualPen, xVal, oldy2, xVal + xGrid, yVal2)
        End If
        g.DrawLine(Pen2, xVal, oldy3, xVal + xGrid, yVal3)
        If nCageID = 0 Then
            g.DrawLine(DeltaPen, xVal, oldy4, xVal + xGrid, yVal4)
        Else
            g.DrawLine(Pen3, xVal, oldy4, xVal + xGrid, yVal4)
        End If

        ' Size is in world units, i.e. pixels of the bitmap.
        Dim drawFont As New Drawing.Font("Arial", 18, FontStyle.Regular, GraphicsUnit.World)

        ' Reads the check box itself. The first label appears once xVal passes 1/25 of the width
        ' and is drawn at 1/22; the others at 6.5/20, 12/20 and 17.5/20. yMax − (yMax − (yVal1 +
        ' 25)) reduces to yVal1 + 25, so the text sits 25 px below the VO2 trace. With xMax 1020
        ' the second label is at 331.5.
        If chkbxShowRER.Checked = True Then

            If xVal >= xMax * 1 / 25 Then
                If flgRER1 = True Then
                    If nCageID <> 0 Then
                        cycletext = "RER=" & Format(nRER, "0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Black, xMax * 1 / 22, yMax - (yMax - (yVal1 + 25)))
                        flgRER1 = False
                    Else
                        cycletext = "RER=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 22, yMax - (yMax - (yVal1 + 25)))
                        flgRER1 = False
                    End If
                End If
            End If
            If xVal >= xMax * 1 / 20 * 6.5 Then
                If flgRER2 = True Then
                    If nCageID <> 0 Then
                        cycletext = "RER=" & Format(nRER, "0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Black, xMax * 1 / 20 * 6.5, yMax - (yMax - (yVal1 + 25)))
                        flgRER2 = False
                    Else
                        cycletext = "RER=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 6.5, yMax - (yMax - (yVal1 + 25)))
                        flgRER2 = False
                    End If
                End If
            End If
            If xVal >= xMax * 1 / 20 * 12 Then
                If flgRER3 = True Then
                    If nCageID <> 0 Then
                        cycletext = "RER=" & Format(nRER, "0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Black, xMax * 1 / 20 * 12.0, yMax - (yMax - (yVal1 + 25)))
                        flgRER3 = False
                    Else
                        cycletext = "RER=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 12.0, yMax - (yMax - (yVal1 + 25)))
                        flgRER3 = False
                    End If
                End If
            End If
            If xVal >= xMax * 1 / 20 * 17.5 Then
                If flgRER4 = True Then
                    If nCageID <> 0 Then
                        cycletext = "RER=" & Format(nRER, "0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Black, xMax * 1 / 20 * 17.5, yMax - (yMax - (yVal1 + 25)))
                        flgRER4 = False

                    Else
                        cycletext = "RER=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 17.5, yMax - (yMax - (yVal1 + 25)))
                        flgRER4 = False

                    End If

                    cycletext = "RER=" & Format(nRER, "0.000")
                    g.DrawString(cycletext, drawFont, Brushes.Black, xMax * 1 / 20 * 17.5, yMax - (yMax - (yVal1 + 25)))
                    flgRER4 = False

                End If
            End If

        End If
        ' Delta labels use the same four positions, with dO2 40 px and dCO2 60 px above the VO2
        ' trace (35 and 55 at the last position); cage 0 shows zeros in grey.
        If chkbxShowDelta.Checked = True Then
            If xVal >= xMax * 1 / 25 Then
                If flgDelta1 = True Then
                    If nCageID <> 0 Then
                        cycletext = "dO2=" & Format(nDeltaO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Green, xMax * 1 / 22, yMax - (yMax - (yVal1 - 40)))
                        cycletext = "dCO2=" & Format(nDeltaCO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.IndianRed, xMax * 1 / 22, yMax - (yMax - (yVal1 - 60)))
                        flgDelta1 = False
                    Else
                        cycletext = "dO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 22, yMax - (yMax - (yVal1 - 40)))
                        cycletext = "dCO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 22, yMax - (yMax - (yVal1 - 60)))
                        flgDelta1 = False
                    End If
                End If
            End If

            If xVal >= xMax * 1 / 20 * 6.5 Then
                If flgDelta2 = True Then
                    If nCageID <> 0 Then
                        cycletext = "dO2=" & Format(nDeltaO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Green, xMax * 1 / 20 * 6.5, yMax - (yMax - (yVal1 - 40)))
                        cycletext = "dCO2=" & Format(nDeltaCO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.IndianRed, xMax * 1 / 20 * 6.5, yMax - (yMax - (yVal1 - 60)))
                        flgDelta2 = False
                    Else
                        cycletext = "dO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 6.5, yMax - (yMax - (yVal1 - 40)))
                        cycletext = "dCO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 6.5, yMax - (yMax - (yVal1 - 60)))
                        flgDelta2 = False
                    End If
                End If
            End If

            If xVal >= xMax * 1 / 20 * 12 Then
                If flgDelta3 = True Then
                    If nCageID <> 0 Then
                        cycletext = "dO2=" & Format(nDeltaO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Green, xMax * 1 / 20 * 12.0, yMax - (yMax - (yVal1 - 40)))
                        cycletext = "dCO2=" & Format(nDeltaCO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.IndianRed, xMax * 1 / 20 * 12.0, yMax - (yMax - (yVal1 - 60)))
                        flgDelta3 = False
                    Else
                        cycletext = "dO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 12.0, yMax - (yMax - (yVal1 - 40)))
                        cycletext = "dCO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 12.0, yMax - (yMax - (yVal1 - 60)))
                        flgDelta3 = False
                    End If
                End If
            End If

            If xVal >= xMax * 1 / 20 * 17.5 Then
                If flgDelta4 = True Then
                    If nCageID <> 0 Then
                        cycletext = "dO2=" & Format(nDeltaO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.Green, xMax * 1 / 20 * 17.5, yMax - (yMax - (yVal1 - 35)))
                        cycletext = "dCO2=" & Format(nDeltaCO2, "#0.000")
                        g.DrawString(cycletext, drawFont, Brushes.IndianRed, xMax * 1 / 20 * 17.5, yMax - (yMax - (yVal1 - 55)))
                        flgDelta4 = False
                    Else
                        cycletext = "dO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 17.5, yMax - (yMax - (yVal1 - 35)))
                        cycletext = "dCO2=0.000"
                        g.DrawString(cycletext, drawFont, Brushes.DarkGray, xMax * 1 / 20 * 17.5, yMax - (yMax - (yVal1 - 55)))
                        flgDelta4 = False
                    End If
                End If
            End If
        End If


        g.Dispose()     ' memory management.  Bitmap will get set to HUGE size..
        drawFont.Dispose()
        DeltaPen.Dispose()
        Pen1.Dispose()
        DualPen.Dispose()
        Pen2.Dispose()
        Pen3.Dispose()

        ' Draw buffer to picturebox
        Dim previous As Image = Picture1.Image
        Picture1.Image = c
        ' The old image is disposed only after the new one is assigned, so the box never holds a
        ' disposed image.
        previous.Dispose()

        ' Saved so the next record's segments start where these ended.
        oldy1 = yVal1

        oldy2 = yVal2

        oldy3 = yVal3

        oldy4 = yVal4


    End Sub

    ''' <summary>
    ''' Builds a blank bitmap with UnitsFS horizontal bands and 20 columns, numbers the bands from
    ''' UnitsFS at the top down to 0 and every second column 1 to 10, shows it in Picture1 and sets
    ''' all label flags so the next sweep redraws its RER and delta text.
    ''' </summary>
    Private Sub DrawGrid()
        Dim cnt, recs, recsize, downcnt As Integer
        Dim downcnttext As String

        Dim GridPen As Pen
        GridPen = New Pen(Color.White, 1)

        Dim Bmp1 As New Bitmap(Picture1.Width, Picture1.Height)
        Dim g As Graphics
        g = Graphics.FromImage(Bmp1)

        Dim drawFont As New Drawing.Font("Arial", 14, FontStyle.Regular, GraphicsUnit.World)
        g.SmoothingMode = SmoothingMode.HighQuality
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixel

        ' Both results are stored as Integer. Example: a 1020 × 400 picture at UnitsFS 10 gives
        ' columns 51 px wide and bands 40 px high; with TimeFS 600 each column spans 30 records.
        recs = (Picture1.Width / 20)
        recsize = Picture1.Height / UnitsFS

        ' draw GRID 
        For cnt = 1 To (UnitsFS - 1)
            g.DrawLine(GridPen, 0, recsize * cnt, Picture1.Width, recsize * cnt)
        Next

        ' draw grid numbers as VO2 Units
        For cnt = 0 To UnitsFS
            downcnttext = UnitsFS - cnt
            g.DrawString(downcnttext, drawFont, Brushes.IndianRed, 3, cnt * recsize)
        Next

        ' draw VERTICAL LINES
        For cnt = 1 To 19
            g.DrawLine(GridPen, recs * cnt, 0, recs * cnt, Picture1.Height)
        Next
        downcnt = 0
        ' draw VERTICAL LINE NUMBERS
        For cnt = 1 To 20 Step 2
            downcnt += 1
            downcnttext = downcnt
            g.DrawString(downcnttext, drawFont, Brushes.Black, recs * cnt - 20 + recs, 0)
        Next
        Dim previous As Image = Picture1.Image
        Try
            g.Dispose()
            ' A clone is shown so Bmp1 can be disposed below.
            Picture1.Image = Bmp1.Clone
        Catch ex As Exception
            MessageBox.Show(ex.Message())
        End Try
        ' The previous image is disposed only when a different one now shows, and not at load when
        ' there was none.
        If previous IsNot Picture1.Image And previous IsNot Nothing Then previous.Dispose()
        Bmp1.Dispose()
        GridPen.Dispose()
        drawFont.Dispose()
        flgRER1 = True
        flgRER2 = True
        flgRER3 = True
        flgRER4 = True

        flgDelta1 = True
        flgDelta2 = True
        flgDelta3 = True
        flgDelta4 = True

    End Sub

    ''' <summary>
    ''' Restarts the sweep at the left on a fresh grid; the next segment still starts from the old y
    ''' values.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        xVal = 0
        DrawGrid()
    End Sub

    ''' <summary>
    ''' Puts a plain light-blue bitmap in Picture1, with no grid or labels.
    ''' </summary>
    Private Sub ClearScreen()
        Dim Bmp1 As New Bitmap(Picture1.Width, Picture1.Height)
        Dim g As Graphics
        g = Graphics.FromImage(Bmp1)
        Dim p As Pen
        p = New Pen(Color.Black, 2)
        g.Clear(Color.LightBlue)
        g.Dispose()
        Picture1.Image = Bmp1

    End Sub

    ''' <summary>
    ''' Calculate reads the control again on every record, so this field is overwritten there
    ''' anyway.
    ''' </summary>
    Private Sub updnAveraging_ValueChanged(sender As Object, e As EventArgs) Handles updnAveraging.ValueChanged
        nAvgSamples = Convert.ToInt32(updnAveraging.Value)
    End Sub

    Private Sub updnLogInterval_ValueChanged(sender As Object, e As EventArgs) Handles updnLogInterval.ValueChanged
        nLogInterval = Convert.ToInt32(updnLogInterval.Value)

    End Sub

    ''' <summary>
    ''' A new full scale redraws the grid at once, which also wipes the traces drawn at the old
    ''' scale.
    ''' </summary>
    Private Sub updnYScale_ValueChanged(sender As Object, e As EventArgs) Handles updnYScale.ValueChanged
        UnitsFS = Convert.ToSingle(updnYScale.Value)
        DrawGrid()
    End Sub

    Private Sub chkbxShowRER_CheckedChanged(sender As Object, e As EventArgs) Handles chkbxShowRER.CheckedChanged
        If chkbxShowRER.Checked = True Then
            flgDisplayRER = True
        Else
            flgDisplayRER = False
        End If
    End Sub

    Private Sub chkbxShowDelta_CheckedChanged(sender As Object, e As EventArgs) Handles chkbxShowDelta.CheckedChanged
        If chkbxShowDelta.Checked = True Then
            flgShowDeltas = True
        Else
            flgShowDeltas = False
        End If
    End Sub

    ''' <summary>
    ''' Adds a "time,comment" line to the log using the PC clock; a cancelled InputBox returns an
    ''' empty string, so the line holds only the time. With no log file name AppendText fails and
    ''' the write is skipped.
    ''' </summary>
    Private Sub AddCommentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddCommentToolStripMenuItem.Click
        On Error Resume Next

        Dim strComment As String = InputBox("Please enter your comment below:", String.Empty, "Comment")
        Dim strTime As String = Date.Now.ToString("HH:mm:ss")
        Using LogFile As StreamWriter = File.AppendText(sFile.FileName)
            LogFile.Write(strTime & "," & strComment & vbNewLine)
        End Using
    End Sub

    ''' <summary>
    ''' Each of the five unit items sets nUnits (1 ml/g/min, 2 ml/g/hr, 3 ml/kg/min, 4 ml/kg/hr, 5
    ''' liters/kg/hr as labelled in UpdateTextBox) and checks only itself; the choice applies from
    ''' the next record.
    ''' </summary>
    Private Sub MlgminToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MlgminToolStripMenuItem.Click
        nUnits = 1
        MlgminToolStripMenuItem.Checked = True
        MlghrToolStripMenuItem.Checked = False
        MlkgminToolStripMenuItem.Checked = False
        MlkghrToolStripMenuItem.Checked = False
        LiterskghrToolStripMenuItem.Checked = False
    End Sub


    Private Sub MlghrToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MlghrToolStripMenuItem.Click
        nUnits = 2
        MlgminToolStripMenuItem.Checked = False
        MlghrToolStripMenuItem.Checked = True
        MlkgminToolStripMenuItem.Checked = False
        MlkghrToolStripMenuItem.Checked = False
        LiterskghrToolStripMenuItem.Checked = False
    End Sub

    Private Sub MlkgminToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MlkgminToolStripMenuItem.Click
        nUnits = 3
        MlgminToolStripMenuItem.Checked = False
        MlghrToolStripMenuItem.Checked = False
        MlkgminToolStripMenuItem.Checked = True
        MlkghrToolStripMenuItem.Checked = False
        LiterskghrToolStripMenuItem.Checked = False

    End Sub

    Private Sub MlkghrToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MlkghrToolStripMenuItem.Click
        nUnits = 4
        MlgminToolStripMenuItem.Checked = False
        MlghrToolStripMenuItem.Checked = False
        MlkgminToolStripMenuItem.Checked = False
        MlkghrToolStripMenuItem.Checked = True
        LiterskghrToolStripMenuItem.Checked = False
    End Sub

    Private Sub LiterskghrToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LiterskghrToolStripMenuItem.Click
        nUnits = 5
        MlgminToolStripMenuItem.Checked = False
        MlghrToolStripMenuItem.Checked = False
        MlkgminToolStripMenuItem.Checked = False
        MlkghrToolStripMenuItem.Checked = False
        LiterskghrToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' The port is closed before the form, so no further DataReceived events are raised.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        If MSComm1.IsOpen Then
            MSComm1.Close()
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes at most one line per pass and calls itself again while whole lines remain in
    ''' comBuffer.
    ''' </summary>
    Private Sub MSComm1_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles MSComm1.DataReceived
        On Error Resume Next

        ' The port raises this on a thread-pool thread. Each event is handed to the form's thread,
        ' so the fields, the chart and the controls are changed by one thread only.
        If InvokeRequired Then
            BeginInvoke(New SerialDataReceivedEventHandler(AddressOf MSComm1_DataReceived), sender, e)
            Exit Sub
        End If

        Dim arrData() As String

        ' led1 stays red after a line that is not parsed; only a parsed record sets it back.
        led1.BackColor = Color.Red
        delay(50)
        ' Reads are joined, and each record is taken up to its line end, so a record split across
        ' reads is parsed whole. The 50 ms wait above runs first, so bytes arriving during it are
        ' included. Without a line end the record waits for the next read.
        comBuffer &= MSComm1.ReadExisting
        If Not comBuffer.Contains(vbLf) Then Exit Sub
        length = comBuffer.IndexOf(vbLf)
        ' length is the count of characters before the line feed, so a carriage return before it
        ' stays in sData and counts toward the 47.
        sData = comBuffer.Substring(0, length)
        comBuffer = comBuffer.Substring(length + 1)
        arrData = sData.Split(",")

        ' Only records longer than 47 characters, with nine fields and a time field HH:MM:SS, are
        ' parsed. Others are not calculated, logged or drawn.
        If length > 47 And UBound(arrData) >= 8 And arrData(0) Like "##?##?##*" Then
            nCounter = nCounter + 1

            sData = ""
            ' The time is taken by position, characters 0–1, 3–4 and 6–7; Val reads leading digits
            ' and gives 0 for text.
            nHours = Val(arrData(0).Substring(0, 2))
            nMinute = Val(arrData(0).Substring(3, 2))
            nSeconds = Val(arrData(0).Substring(6, 2))

            nCageID = Val(arrData(1))
            ' Raw integers are scaled: flow "500" becomes 0.5, gas "20500" becomes 20.5 percent,
            ' temperature "250" becomes 25.0; pressure is used as sent.
            nFlow = Val(arrData(2)) / 1000   ' flow 
            nO2 = Val(arrData(3)) / 1000
            nO2amb = Val(arrData(4)) / 1000
            nCO2 = Val(arrData(5)) / 1000
            nCO2amb = Val(arrData(6)) / 1000

            nPres = Val(arrData(7))
            nTempC = Val(arrData(8)) / 10
            ' Oxygen drop and CO2 rise in percent, shown in the chart's delta labels.
            nDeltaO2 = nO2amb - nO2
            nDeltaCO2 = nCO2 - nCO2amb

            tbxTime.Text = Format((nHours), "00") & ":" & Format((nMinute), "00") & ":" & Format((nSeconds), "00")
            tbxCageID.Text = Format((nCageID), "#0")
            tbxFlow.Text = Format((nFlow), "#0.000")
            tbxFlowSTP.Text = Format((nFlowSTP), "#0.000")
            tbxO2.Text = Format((nO2), "00.000")
            tbxCO2.Text = Format((nCO2), "0.000")
            tbxPressure.Text = Format((nPres), "0000")
            tbxTemp.Text = Format((nTempC), "00.0")

            ' Cage 0 and IDs above 16 leave nWeight at the previous cage's value, which Calculate
            ' then uses.
            Select Case nCageID
                Case Is = 0
                    tbxWeight.Text = "- - -"
                Case Is = 1
                    tbxWeight.Text = Weight1
                    nWeight = Weight1
                Case Is = 2
                    tbxWeight.Text = Weight2
                    nWeight = Weight2
                Case Is = 3
                    tbxWeight.Text = Weight3
                    nWeight = Weight3
                Case Is = 4
                    tbxWeight.Text = Weight4
                    nWeight = Weight4
                Case Is = 5
                    tbxWeight.Text = Weight5
                    nWeight = Weight5
                Case Is = 6
                    tbxWeight.Text = Weight6
                    nWeight = Weight6
                Case Is = 7
                    tbxWeight.Text = Weight7
                    nWeight = Weight7
                Case Is = 8
                    tbxWeight.Text = Weight8
                    nWeight = Weight8
                Case Is = 9
                    tbxWeight.Text = Weight9
                    nWeight = Weight9
                Case Is = 10
                    tbxWeight.Text = Weight10
                    nWeight = Weight10
                Case Is = 11
                    tbxWeight.Text = Weight11
                    nWeight = Weight11
                Case Is = 12
                    tbxWeight.Text = Weight12
                    nWeight = Weight12
                Case Is = 13
                    tbxWeight.Text = Weight13
                    nWeight = Weight13
                Case Is = 14
                    tbxWeight.Text = Weight14
                    nWeight = Weight14
                Case Is = 15
                    tbxWeight.Text = Weight15
                    nWeight = Weight15
                Case Is = 16
                    tbxWeight.Text = Weight16
                    nWeight = Weight16
            End Select

            led1.BackColor = Control.DefaultBackColor

            ' Order matters: Calculate fills the values that UpdateTextBox, the log line and
            ' UpdatePlot read.
            Calculate()
            UpdateTextBox()

            ' nCounter counts parsed records, so the interval is in records. The time written is the
            ' PC clock, not the analyser's time.
            If (nCounter Mod nLogInterval) = 0 Then

                Dim strTime As String = Date.Now.ToString("HH:mm:ss")
                Using LogFile As StreamWriter = File.AppendText(sFile.FileName)
                    ' Columns follow the header written by OpenLogFileToolStripMenuItem_Click;
                    ' averages are ×1000 as on screen.
                    LogFile.Write(strTime + "," + Format((nCageID), "00") + "," +
                              Format((nFlow), "0.000") + "," +
                              Format((nO2), "00.000") + "," +
                              Format((nO2amb), "00.000") + "," +
                              Format((nCO2), "0.000") + "," +
                              Format((nCO2amb), "0.000") + "," +
                              Format((nPres), "0000") + "," +
                              Format((nTempC), "00.0") + "," +
                              Format((nMAVO2 * 1000), "###0.000") + "," +
                              Format((nMAVCO2 * 1000), "###0.000") + "," +
                              Format((nRER), "0.000") + "," +
                              Format((nHeat), "###0.000") + vbNewLine)
                End Using
            End If
            UpdatePlot()
        End If
        ' A further record that came in the same read is taken at once.
        If comBuffer.Contains(vbLf) Then MSComm1_DataReceived(sender, e)
    End Sub

    ''' <summary>
    ''' Turns the record into gas rates by a nitrogen balance, scales them to the chosen unit and
    ''' weight, updates the moving averages, then derives RER and heat.
    ''' </summary>
    Private Sub Calculate()

        ' Flow corrected to 0 °C and to pressure relative to 1010. Example: flow 0.5 at 25 °C and
        ' 1010 gives 0.5 × 273.15/298.15 = 0.458.
        nFlowSTP = (nFlow * (273.15 / (273.15 + nTempC))) * (nPres / 1010)
        ' Non-O2, non-CO2 fraction of ambient and of cage air; their ratio gives the second flow
        ' nV0. Example: ambient 20.95/0.04 and cage 20.5/0.4 give 0.7901 and 0.791, so nV0 = 0.458
        ' × 0.99886 = 0.45748.
        nN1 = 1 - (nO2amb / 100) - (nCO2amb / 100)
        nN0 = 1 - (nO2 / 100) - (nCO2 / 100)

        nV0 = nFlowSTP * (nN1 / nN0)

        ' Continuing the example: 0.458 × 0.2095 − 0.45748 × 0.205 = 0.002168 (2.168 ml/m on
        ' screen), and 0.45748 × 0.004 − 0.458 × 0.0004 = 0.001647.
        nVO2 = (nFlowSTP * (nO2amb / 100)) - (nV0 * (nO2 / 100))
        nVCO2 = (nV0 * (nCO2 / 100)) - (nFlowSTP * (nCO2amb / 100))

        ' Cases 1–2 divide by the weight as entered, cases 3–5 by weight/1000, and the hourly
        ' cases multiply by 60; a zero weight gives an infinite or NaN result.
        Select Case nUnits
            Case Is = 1
                nVO2Standard = nVO2 / nWeight
                nVCO2Standard = nVCO2 / nWeight
            Case Is = 2
                nVO2Standard = (nVO2 / nWeight) * 60
                nVCO2Standard = (nVCO2 / nWeight) * 60
            Case Is = 3
                nVO2Standard = (nVO2 / (nWeight / 1000))
                nVCO2Standard = (nVCO2 / (nWeight / 1000))
            Case Is = 4
                nVO2Standard = (nVO2 / (nWeight / 1000)) * 60
                nVCO2Standard = (nVCO2 / (nWeight / 1000)) * 60
            Case Is = 5
                nVO2Standard = ((nVO2 / 1000) / (nWeight / 1000)) * 60
                nVCO2Standard = ((nVCO2 / 1000) / (nWeight / 1000)) * 60

        End Select

        Dim idx As Integer
        nVO2sum = 0
        nVCO2sum = 0

        nAvgSamples = Convert.ToInt32(updnAveraging.Value)

        ' Each slot is added before the shift overwrites it, so the sum covers slots 1 to
        ' nAvgSamples as they were on entry, and the new value enters slot 0 only afterwards. With
        ' a window of 3 at record t, the sum holds records t−2, t−3 and t−4.
        For idx = nAvgSamples To 1 Step -1   ' Sum all the values

            nVO2sum += VO2array(idx)
            nVCO2sum += VCO2array(idx)

            VO2array(idx) = VO2array(idx - 1)
            VCO2array(idx) = VCO2array(idx - 1)
        Next

        VO2array(0) = nVO2
        VCO2array(0) = nVCO2

        nMAVO2 = nVO2sum / nAvgSamples
        nMAVCO2 = nVCO2sum / nAvgSamples
        ' RER comes from the averages, not from this record's values.
        nRER = nMAVCO2 / nMAVO2
        ' Heat is updated only when this record's VO2 is positive; otherwise the last heat values
        ' stay. nCV = 3.815 + 1.232 × RER, so RER 0.76 gives 4.751.
        If nVO2 > 0 Then
            nCV = 3.815 + 1.232 * nRER
            nHeatStandard = nCV * nVO2
            nHeat = nCV * (nVO2 / (nWeight / 1000)) * 60
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the summary text each record; the first line assigns rather than appends.
    ''' </summary>
    Private Sub UpdateTextBox()

        EnableDoubleBuffering()

        Text1.Text = "CageID = " & nCageID & vbCr
        Text1.Text = Text1.Text & "O2ambient = " & Format((nO2amb), "00.000") & "%" & vbCr
        Text1.Text = Text1.Text & "CO2ambient = " & Format((nCO2amb), "0.000") & "%" & vbCr
        Text1.Text = Text1.Text & "VO2 = " & Format((nVO2 * 1000), "0.000") & " ml/m" & vbCr
        Text1.Text = Text1.Text & "VCO2 = " & Format((nVCO2 * 1000), "0.000") & " ml/m" & vbCr
        Text1.Text = Text1.Text & "RER = " & Format((nRER), "0.000") & vbCr
        ' This heat line uses nHeatStandard (nCV × nVO2); the last line uses nHeat, which divides
        ' by weight in kg and multiplies by 60.
        Text1.Text = Text1.Text & "HEAT = " & Format((nHeatStandard), "##0.000#") & " kcal/min" & vbCr
        Text1.Text = Text1.Text & vbCrLf & "Moving Average values:" & vbCr
        Text1.Text = Text1.Text & "AvgVO2 = " & Format((nMAVO2 * 1000), "0.000") & " ml/m" & vbCr
        Text1.Text = Text1.Text & "AvgVCO2 = " & Format((nMAVCO2 * 1000), "0.000") & " ml/m" & vbCr
        Text1.Text = Text1.Text & vbCrLf & "Corrected for weight & time:" & vbCr
        ' Every unit case shows the standard value ×1000, with the label for the chosen unit.
        Select Case nUnits
            Case Is = 1
                Text1.Text = Text1.Text & "VO2 = " & Format((nVO2Standard * 1000), "0.000") & " ml/g/min" & vbCr
                Text1.Text = Text1.Text & "VCO2 = " & Format((nVCO2Standard * 1000), "0.000") & " ml/g/min" & vbCr
            Case Is = 2
                Text1.Text = Text1.Text & "VO2 = " & Format((nVO2Standard * 1000), "0.000") & " ml/g/hr" & vbCr
                Text1.Text = Text1.Text & "VCO2 = " & Format((nVCO2Standard * 1000), "0.000") & " ml/g/hr" & vbCr
            Case Is = 3
                Text1.Text = Text1.Text & "VO2 = " & Format((nVO2Standard * 1000), "0.000") & " ml/kg/min" & vbCr
                Text1.Text = Text1.Text & "VCO2 = " & Format((nVCO2Standard * 1000), "0.000") & " ml/kg/min" & vbCr
            Case Is = 4
                Text1.Text = Text1.Text & "VO2 = " & Format((nVO2Standard * 1000), "0.000") & " ml/kg/hr" & vbCr
                Text1.Text = Text1.Text & "VCO2 = " & Format((nVCO2Standard * 1000), "0.000") & " ml/kg/hr" & vbCr
            Case Is = 5
                Text1.Text = Text1.Text & "VO2 = " & Format((nVO2Standard * 1000), "0.000") & " liters/kg/hr" & vbCr
                Text1.Text = Text1.Text & "VCO2 = " & Format((nVCO2Standard * 1000), "0.000") & " liters/kg/hr" & vbCr
        End Select


        Text1.Text = Text1.Text & "HEAT = " & Format((nHeat), "##0.000#") & " kcal/kg/hr" & vbCr
    End Sub

    ''' <summary>
    ''' Opens the selected port if closed; on failure the message is shown and the LED is left as it
    ''' was.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        If MSComm1.IsOpen = False Then
            Try
                MSComm1.PortName = comboPort.Text
                MSComm1.Open()

            Catch ex As Exception
                MessageBox.Show(ex.Message())
                Exit Sub

            End Try

        End If

        ledMonitoring.BackColor = Color.Lime

    End Sub

    ''' <summary>
    ''' Closing the port leaves comBuffer as it is, so a partial line is joined to the first text
    ''' after the next start.
    ''' </summary>
    Private Sub btnSTOP_Click(sender As Object, e As EventArgs) Handles btnSTOP.Click
        If MSComm1.IsOpen Then
            MSComm1.Close()
        End If
        ledMonitoring.BackColor = Color.DarkRed

    End Sub

    ''' <summary>
    ''' Shows the default FormWeights instance, whose up-downs Load filled.
    ''' </summary>
    Private Sub ShowWeightsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowWeightsToolStripMenuItem.Click
        FormWeights.Show()
    End Sub

    ''' <summary>
    ''' Asks for the log file and writes the column header; appending to an existing file adds
    ''' another header line after its earlier rows.
    ''' </summary>
    Private Sub OpenLogFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenLogFileToolStripMenuItem.Click
        On Error Resume Next

        sFile.Title = "Save as..."
        sFile.Filter = "(*txt) | *.txt"
        sFile.CreatePrompt = True
        ' Cancel leaves the log as it was. OverwritePrompt is off, so an existing file is appended
        ' to.
        If sFile.ShowDialog() <> DialogResult.OK Then Exit Sub
        Using LogFile As StreamWriter = File.AppendText(sFile.FileName)
            LogFile.Write("Time,Cage,Flow,O2,O2Ref,CO2,CO2Ref,Pressure,Temp,Avg VO2,Avg VCO2,RER,Heat" & vbCrLf)
        End Using
        ' The label shows only the file name, not the folder.
        lblLogFileStrip.Text = "Configuration file:  " & Path.GetFileName(sFile.FileName)
    End Sub

    ''' <summary>
    ''' Clearing the name makes later appends fail; the On Error Resume Next in their callers skips
    ''' those writes.
    ''' </summary>
    Private Sub CloseLogFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseLogFileToolStripMenuItem.Click
        sFile.FileName = ""
        lblLogFileStrip.Text = "Log File:"
    End Sub

    ''' <summary>
    ''' Busy-waits with DoEvents until msTimer ticks, or until the form is closed, which stops
    ''' msTimer. Click, key and paint handlers can run inside this call.
    ''' </summary>
    Public Sub delay(ByVal msdelay As Long)
        msTimer.Interval = msdelay
        msTimer.Start()
        ' Resetting after Start still works: Tick comes through this thread's message loop, which
        ' runs only inside DoEvents below.
        End_milliseconds = False

        While (End_milliseconds = False And killTimer = False And Not IsDisposed)
            Application.DoEvents() 'Force other things to run while we wait
        End While
        msTimer.Enabled = False
        msTimer.Stop()

    End Sub
    ''' <summary>
    ''' Disables the timer so it fires once per delay call.
    ''' </summary>
    Public Sub msTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msTimer.Tick
        End_milliseconds = True
        msTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' KeyPreview, set at load, lets the form see Ctrl+Space even when a control has focus.
    ''' </summary>
    Private Sub MMComm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.Space Then
            AddCommentToolStripMenuItem_Click(sender, e)
        End If

    End Sub

End Class
