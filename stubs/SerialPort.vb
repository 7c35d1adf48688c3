' Stand-in for System.IO.Ports.SerialPort, compiled in only where the build is not on Windows.
' Mono's SerialPort never raises DataReceived and cannot open a pseudo-terminal, so this one
' reads the file that PortName names (a FIFO that stubs/analyser writes) and raises
' DataReceived on its reading thread, as the port raises it on a thread of its own.
Imports System.ComponentModel
Imports System.Threading

Namespace Global.System.IO.Ports
    Public Class SerialPort
        Inherits Component

        Public Event DataReceived(sender As Object, e As SerialDataReceivedEventArgs)

        Public Property PortName As String
        Private Stream As FileStream
        Private Kept As String = ""

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Stream IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If Not File.Exists(PortName) Then
                Throw New IOException("The port '" & PortName & "' does not exist.")
            End If
            ' Read and write, so that opening a FIFO does not wait for the analyser.
            Stream = New FileStream(PortName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
            Dim reader As New Thread(AddressOf Read)
            reader.IsBackground = True
            reader.Start(Stream)
        End Sub

        Private Sub Read(opened As Object)
            Dim input As FileStream = opened
            Dim buffer(4095) As Byte
            Try
                While Stream Is input
                    Dim count As Integer = input.Read(buffer, 0, buffer.Length)
                    If count = 0 Then
                        Thread.Sleep(100)
                    ElseIf Stream Is input Then
                        SyncLock Me
                            Kept &= Text.Encoding.ASCII.GetString(buffer, 0, count)
                        End SyncLock
                        RaiseEvent DataReceived(Me, Nothing)
                    End If
                End While
            Catch ex As Exception When Stream IsNot input
                ' Close closed the file while it was being read.
            End Try
        End Sub

        Public Function ReadExisting() As String
            SyncLock Me
                ReadExisting = Kept
                Kept = ""
            End SyncLock
        End Function

        Public Sub Close()
            Dim input As FileStream = Stream
            Stream = Nothing
            If input IsNot Nothing Then input.Dispose()
        End Sub
    End Class
End Namespace
