' Finds the specification-check application through its uninstall registry entry and turns that
' application's last-used machine file into a ClsAppSettings. SettingsFomSpecCheck gets the
' machine name from BaseSettingsData.json via LastUsedMachine and loads the matching XML under
' Storage\Machine. It then fills CmmAttributes and CmmSpecification through the shared XML
' helpers. A missing name or file, or any exception while reading, ends in Nothing rather than a
' partly filled object.
Imports Microsoft.Win32
Imports Newtonsoft.Json.Linq

Public Class ClsSpecificationCheck
    Public Property Vendor As String
    Public Property ExeName As String
    Public Property ExePath As String
    Public Property WorkingPath As String
    Public Property ArtefactPath As String
    Public Property SettingsFile As String
    Public Property Available As Boolean = False

    Private ReadOnly guid As String = "{D271A4ED-5112-40EB-8A15-AF7C3630D345}_is1"

    Public Sub New()
        Vendor = "AfM"
        ExeName = "SpecificationCheck"
        ' ExeName is set first because SpecificationCheckPath combines it into the executable
        ' name. A Nothing result compares equal to String.Empty in VB, so Available becomes False.
        ExePath = SpecificationCheckPath
        Available = ExePath <> String.Empty
        WorkingPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments).ToString, $"{Vendor}\{ExeName}")
        ArtefactPath = IO.Path.Combine(WorkingPath, "Storage\Artifact")
    End Sub

    Private Function SpecificationCheckPath() As String

        Try

            Dim registrypath As String = $"SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{guid}"

            ' Reads the 32-bit view of HKLM, so on 64-bit Windows the key resolves in the
            ' WOW6432Node branch. Unlike the monitoring lookup, there is no folder fallback.
            Using mySubKey As Microsoft.Win32.RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32).OpenSubKey(registrypath, False)

                If mySubKey IsNot Nothing Then

                    Dim val As Object = mySubKey.GetValue("InstallLocation")
                    If val IsNot Nothing Then
                        Dim exeFile As String = IO.Path.Combine(val.ToString, $"{ExeName}.exe")
                        If IO.File.Exists(exeFile) Then
                            Return exeFile
                        End If
                    End If
                End If
            End Using

        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try

        Return Nothing

    End Function

    Public Function SettingsFomSpecCheck() As ClsAppSettings
        Dim machine As String = LastUsedMachine()

        If machine Is Nothing Then Return Nothing

        ' The machine name is used as the file name as it stands, with no extension added.
        Dim machinePath As String = IO.Path.Combine(WorkingPath, $"Storage\Machine\{machine}")

        If Not IO.File.Exists(machinePath) Then Return Nothing

        Try

            Dim doc As XDocument = XDocument.Load(machinePath)

            ' CmmMeasParam is never replaced below, so it keeps its class defaults.
            Dim settings As New ClsAppSettings(New ClsAppGeneral, New ClsAppGlobal, New CMM(New CmmAttributes, New CmmMeasParam, New CmmSpecification))

            Dim type As String = doc.Root.Element("Type")?.Value
            Dim subType As String = GetAdditionalProperty(doc, "SubType")
            ' A SubType is appended with a hyphen, so Type "A" and SubType "B" give "A-B". Without
            ' a SubType the plain Type, possibly Nothing, is kept.
            type = If(Not String.IsNullOrEmpty(subType), $"{type}-{subType}", type)
            With settings.CMM
                Dim attributes As New CmmAttributes With {
                    .Type = type,
                    .SNo = doc.Root.Element("SerialNumber")?.Value,
                    .Size = GetCmmSize(doc),
                    .Sensor = GetAdditionalProperty(doc, "SensorHolder"),
                    .Firmware = GetAdditionalProperty(doc, "FirmwareVersion"),
                    .RotaryTable = GetAdditionalProperty(doc, "RotaryTableType"),
                    .RotaryTableSNo = GetAdditionalProperty(doc, "RotaryTableSerialNumber")
                }
                .CmmAttributes = attributes

                Dim e0Threshold As XElement = GetThreshold(doc, {"MPE(E0)"})
                Dim buildYear As String = GetAdditionalProperty(doc, "BuildYear")

                ' The month is always 1: a BuildYear of N gives "N-1", and a missing BuildYear
                ' uses the current year instead.
                buildYear = If(String.IsNullOrEmpty(buildYear), $"{DateTime.Today.Year}-1", $"{buildYear}-1")

                With settings.CMM
                    ' Tolerances go through GetThresholdValueUm, which passes 1 as the fallback
                    ' and then multiplies by 1000. The two integer fields pass 400 and 40 to
                    ' GetValue as fallbacks. Where two names are listed, a threshold under either
                    ' name is accepted.
                    Dim specification As New CmmSpecification With {
                        .SpecDate = buildYear,
                        .SpecR0 = GetThresholdValueUm(GetThreshold(doc, {"MPL(R0)"})),
                        .SpecE0_A = GetThresholdValueUm(e0Threshold),
                        .SpecE0_K = CInt(GetValue(e0Threshold?.Element("LengthDependentValue")?.Value, GetType(Integer), 400)),
                        .SpecPftu = GetThresholdValueUm(GetThreshold(doc, {"P_Form_SS"})),
                        .SpecRont = GetThresholdValueUm(GetThreshold(doc, {"RONt"})),
                        .SpecThp_F = GetThresholdValueUm(GetThreshold(doc, {"P_Form_PP"})),
                        .SpecThp_T = CInt(GetValue(GetThreshold(doc, {"T_Scan_PP"})?.Element("Value")?.Value, GetType(Integer), 40)),
                        .SpecPftm = GetThresholdValueUm(GetThreshold(doc, {"P_Form_EMP", "P_Form_MS"})),
                        .SpecPstm = GetThresholdValueUm(GetThreshold(doc, {"P_Size_EMP", "P_Size_MS"})),
                        .SpecPltm = GetThresholdValueUm(GetThreshold(doc, {"L_Dia_EMP", "L_Dia_MS"})),
                        .SpecFr = GetThresholdValueUm(GetThreshold(doc, {"MPE(FR)"})),
                        .SpecFt = GetThresholdValueUm(GetThreshold(doc, {"MPE(FT)"})),
                        .SpecFa = GetThresholdValueUm(GetThreshold(doc, {"MPE(FA)"}))
                    }
                    .CmmSpecification = specification
                End With

                Return settings

            End With

        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns the first Threshold in document order whose Name is any of the given names. With
    ''' {"P_Form_EMP", "P_Form_MS"}, whichever occurs first in the file wins, not the first array
    ''' entry. Thresholds without a Name never match.
    ''' </summary>
    Private Shared Function GetThreshold(doc As XDocument, thresholdName As String()) As XElement
        Return doc.Descendants("Threshold").FirstOrDefault(Function(t) thresholdName.Contains(t.Element("Name")?.Value))
    End Function

    Private Shared Function TrimCmmType(type As String) As String
        If type Is Nothing Then Return type

        Return type.Split(" "c)(0)

    End Function

    ''' <summary>
    ''' Multiplies the parsed value by 1000, so 0.0018 becomes 1.8. The fallback passed to GetValue
    ''' is applied before this scaling.
    ''' </summary>
    Private Shared Function GetThresholdValueUm(threshold As XElement, Optional elementName As String = "Value", Optional defaultValue As Double = 1) As Double
        Dim value As Double = CDbl(GetValue(threshold?.Element(elementName)?.Value, GetType(Double), defaultValue))
        Return value * 1000
    End Function

    ''' <summary>
    ''' Matches a MachinePropertyItem by its Property text and returns its Value text, or Nothing
    ''' when the item or its Value element is absent.
    ''' </summary>
    Private Shared Function GetAdditionalProperty(doc As XDocument, propertyName As String) As String
        Return doc.Descendants("MachinePropertyItem").FirstOrDefault(Function(p) p.Element("Property")?.Value = propertyName)?.Element("Value")?.Value
    End Function

    ''' <summary>
    ''' Builds "X-Y-Z" from each axis MaxValue divided by 100, so maxima 700, 1000 and 600 give
    ''' "7-10-6". CInt rounds halves to even, so 650 yields "6". A missing axis passes 0 as the
    ''' fallback to GetValue.
    ''' </summary>
    Private Shared Function GetCmmSize(doc As XDocument) As String
        Dim axes As List(Of XElement) = doc.Descendants("Axis").ToList
        Dim cmmSize As New List(Of String)
        For Each axisName In {"X", "Y", "Z"}
            Dim axis As XElement = axes.FirstOrDefault(Function(ax) ax.Element("Name")?.Value = axisName)
            Dim value As Double = CDbl(GetValue(axis?.Element("MaxValue")?.Value, GetType(Double), 0))
            cmmSize.Add(CInt(value / 100).ToString)
        Next
        Return String.Join("-", cmmSize)
    End Function

    ''' <summary>
    ''' Reads the top-level LastUsedMachine token. A missing file, a missing token or unparsable
    ''' JSON all give Nothing.
    ''' </summary>
    Private Function LastUsedMachine() As String
        Dim machineJsonPath As String = IO.Path.Combine(WorkingPath, "BaseSettingsData.json")

        If Not IO.File.Exists(machineJsonPath) Then Return Nothing
        Try
            Dim jsonData As String = IO.File.ReadAllText(machineJsonPath)
            Dim baseSettings As JObject = JObject.Parse(jsonData)
            Return baseSettings.SelectToken("LastUsedMachine")?.ToString
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try

        Return Nothing
    End Function

End Class
