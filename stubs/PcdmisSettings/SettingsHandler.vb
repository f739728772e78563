' Stand-in for PC-DMIS's settings reader: the entries are those of the PC-DMIS stand-in's
' settings file (stubs/PCDLRN/StandIn.vb), whatever the category.
Public Class SettingsHandler
    Public Sub New(pcdmisVersion As String)
    End Sub

    Public Function GetValue(category As Integer, section As String, entry As String, ByRef value As String) As Boolean
        Dim stored = PCDLRN.StandIn.GetSetting(section, entry)
        If stored Is Nothing Then Return False
        value = stored
        Return True
    End Function

    Public Sub SetValue(category As Integer, section As String, entry As String, value As String)
        PCDLRN.StandIn.SetSetting(section, entry, value)
    End Sub
End Class
