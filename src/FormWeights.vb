' Edits sixteen weights through the spinners updnWeight1 to updnWeight16 and keeps the shared
' MMComm weights in step with them. Each spinner's ValueChanged handler copies its own value to
' the matching MMComm weight, and CopyWeightsToMMComm copies all sixteen at once. Saving writes
' the MMComm weights as one comma-separated line to a .cfg file. Loading reads such lines back
' into the spinners, whose handlers then update MMComm. Both file handlers use On Error Resume
' Next, so a failing step is skipped and the steps after it still run.
Imports System.IO

Public Class FormWeights
    Public xyz As Integer = 99

    Public Sub Form_Weights_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub btnWeightsCancel_Click(sender As Object, e As EventArgs) Handles btnWeightsCancel.Click
        ' Hiding rather than closing keeps this form instance and its spinner values for the next
        ' time it is shown.
        Me.Hide()

    End Sub

    Private Sub btnWeightsSave_Click(sender As Object, e As EventArgs) Handles btnWeightsSave.Click
        ' The copy runs before the dialog, so MMComm takes the spinner values even when the user
        ' cancels the save.
        CopyWeightsToMMComm()

        ' From here on any error is skipped. If the writer cannot be created, outFile stays
        ' Nothing and each later Write and Close raises an error that is skipped too, so no file
        ' is written.
        On Error Resume Next
        sFile.Title = "Save as..."
        sFile.Filter = "(*cfg) | *.cfg"
        ' CreatePrompt asks before creating a file that does not exist, and OverwritePrompt asks
        ' before replacing one that does.
        sFile.CreatePrompt = True
        sFile.OverwritePrompt = True
        If sFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim outFile As New System.IO.StreamWriter(sFile.FileName)

            ' The sixteen weights go out in order as one line, for example 100,250,...,15 followed
            ' by CRLF. The load handler splits that line on commas and reads field 0 into weight 1
            ' through field 15 into weight 16.
            outFile.Write(MMComm.Weight1 & ",")
            outFile.Write(MMComm.Weight2 & ",")
            outFile.Write(MMComm.Weight3 & ",")
            outFile.Write(MMComm.Weight4 & ",")
            outFile.Write(MMComm.Weight5 & ",")
            outFile.Write(MMComm.Weight6 & ",")
            outFile.Write(MMComm.Weight7 & ",")
            outFile.Write(MMComm.Weight8 & ",")
            outFile.Write(MMComm.Weight9 & ",")
            outFile.Write(MMComm.Weight10 & ",")
            outFile.Write(MMComm.Weight11 & ",")
            outFile.Write(MMComm.Weight12 & ",")
            outFile.Write(MMComm.Weight13 & ",")
            outFile.Write(MMComm.Weight14 & ",")
            outFile.Write(MMComm.Weight15 & ",")
            outFile.Write(MMComm.Weight16 & vbCrLf)
            outFile.Close()
        End If

        ' This runs whether the file was saved, the dialog was cancelled, or writing failed.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Sets each MMComm weight to what its spinner holds.
    ''' </summary>
    Private Sub CopyWeightsToMMComm()
        ' Both the save handler and the load handler call this, so at those points MMComm matches
        ' the spinners whatever changed MMComm before.
        MMComm.Weight1 = updnWeight1.Value
        MMComm.Weight2 = updnWeight2.Value
        MMComm.Weight3 = updnWeight3.Value
        MMComm.Weight4 = updnWeight4.Value
        MMComm.Weight5 = updnWeight5.Value
        MMComm.Weight6 = updnWeight6.Value
        MMComm.Weight7 = updnWeight7.Value
        MMComm.Weight8 = updnWeight8.Value
        MMComm.Weight9 = updnWeight9.Value
        MMComm.Weight10 = updnWeight10.Value
        MMComm.Weight11 = updnWeight11.Value
        MMComm.Weight12 = updnWeight12.Value
        MMComm.Weight13 = updnWeight13.Value
        MMComm.Weight14 = updnWeight14.Value
        MMComm.Weight15 = updnWeight15.Value
        MMComm.Weight16 = updnWeight16.Value
    End Sub

    Private Sub btnWeightsLoad_Click(sender As Object, e As EventArgs) Handles btnWeightsLoad.Click
        ' Errors are skipped here too. A line with fewer than sixteen fields leaves each weight
        ' with a missing field at its previous value. A value outside 15 to 3000 leaves that
        ' spinner and its weight unchanged.
        On Error Resume Next
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Config Files (*.cfg)|*.cfg"
        ofd.Title = "Load Config File"

        If (ofd.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
            Dim inFile As New System.IO.StreamReader(ofd.FileName, True)
            ' A file that cannot be opened is skipped.
            If inFile Is Nothing Then Exit Sub

            ' Every line sets all sixteen spinners, so with several lines the last one decides the
            ' values, and an empty file changes nothing.
            Do While inFile.Peek <> -1
                Dim line As String = inFile.ReadLine()
                Dim pieces() As String = line.Split(",")

                ' MMComm keeps what the spinners hold, so a value that a spinner refuses changes no
                ' weight.
                CopyWeightsToMMComm()

                ' Val reads only the leading number, so "250g" gives 250 and text with no leading
                ' number gives 0, which the spinner refuses. Setting Value raises ValueChanged only
                ' when the value differs, and that handler writes the new weight to MMComm.
                updnWeight1.Value = Val(pieces(0))
                ' Each assignment stands on its own under Resume Next, so one bad field does not
                ' stop the fields after it from being read.
                updnWeight2.Value = Val(pieces(1))
                updnWeight3.Value = Val(pieces(2))
                updnWeight4.Value = Val(pieces(3))
                updnWeight5.Value = Val(pieces(4))
                updnWeight6.Value = Val(pieces(5))
                updnWeight7.Value = Val(pieces(6))
                updnWeight8.Value = Val(pieces(7))
                updnWeight9.Value = Val(pieces(8))
                updnWeight10.Value = Val(pieces(9))
                updnWeight11.Value = Val(pieces(10))
                updnWeight12.Value = Val(pieces(11))
                updnWeight13.Value = Val(pieces(12))
                updnWeight14.Value = Val(pieces(13))
                updnWeight15.Value = Val(pieces(14))
                updnWeight16.Value = Val(pieces(15))

            Loop

            ' This is reached only when a file was chosen and a reader exists, because the Exit
            ' Sub above leaves before it otherwise.
            inFile.Close()
        End If


    End Sub

    ''' <summary>
    ''' This fires for user edits and for the assignments in the load handler, keeping
    ''' MMComm.Weight1 equal to the spinner. The fifteen handlers below do the same for their own
    ''' weights.
    ''' </summary>
    Private Sub updnWeight1_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight1.ValueChanged
        MMComm.Weight1 = updnWeight1.Value
    End Sub

    Private Sub updnWeight2_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight2.ValueChanged
        MMComm.Weight2 = updnWeight2.Value
    End Sub

    Private Sub updnWeight3_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight3.ValueChanged
        MMComm.Weight3 = updnWeight3.Value
    End Sub

    Private Sub updnWeight4_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight4.ValueChanged
        MMComm.Weight4 = updnWeight4.Value
    End Sub

    Private Sub updnWeight5_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight5.ValueChanged
        MMComm.Weight5 = updnWeight5.Value
    End Sub

    Private Sub updnWeight6_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight6.ValueChanged
        MMComm.Weight6 = updnWeight6.Value
    End Sub

    Private Sub updnWeight7_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight7.ValueChanged
        MMComm.Weight7 = updnWeight7.Value
    End Sub

    Private Sub updnWeight8_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight8.ValueChanged
        MMComm.Weight8 = updnWeight8.Value
    End Sub

    Private Sub updnWeight9_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight9.ValueChanged
        MMComm.Weight9 = updnWeight9.Value
    End Sub

    Private Sub updnWeight10_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight10.ValueChanged
        MMComm.Weight10 = updnWeight10.Value
    End Sub

    Private Sub updnWeight11_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight11.ValueChanged
        MMComm.Weight11 = updnWeight11.Value
    End Sub

    Private Sub updnWeight12_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight12.ValueChanged
        MMComm.Weight12 = updnWeight12.Value
    End Sub

    Private Sub updnWeight13_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight13.ValueChanged
        MMComm.Weight13 = updnWeight13.Value
    End Sub

    Private Sub updnWeight14_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight14.ValueChanged
        MMComm.Weight14 = updnWeight14.Value
    End Sub

    Private Sub updnWeight15_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight15.ValueChanged
        MMComm.Weight15 = updnWeight15.Value
    End Sub

    ''' <summary>
    ''' Weight 16 is also the last field of a saved line and is followed by CRLF instead of a comma.
    ''' </summary>
    Private Sub updnWeight16_ValueChanged(sender As Object, e As EventArgs) Handles updnWeight16.ValueChanged
        MMComm.Weight16 = updnWeight16.Value
    End Sub
End Class
