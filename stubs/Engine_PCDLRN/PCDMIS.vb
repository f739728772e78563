' Stand-in for the maker's PC-DMIS process helper (Engine_PCDLRN.PCDMIS): it starts, reports and
' ends the PC-DMIS stand-in of stubs/PCDLRN.
Public Class PCDMIS

    Public Function GetLastUsedPCDMISVersion(versionFilter As String, onlyInstalled As Boolean) As String
        Return PCDLRN.StandIn.GetSetting("StandIn", "VersionString")
    End Function

    Public Function StartPCDMISProces(workingPath As String, visible As Boolean, arguments As Object, waitForExit As Boolean) As PCDLRN.Application
        Return PCDLRN.StandIn.Start(visible)
    End Function

    Public Function ClosePCDMISProces(workingPath As String, app As PCDLRN.Application) As Boolean
        PCDLRN.StandIn.Stop()
        Return True
    End Function

End Class
