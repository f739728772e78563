''' <summary>
''' Holds an offline flag, a probe list and a Measurement, each created per instance.
''' </summary>
Public Class ClsPCDMIS
    Public Property IsOffline As Boolean
    Public Property Probes As New List(Of ClsProbe)
    Public Property Measurement As New Measurement


End Class
