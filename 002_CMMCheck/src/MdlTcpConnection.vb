Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Client and streams live in shared module fields, so only one GetTcpAnswer call may run at a
''' time. A second call replaces them while the first is still using them.
''' </summary>
Module MdlTcpConnection
    Private sw As StreamWriter
    Private sr As StreamReader
    Private Client As TcpClient
    Private netStream As NetworkStream

    ''' <summary>
    ''' Returns the first reply line, or Nothing when the command is empty, the connection fails or
    ''' any step throws. Each call opens and closes its own connection, and the command is
    ''' uppercased before sending.
    ''' </summary>
    Public Function GetTcpAnswer(tcpIP As String, tcpPort As Integer, tcpCmd As String) As String
        Try
            If TcpConnect(tcpIP, tcpPort) AndAlso Not String.IsNullOrEmpty(tcpCmd) Then
                SendToClientAsync(tcpCmd.ToUpper)
                Threading.Thread.Sleep(50) ' small latency needed
                Dim answer As String = RecieveFromClient()
                DisconnectTcp()
                Return answer
            End If
        Catch ex As Exception
            If DebugMode Then
                WriteLogFile(New List(Of String) From {ex.Message}, NameOf(GetTcpAnswer))
            End If
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Establish a Tcp connection to CTS to receive data from PC-DMIS Api
    ''' </summary>
    ''' <param name="tcpIP">The IP of the target listener</param>
    ''' <param name="tcpPort">The Port of the IP address to connect</param>
    ''' <returns>True, if connection to target had being build, otherwise False</returns>
    Private Function TcpConnect(tcpIP As String, tcpPort As Integer) As Boolean
        Try
            Client = New TcpClient
            Client.Connect(tcpIP, tcpPort)
            If Client.Connected Then
                netStream = Client.GetStream
                sw = New StreamWriter(netStream)
                sr = New StreamReader(netStream)
                Return True
            End If
        Catch ex As Exception
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, NameOf(TcpConnect))
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Function for receiving Values
    ''' </summary>
    Private Function RecieveFromClient() As String
        Try
            If Client?.Connected Then
                ' ReadLine blocks until a newline arrives and returns Nothing if the server closes
                ' the connection first.
                Return sr.ReadLine()
            End If
        Catch ex As Exception
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, NameOf(RecieveFromClient))
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Close connection to the server after data retrieval
    ''' </summary>
    Private Sub DisconnectTcp()
        Try
            If Client?.Connected Then
                Client?.Close()
                netStream?.Close()
                sr?.Close()
                sw?.Close()
            End If
        Catch ex As Exception
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, NameOf(DisconnectTcp))
        End Try
    End Sub

    ''' <summary>
    ''' Function for sending commands
    ''' </summary>
    ''' <param name="msg">The command which to send</param>
    ''' <returns>Return True, if command could be send, otherwise False.</returns>
    Private Async Function SendToClientAsync(msg As String) As Task(Of Boolean)
        Try
            If Client?.Connected = True AndAlso sw IsNot Nothing Then
                ' WriteLineAsync ends the command with a newline. Without the flush the text stays
                ' in the writer's buffer and never reaches the server.
                Await sw.WriteLineAsync(msg)
                Await sw.FlushAsync
                Return True
            End If
        Catch ex As Exception
            If DebugMode Then WriteLogFile(New List(Of String) From {ex.Message}, NameOf(SendToClientAsync))
        End Try

        Return False
    End Function

End Module
