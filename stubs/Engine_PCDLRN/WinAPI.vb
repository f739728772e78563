' Stand-in for the maker's Windows API helper (Engine_PCDLRN.LORROTIX.WinAPI): the PC-DMIS window
' exists while the PC-DMIS stand-in runs; other processes are found and ended by name.
Namespace LORROTIX
    Public Class WinAPI
        Private Const PcdmisWindowClass As String = "WilcoxAssociatesIncPC-DMISWndClass"

        Public Sub New(Optional processName As String = Nothing)
        End Sub

        ''' <summary>A handle above zero when the window exists, else 0.</summary>
        Public Function FindApplicationWindow(windowClass As String, windowTitle As String) As Integer
            Return If(windowClass = PcdmisWindowClass AndAlso PCDLRN.StandIn.Running, 1, 0)
        End Function

        ''' <summary>The stand-in runs in this process, so under the same user.</summary>
        Public Function EqualUserPrivileg() As Boolean
            Return True
        End Function

        Public Sub KillProcess(processName As String)
            If processName = "PCDLRN" Then PCDLRN.StandIn.Stop()
            For Each running In Process.GetProcessesByName(processName)
                running.Kill()
            Next
        End Sub

        ''' <summary>Asks the process to close; 1 when it still runs after a short wait, else 0.</summary>
        Public Function CloseProcessByPID(pid As Integer, waitSeconds As Integer) As Integer
            Try
                Dim running = Process.GetProcessById(pid)
                running.CloseMainWindow()
                Return If(running.WaitForExit(waitSeconds * 1000), 0, 1)
            Catch ex As ArgumentException
                Return 0
            End Try
        End Function
    End Class
End Namespace
