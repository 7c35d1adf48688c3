''' <summary>
''' Closes the default MMComm if shown so Main opens it afresh. It then checks that Load wrote only
''' the header to the new log file and named that file in the status strip. It also checks that it
''' drew a white grid bitmap the size of Picture1 and gave PictureBox1 an image.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheMainWindowWithLogAndGrid()
        OnUi(Sub()
                 If WindowsApp1.My.Forms.MMComm.Visible Then WindowsApp1.My.Forms.MMComm.Close()
                 Dim form As MMComm = Main()
                 Assert.Same(form, WindowsApp1.My.Forms.MMComm)
                 Assert.Equal("Time,Cage,Flow,O2,O2Ref,CO2,CO2Ref,Pressure,Temp,Avg VO2,Avg VCO2,RER,Heat" & vbCrLf, File.ReadAllText(LogFile))
                 Assert.EndsWith(Path.GetFileName(LogFile), form.lblLogFileStrip.Text)
                 Dim grid As Bitmap = form.Picture1.Image
                 Assert.Equal(form.Picture1.Size, grid.Size)
                 Assert.Equal(Color.White.ToArgb(), grid.GetPixel(CInt(grid.Width / 20), grid.Height \ 2).ToArgb())
                 Assert.NotNull(form.PictureBox1.Image)
             End Sub)
    End Sub
End Class
