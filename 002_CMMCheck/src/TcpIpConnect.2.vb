' Performs one question-and-answer exchange with a TCP server entirely inside the constructor. It
' connects, sends the upper-cased question as one line, waits briefly, reads one line back into
' Answer, and closes. The helpers share the client, stream, reader and writer fields, so they run
' in connect, send, receive, disconnect order. Failures inside the helpers are caught, added to
' Error with the method name, and passed to WriteErrorMessage (and WriteLogFile under DebugMode),
' leaving Answer as Nothing instead of throwing.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Public Class TcpIpConnect
    Private sw As StreamWriter
    Private sr As StreamReader
    Private Client As TcpClient
    Private netStream As NetworkStream

    Private ReadOnly ip As String
    Private ReadOnly port As Integer
    Private ReadOnly question As String

    Public Property Answer As String
    Public Property [Error] As List(Of String)

    Sub New(ByVal ip As String, ByVal port As Integer, ByVal question As String)
        Me.ip = ip
        Me.port = port
        Me.question = question

        ' Must exist before GetAnswer runs, because each catch block adds to it.
        [Error] = New List(Of String)
        Answer = GetAnswer()
    End Sub

    Private Function GetAnswer() As String
        ' Frame 0 of a new stack trace is the running method, whose name prefixes any error entry.
        Dim strItemName As String = New StackTrace().GetFrame(0).GetMethod().Name
        Try
            If TcpConnect(ip, port) Then
                ' With a Nothing or empty question nothing is sent and the method returns Nothing.
                If Not String.IsNullOrEmpty(question) Then
                    ' The returned task is not awaited; the 50 ms sleep gives the write and flush
                    ' time before reading starts.
                    SendToClientAsync(question.ToUpper())
                    Thread.Sleep(50)
                    ' ReadLine blocks until a line ending arrives and returns Nothing if the
                    ' stream ends first.
                    Dim msg As String = RecieveFromClient()
                    DisconnectTcp()
                    Return msg
                End If
            End If
        Catch ex As Exception
            [Error].Add($"PRC: {strItemName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "GetAnswer")
        End Try
        Return Nothing
    End Function

    Private Function TcpConnect(ByVal tcpIP As String, ByVal tcpPort As Integer) As Boolean
        Dim strItemName As String = New StackTrace().GetFrame(0).GetMethod().Name
        Try
            Client = New TcpClient()
            ' Connect blocks; a refused or unreachable host throws, which is caught and yields
            ' False.
            Client.Connect(tcpIP, tcpPort)
            If Client.Connected Then
                netStream = Client.GetStream()
                sw = New StreamWriter(netStream)
                sr = New StreamReader(netStream)
                Return True
            End If
        Catch ex As Exception
            [Error].Add($"PRC: {strItemName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "TcpConnect")
        End Try
        Return False
    End Function

    Private Function RecieveFromClient() As String
        Dim strItemName As String = New StackTrace().GetFrame(0).GetMethod().Name
        Try
            ' If Client is Nothing the condition is Nothing, which If treats as False.
            If Client?.Connected Then
                Return sr.ReadLine()
            End If
        Catch ex As Exception
            [Error].Add($"PRC: {strItemName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "RecieveFromClient")
        End Try
        Return Nothing
    End Function


    Private Sub DisconnectTcp()
        Dim strItemName As String = New StackTrace().GetFrame(0).GetMethod().Name
        Try
            If Client?.Connected Then
                Client?.Close()
                netStream?.Close()
                sr?.Close()
                sw?.Close()
            End If
        Catch ex As Exception
            [Error].Add($"PRC: {strItemName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "DisconnectTcp")
        End Try
    End Sub

    Private Async Function SendToClientAsync(ByVal msg As String) As Task(Of Boolean)
        Dim strItemName As String = New StackTrace().GetFrame(0).GetMethod().Name
        Try
            If Client?.Connected Then
                If sw IsNot Nothing Then
                    ' WriteLineAsync appends the writer's line ending so the server can read a
                    ' whole line; FlushAsync pushes the buffered text onto the network.
                    Await sw.WriteLineAsync(msg)
                    Await sw.FlushAsync()
                    Return True
                End If
            End If
        Catch ex As Exception
            [Error].Add($"PRC: {strItemName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "SendToClientAsync")
        End Try
        Return False
    End Function
End Class
