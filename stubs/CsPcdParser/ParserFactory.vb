' Stand-in for the PC-DMIS probe-file parser: reads the PC-DMIS stand-in's probe files
' (stubs/PCDLRN/StandIn.vb), first those beside the routines, then those of the probe folder.
Public Class ParserFactory
    Public Shared Function GetVisibleProbes(routineFolder As String, probeFolder As String, searchOrder As Integer, firstIndex As Integer, lastIndex As Integer) As List(Of ProbeInfo)
        Dim probes As New List(Of ProbeInfo)
        Dim folders As New List(Of String)
        If Not String.IsNullOrEmpty(routineFolder) Then folders.Add(routineFolder)
        folders.Add(probeFolder)
        For Each folder In folders
            For Each probe In PCDLRN.StandIn.ReadProbes(folder)
                If probes.Any(Function(p) p.ProbeName.Equals(probe.Key, StringComparison.OrdinalIgnoreCase)) Then Continue For
                probes.Add(New ProbeInfo With {
                    .ProbeName = probe.Key,
                    .TipPositions = probe.Value.Select(Function(t) New TipPosition With {.Name = t(0), .Nickname = t(2)}).ToList()})
            Next
        Next
        Return probes
    End Function
End Class

Public Class ProbeInfo
    Public Property ProbeName As String
    Public Property TipPositions As New List(Of TipPosition)
    Public ReadOnly Property IsValid As Boolean
        Get
            Return TipPositions.Count > 0
        End Get
    End Property
End Class

Public Class TipPosition
    Public Property Name As String
    Public Property Nickname As String
End Class
