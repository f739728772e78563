' Reads a probe definition text file with one probe per line in the form "ID: tip, tip, ..." and
' turns it into ClsProbe objects with their tips. GetPcdProbesFromFile uses a fixed default path
' when no file is given. It skips blank lines and lines starting with "//", and passes each
' remaining line to ParseProbeLine, dropping lines that return Nothing. A missing file or a read
' error gives an empty list. GetProbeNames and GetTipNames re-read the file on every call.
Imports System.IO

Module MdlProbesFromFile
    Private ReadOnly probesFilePath As String = "C:\Users\Public\Documents\Hexagon\PC-DMIS CMM Check\Probes.txt"

    Public Function GetPcdProbesFromFile(Optional probesFile As String = Nothing) As List(Of ClsProbe)
        Dim lstProbes As List(Of ClsProbe) = New List(Of ClsProbe)
        Dim filePath As String = If(String.IsNullOrEmpty(probesFile), probesFilePath, probesFile)
        Try
            If Not File.Exists(filePath) Then Return lstProbes

            ' Read all lines and filter out empty lines and comments
            Dim lines() As String = File.ReadAllLines(filePath)
            ' Trimming before the "//" test means indented comment lines are skipped too.
            Dim validLines As List(Of String) = lines.Where(Function(x) Not String.IsNullOrWhiteSpace(x) AndAlso Not x.Trim().StartsWith("//")).ToList()

            ' Verify that valid lines are available
            If validLines.Count = 0 Then Return lstProbes

            ' Parse each valid line into a ClsProbe object
            For Each line In validLines
                Dim probe As ClsProbe = ParseProbeLine(line)
                If probe IsNot Nothing Then
                    lstProbes.Add(probe)
                End If
            Next
        Catch ex As IOException
            WriteErrorMessage(ex, True)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return lstProbes
    End Function

    Private Function ParseProbeLine(line As String) As ClsProbe
        Try
            ' Check if line contains a colon
            If Not line.Contains(":") Then Return Nothing

            ' Split the line by colon
            Dim parts() As String = line.Split(":"c)
            ' Remove empty entries and trim whitespace
            Dim cleanParts() As String = parts.Where(Function(p) Not String.IsNullOrWhiteSpace(p)).Select(Function(p) p.Trim()).ToArray()
            ' Blank pieces are removed before counting, so "P1:" leaves one piece and is rejected,
            ' while "P1: T1, T2" gives ["P1", "T1, T2"]; any text after a second colon is ignored.
            If cleanParts.Length < 2 Then Return Nothing ' At least the ID must be there

            ' Create a new ClsProbe object
            Dim probe As New ClsProbe With {
                .ID = cleanParts(0),
                .Tips = New List(Of Tip)
            }

            ' Parse the tips
            Dim tipParts() As String = cleanParts(1).Split(","c)
            Dim tips() As String = tipParts.Where(Function(t) Not String.IsNullOrWhiteSpace(t)).Select(Function(t) t.Trim()).ToArray()

            For i = 0 To tips.Length - 1
                ' ID and Nick get the same text, so GetTipNames returns the names exactly as
                ' written in the file.
                probe.Tips.Add(New Tip With {
                    .ID = tips(i),
                    .Nick = tips(i)
                })
            Next
            Return probe
        Catch ex As Exception
            ' A failing line is reported and returns Nothing, so the caller skips it and keeps
            ' reading the rest.
            WriteErrorMessage(ex, True)
            Return Nothing
        End Try
    End Function

    Public Function GetProbeNames() As List(Of String)
        Return GetPcdProbesFromFile().Select(Function(p) p.ID).ToList()
    End Function

    Public Function GetTipNames(probeID As String) As List(Of String)
        ' Matching is case-insensitive and the first probe with that ID wins; an unknown ID yields
        ' Nothing, which becomes an empty list below.
        Dim tips As List(Of String) = GetPcdProbesFromFile().FirstOrDefault(Function(p) p.ID.Equals(probeID, StringComparison.OrdinalIgnoreCase))?.Tips?.Select(Function(t) t.Nick).ToList()

        If tips Is Nothing Then Return New List(Of String)
        Return tips
    End Function

End Module
