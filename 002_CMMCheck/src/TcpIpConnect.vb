' Performs one request/response exchange with a TCP server, entirely inside the constructor. It
' connects with a 5000 ms limit, sends the question uppercased and CRLF-terminated through a
' PipeWriter, and reads up to the first LF-terminated line through a PipeReader within 2000 ms.
' That line is stored in Answer, and the connection is torn down whatever happens. Failures are
' not thrown to the caller: they add "PRC: method; message" entries to Error and leave Answer as
' Nothing. The async send and receive are blocked on synchronously with GetAwaiter().GetResult().
Imports System.Buffers
Imports System.Diagnostics
Imports System.IO.Pipelines
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' TcpIp Verbindung und Lesen über Pipeline
''' </summary>
Public Class TcpIpConnect
    Implements IDisposable

    ''' <summary>
    ''' Created by TcpConnect and reset to Nothing by DisconnectTcp; both pipes wrap the same
    ''' NetworkStream of this client.
    ''' </summary>
    Private Client As TcpClient
    Private pipeReader As PipeReader
    Private pipeWriter As PipeWriter

    Private ReadOnly ip As String
    Private ReadOnly port As Integer
    Private ReadOnly question As String
    Private disposedValue As Boolean = False

    Private Const ConnectionTimeoutMs As Integer = 5000
    Private Const ReadTimeoutMs As Integer = 2000
    Private Const MaxBufferSize As Integer = 4096

    ''' <summary>
    ''' Nothing whenever connecting, sending or reading fails, the question is empty, or no complete
    ''' line arrives.
    ''' </summary>
    Public Property Answer As String
    Public Property [Error] As List(Of String)

    ''' <summary>
    ''' Führt eine TCP/IP-Anfrage an einen Server in einem anderen Programm aus
    ''' </summary>
    ''' <param name="ip">IP-Adresse des Servers</param>
    ''' <param name="port">Zielport</param>
    ''' <param name="question">Abzufragender Wert</param>
    Public Sub New(ip As String, port As Integer, question As String)
        Me.ip = ip
        Me.port = port
        Me.question = question
        ' Must be created before GetAnswer runs, because every catch block in the class adds to
        ' it.
        [Error] = New List(Of String)
        Answer = GetAnswer()
    End Sub

    Private Function GetAnswer() As String
        ' Reads the current method's name from stack frame 0 to prefix error entries.
        Dim ProcedureName As String = New StackTrace().GetFrame(0).GetMethod().Name

        Try
            If Me.TcpConnect(ip, port) Then
                ' With a null or empty question the method connects, sends nothing and returns
                ' Nothing after disconnecting.
                If Not String.IsNullOrEmpty(question) Then
                    If SendToClientAsync(question.ToUpper()).GetAwaiter().GetResult() Then
                        Return ReceiveFromClientAsync().GetAwaiter().GetResult()
                    End If
                End If
            End If
        Catch ex As Exception
            [Error].Add($"PRC: {ProcedureName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "GetAnswer")
        Finally
            ' Finally also runs after the Return above, so the connection is closed before the
            ' constructor assigns Answer.
            DisconnectTcp()
        End Try

        Return Nothing
    End Function

    Private Function TcpConnect(ByVal tcpIP As String, ByVal tcpPort As Integer) As Boolean
        Dim ProcedureName As String = New StackTrace().GetFrame(0).GetMethod().Name

        Try
            Client = New TcpClient()
            ' These timeouts govern synchronous socket calls; the async read below is bounded by
            ' its own cancellation token.
            Client.ReceiveTimeout = ReadTimeoutMs
            Client.SendTimeout = ReadTimeoutMs

            ' Nutze Task mit Timeout statt aktuell [Async]Connect
            If Not Client.ConnectAsync(tcpIP, tcpPort).Wait(ConnectionTimeoutMs) Then
                ' Reached when the connect task is still running after ConnectionTimeoutMs; the
                ' client is cleaned up by DisconnectTcp in GetAnswer's Finally.
                [Error].Add($"PRC: {ProcedureName}; Verbindungstimeout nach {ConnectionTimeoutMs}ms")
                Return False
            End If

            ' If the connect finished but the socket is not connected, the method returns False
            ' without adding an error entry.
            If Client.Connected Then
                ' Reader and writer share this one stream; the reader requests buffers of
                ' MaxBufferSize (4096) bytes.
                Dim stream = Client.GetStream()

                ' PipeDirection wird durch konstruktor festgelegt
                pipeReader = PipeReader.Create(stream, New StreamPipeReaderOptions(bufferSize:=MaxBufferSize))
                pipeWriter = PipeWriter.Create(stream, New StreamPipeWriterOptions())
                Return True
            End If

        Catch ex As SocketException
            ' Two socket error codes are mapped to specific German messages; every other code gets
            ' a generic message containing the exception text.
            If ex.SocketErrorCode = SocketError.AddressAlreadyInUse Then
                [Error].Add($"PRC: {ProcedureName}; Port {tcpPort} wird bereits verwendet. Bitte später erneut versuchen.")
            ElseIf ex.SocketErrorCode = SocketError.ConnectionRefused Then
                [Error].Add($"PRC: {ProcedureName}; Verbindung verweigert. Server läuft nicht oder Port ist falsch.")
            Else
                [Error].Add($"PRC: {ProcedureName}; SocketFehler: {ex.Message}")
            End If

            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "TcpConnect")
        Catch ex As Exception
            [Error].Add($"PRC: {ProcedureName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "TcpConnect")
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Extracts the first line ending in LF (byte 10) and decodes it as UTF-8 without the LF and
    ''' any trailing CR. For example, the bytes O K CR LF give "OK", and the pipe is advanced past
    ''' the LF. If no LF is present, AdvanceTo(Start, End) consumes nothing but marks everything as
    ''' examined, so the next ReadAsync waits for more data rather than returning the same bytes.
    ''' </summary>
    Private Function TryReadLine(buffer As ReadOnlySequence(Of Byte), ByRef line As String, reader As PipeReader) As Boolean
        ' LF-Position im Puffer finden
        Dim pos = buffer.PositionOf(CByte(10))

        If pos IsNot Nothing Then
            Dim slice = buffer.Slice(buffer.Start, pos.Value)

            ' Konvertieren in String
            If slice.IsSingleSegment Then
                ' A single-segment slice is copied from its one memory block; a multi-segment
                ' slice is flattened into one array first.
                line = System.Text.Encoding.UTF8.GetString(slice.First.ToArray())
            Else
                line = System.Text.Encoding.UTF8.GetString(slice.ToArray())
            End If

            ' Trimmt Zeilenumbruch
            line = line.TrimEnd(ControlChars.Cr)

            ' Pipeline zur nächsten Zeile vorwärts bewegen
            Dim nextPosition = buffer.GetPosition(1, pos.Value)
            ' The position one byte after the LF marks the line and its terminator as consumed.
            reader.AdvanceTo(nextPosition)
            Return True
        End If

        ' Nicht genug Daten für eine vollständige Zeile
        reader.AdvanceTo(buffer.Start, buffer.End)
        Return False
    End Function

    ''' <summary>
    ''' Completes the writer, then the reader, each in its own swallowing Try so one failure does
    ''' not skip the rest. It then closes and disposes the client. Every field is set to Nothing, so
    ''' a second call does nothing.
    ''' </summary>
    Private Sub DisconnectTcp()
        Try
            If pipeWriter IsNot Nothing Then
                Try
                    pipeWriter.Complete()
                Catch
                End Try
                pipeWriter = Nothing
            End If
            If pipeReader IsNot Nothing Then
                Try
                    pipeReader.Complete()
                Catch
                End Try
                pipeReader = Nothing
            End If

            If Client IsNot Nothing Then
                If Client.Connected Then Client.Close()
                Client?.Dispose()
                Client = Nothing
            End If
        Catch ex As Exception
            If DebugMode Then WriteLogFile(New List(Of String) From {$"Fehler bei DisconnectTcp: {ex.Message}"}, "DisconnectTcp")
        End Try
    End Sub

    ''' <summary>
    ''' Standard dispose pattern; disposedValue makes the teardown run at most once.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                DisconnectTcp()
            End If
            disposedValue = True
        End If
    End Sub

    ''' <summary>
    ''' Sendet eine Anfrage (String) über die TCP/Ip Verbindung
    ''' </summary>
    ''' <param name="msg">zu sendender Wert: Anfrage der Anwendung an den Server</param>
    ''' <returns></returns>
    Private Async Function SendToClientAsync(msg As String) As Task(Of Boolean)
        Dim ProcedureName As String = New StackTrace().GetFrame(0).GetMethod().Name

        Try
            ' When there is no connection or no writer, the method returns False without adding an
            ' error entry.
            If Client?.Connected AndAlso pipeWriter IsNot Nothing Then
                ' The request is terminated with CRLF, the same line framing that TryReadLine
                ' expects for the reply.
                Dim payload = System.Text.Encoding.UTF8.GetBytes(msg & vbCrLf)
                Await pipeWriter.WriteAsync(payload)
                Await pipeWriter.FlushAsync()
                Return True
            End If
        Catch ex As Exception
            [Error].Add($"PRC: {ProcedureName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "SendToClientAsync")
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Liest Antwort (String) über die TCP/IP Pipeline
    ''' </summary>
    ''' <returns>Antwort des Servers</returns>
    Private Async Function ReceiveFromClientAsync() As Task(Of String)
        Dim ProcedureName As String = New StackTrace().GetFrame(0).GetMethod().Name

        Try
            If Client?.Connected AndAlso pipeReader IsNot Nothing Then
                ' bei Lesevorgang Timeout berücksichtigen
                Using cts As New CancellationTokenSource(ReadTimeoutMs)
                    While True
                        ' Lesen von Daten
                        Dim result = Await pipeReader.ReadAsync(cts.Token)
                        Dim buffer = result.Buffer
                        Dim line As String = Nothing

                        ' Returns at the first complete line; any bytes after its LF are dropped
                        ' when the connection is closed.
                        If TryReadLine(buffer, line, pipeReader) Then
                            Return line
                        End If

                        ' IsCompleted means the server ended the stream; a partial line without LF
                        ' is discarded and the method returns Nothing.
                        If result.IsCompleted Then
                            ' Keine weiteren Daten mehr verfügbar
                            pipeReader.AdvanceTo(buffer.Start, buffer.End)
                            Exit While
                        End If
                    End While
                End Using
            End If
        Catch ex As OperationCanceledException
            ' A timeout only adds to Error and the debug log; WriteErrorMessage is not called for
            ' it.
            [Error].Add($"PRC: {ProcedureName}; Timeout beim Empfangen nach {ReadTimeoutMs}ms")
            If DebugMode Then WriteLogFile(New List(Of String) From {$"Timeout: {ex.Message}"}, "ReceiveFromClientAsync")
        Catch ex As Exception
            [Error].Add($"PRC: {ProcedureName}; {ex.Message}")
            WriteErrorMessage(ex, False)
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, "ReceiveFromClientAsync")
        End Try

        Return Nothing
    End Function
End Class
