' Stand-in for the TCP interface of a CMM controller, on 127.0.0.1: each connection may ask one
' question a line; CMMTYP is answered with the values the stand-in is given, in the fields that
' CurrentCmm reads (serial number third, firmware fifth after a V, the size sixth to eighth).
' Usage: CmmController <port> <type> <serial number> <firmware> <x> <y> <z>
Imports System.Net
Imports System.Net.Sockets

Public Class Controller
    Implements IDisposable

    Private ReadOnly listener As TcpListener
    Private ReadOnly answer As String

    Public Sub New(port As Integer, type As String, serialNumber As String, firmware As String, x As String, y As String, z As String)
        answer = $"CMMTYP,{type},{serialNumber},STANDIN,V{firmware},{x},{y},{z},OK"
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Threading.Tasks.Task.Run(AddressOf Serve)
    End Sub

    Private Sub Serve()
        Do
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is InvalidOperationException
                Return ' The listener was stopped.
            End Try
            Try
                Using connection As TcpClient = client, reader As New StreamReader(connection.GetStream()), writer As New StreamWriter(connection.GetStream())
                    Dim question = reader.ReadLine()
                    writer.Write(If(question = "CMMTYP", answer, "ERROR unknown question") & vbCrLf)
                    writer.Flush()
                End Using
            Catch ex As IOException
                ' The client went away before its answer.
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub

    Public Shared Sub Main(args As String())
        Using New Controller(CInt(args(0)), args(1), args(2), args(3), args(4), args(5), args(6))
            Console.WriteLine($"Controller stand-in on 127.0.0.1:{args(0)} until ended")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Class
