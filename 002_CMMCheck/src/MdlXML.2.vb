' Turns XML settings into the application's settings and artefact objects and writes them out as
' JSON. ConvertXmlToJson reads an older settings XML into a new ClsAppSettings and ClsArtefact,
' stores them in the shared AppSettings and Artefact, and writes a JSON file beside the XML and
' Default.json in the artefact folder. ReadEumetronSettings reads a differently tagged XML into
' AppSettings. If that XML names an artefact Id, it hands the matching ACDX file to
' ReadEumetronArtefact with saveDefault set, so the artefact is saved and published as a side
' effect. The two settings readers judge success by whether the expected output file exists, and
' return False once an exception has been shown or logged.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq
Imports CMM_Check.JsonHandling
Imports Newtonsoft.Json
Public Module MdlXML

    ''' <summary>
    ''' Read XML-File from old CMMCheck-Version
    ''' </summary>
    ''' <returns>True, if successful</returns>
    Public Function ConvertXmlToJson(xmlFile As String) As Boolean
        ' flgRet is never assigned, so any path that reaches the final Return, which is every
        ' caught exception, yields False.
        Dim flgRet As Boolean

        Try
            If Not File.Exists(xmlFile) Then
                Return False
            End If
            ' The JSON output keeps the XML's folder and base name and only swaps the extension,
            ' so "a\b.xml" becomes "a\b.json".
            Dim JsonFile As String = Path.ChangeExtension(xmlFile, "json")
            Dim xmlDoc As New XDocument

            xmlDoc = XDocument.Load(xmlFile)

            Dim MyOldJson = JsonConvert.SerializeXNode(xmlDoc, Newtonsoft.Json.Formatting.Indented)

            Dim NewAppSettings As New ClsAppSettings(New ClsAppGeneral, New ClsAppGlobal, New CMM(New CmmAttributes, New CmmMeasParam, New CmmSpecification))

            ' SelectedLengths must be a comma list of integers such as "20,100,420". An empty
            ' element makes CInt throw and a missing one makes Split run on Nothing, so either
            ' case aborts the whole conversion through the generic Catch.
            Dim SelectedLengths = xmlDoc.Descendants("SelectedLengths").Value.Split({","c}).ToList
            Dim SelLen As List(Of Integer) = SelectedLengths.Select(Function(x) CInt(x)).ToList

            ' Old tag names do not always match the new field names; for example
            ' PcdShutDownAfterRuns feeds PcdShutDown and UsePFTU feeds UsePart.P. The artefact
            ' type is always taken from App.AllOptions(0), whatever the XML holds.
            NewAppSettings.AppGeneral = New ClsAppGeneral With {.LanguageName = xmlDoc.Descendants("LanguageName").Value,
                .ArtefactPos = GetValue(xmlDoc.Descendants("ArtefactPosition").Value, GetType(Integer), 0),
                .TempComp = GetValue(xmlDoc.Descendants("TempComp").Value, GetType(Boolean), True),
                .ManualAlignment = GetValue(xmlDoc.Descendants("ManualAlignment").Value, GetType(Boolean), True),
                .WarnLimitExtAlign = GetValue(xmlDoc.Descendants("WarnLimitExtAlign").Value, GetType(Integer), 15),
                .MeasRepeats = GetValue(xmlDoc.Descendants("MeasRepeats").Value, GetType(Integer), 1),
                .PcdShutDown = GetValue(xmlDoc.Descendants("PcdShutDownAfterRuns").Value, GetType(Integer), 50),
                .PcdDelayTime = GetValue(xmlDoc.Descendants("PcdDelayTime").Value, GetType(Integer), 5),
                .MpSphereDiam = GetValue(xmlDoc.Descendants("MpSphereDiameter").Value, GetType(Double), 0),
                .AutoStartCmmMonitoring = GetValue(xmlDoc.Descendants("AutoStartCmmMonitoring").Value, GetType(Boolean), False),
                .UsePart = New UsePart With {.P = GetValue(xmlDoc.Descendants("UsePFTU").Value, GetType(Boolean), True),
                    .Thp = GetValue(xmlDoc.Descendants("UseThp").Value, GetType(Boolean), False),
                    .RONtP = GetValue(xmlDoc.Descendants("UseRONtSinglePoints").Value, GetType(Boolean), False),
                    .RONtS = GetValue(xmlDoc.Descendants("UseRONtScanning").Value, GetType(Boolean), False),
                    .Gauge = GetValue(xmlDoc.Descendants("UseGauge").Value, GetType(Boolean), False),
                    .ZeroFirst = GetValue(xmlDoc.Descendants("AlwaysMeasGaugeZeroAtFirst").Value, GetType(Boolean), True),
                    .MP = GetValue(xmlDoc.Descendants("UseMP").Value, GetType(Boolean), False),
                    .TCh = GetValue(xmlDoc.Descendants("UseToolChanger").Value, GetType(Boolean), False),
                    .RT = GetValue(xmlDoc.Descendants("UseRTtest").Value, GetType(Boolean), False),
                    .RtFull = GetValue(xmlDoc.Descendants("UseRTFullCoverage").Value, GetType(Boolean), False)
                },
                .UsedArtefact = New UsedArtefact With {.Type = App.AllOptions(0),
                    .Name = xmlDoc.Descendants("ACC_Name").Value,
                    .SNo = xmlDoc.Descendants("ACC_SerialNumber").Value}}
            ' Customer, TestLocation and Operator map to Customer, InspectPlace and Inspector.
            NewAppSettings.AppGlobal = New ClsAppGlobal With {.Customer = xmlDoc.Descendants("Customer").Value,
                .InspectPlace = xmlDoc.Descendants("TestLocation").Value,
                .Inspector = xmlDoc.Descendants("Operator").Value}

            ' MpeE0 is expected in the form "A+L/K": "1.5+L/300" splits into "1.5" and "L/300",
            ' giving A = 1.5 and K = 300. Any other number of "+" parts falls back to A = 1 and K
            ' = 400.
            Dim MpeE0() As String = xmlDoc.Descendants("MpeE0").Value.Split("+")
            Dim MpeE0_A As Double
            Dim MpeE0_K As Integer
            If MpeE0.Length = 2 Then
                MpeE0_A = Convert.ToDouble(MpeE0(0))
                ' ToUInt32 throws on a negative or non-numeric K, which aborts the conversion. The
                ' unsigned result is then narrowed into an Integer.
                MpeE0_K = Convert.ToUInt32(MpeE0(1).Replace("L/", ""))
            Else
                MpeE0_A = 1
                MpeE0_K = 400
            End If

            ' Thp is expected as "F/T": "2.5/40" gives F = 2.5 and T = 40. Any other shape falls
            ' back to 1 and 40.
            Dim gThp() = xmlDoc.Descendants("Thp").Value.Split("/"c)
            Dim Thp_F As Double
            Dim Thp_T As Integer
            If gThp.Length = 2 Then
                Thp_F = Convert.ToDouble(gThp(0))
                Thp_T = Convert.ToInt32(gThp(1))
            Else
                Thp_F = 1
                Thp_T = 40
            End If

            ' Most CMM attribute strings are copied verbatim; only Senmation passes through
            ' GetValue. The two MPE values parsed above fill SpecE0_A/K and SpecThp_F/T.
            NewAppSettings.CMM = New CMM With {.CmmAttributes = New CmmAttributes With {.Type = xmlDoc.Descendants("CmmType").Value,
                .Size = xmlDoc.Descendants("CmmSize").Value,
                .SNo = xmlDoc.Descendants("CmmSNo").Value,
                .Sensor = xmlDoc.Descendants("CmmSensorType").Value,
                .SensorSNo = xmlDoc.Descendants("CmmSensorSNo").Value,
                .Senmation = GetValue(xmlDoc.Descendants("CmmSenmation").Value, GetType(Boolean), False),
                .SenmationSNo = xmlDoc.Descendants("CmmSenmationSNo").Value,
                .Damping = xmlDoc.Descendants("CmmDampingType").Value,
                .Firmware = xmlDoc.Descendants("CmmFirmwareVersion").Value,
                .RotaryTable = xmlDoc.Descendants("CmmRotaryTableType").Value,
                .RotaryTableSNo = xmlDoc.Descendants("CmmRotaryTableSNo").Value},
                .CmmMeasParam = New CmmMeasParam With {.MoveSpeed = GetValue(xmlDoc.Descendants("MoveSpeed").Value, GetType(Integer), 100),
                    .MeasSpeed = GetValue(xmlDoc.Descendants("MeasSpeed").Value, GetType(Integer), 2),
                    .Prehit = GetValue(xmlDoc.Descendants("Prehit").Value, GetType(Double), 1),
                    .ScanSpeed = GetValue(xmlDoc.Descendants("ScanSpeed").Value, GetType(Double), 10),
                    .ScanFilter = GetValue(xmlDoc.Descendants("ScanFilter").Value, GetType(Integer), 50)},
                .CmmSpecification = New CmmSpecification With {.SpecDate = xmlDoc.Descendants("SpecDate").Value,
                    .SpecE0_A = MpeE0_A,
                    .SpecE0_K = MpeE0_K,
                    .SpecR0 = GetValue(xmlDoc.Descendants("MpeR0").Value, GetType(Double), 1),
                    .SpecPftu = GetValue(xmlDoc.Descendants("MpePftu").Value, GetType(Double), 1),
                    .SpecPftm = GetValue(xmlDoc.Descendants("MpePftm").Value, GetType(Double), 1),
                    .SpecPstm = GetValue(xmlDoc.Descendants("MpePstm").Value, GetType(Double), 1),
                    .SpecPltm = GetValue(xmlDoc.Descendants("MpePltm").Value, GetType(Double), 1),
                    .SpecThp_F = Thp_F,
                    .SpecThp_T = Thp_T,
                    .SpecRont = GetValue(xmlDoc.Descendants("MpeRONt").Value, GetType(Double), 1),
                    .SpecFr = GetValue(xmlDoc.Descendants("MpeFR").Value, GetType(Double), 1),
                    .SpecFt = GetValue(xmlDoc.Descendants("MpeFT").Value, GetType(Double), 1),
                    .SpecFa = GetValue(xmlDoc.Descendants("MpeFA").Value, GetType(Double), 1)
                }
                }
            Dim jsnString = JsonConvert.SerializeObject(NewAppSettings, Newtonsoft.Json.Formatting.Indented)
            ' The shared AppSettings is replaced before the file is written, so it holds the new
            ' values even if the write fails.
            AppSettings = NewAppSettings

            ' The settings are wrapped in Root under the CmmCheck property before being written.
            Dim NewJsonString As New Root With {.CmmCheck = NewAppSettings}
            WriteJsonFile(JsonFile, NewJsonString, False)

            Dim ArtefactSettingsFile As String
            ' Save Accessories Artefact
            Dim NewArtefact As New ClsArtefact With {.Type = App.AllOptions(0),
                .Name = xmlDoc.Descendants("ACC_Name").Value,
                .SNo = xmlDoc.Descendants("ACC_SerialNumber").Value}
            ' Each calibrated element reads its own set of old tags. The alpha tags are
            ' hyphenated, for example "Alpha-sphere1", unlike the keys ReadEumetronArtefact
            ' expects.
            NewArtefact.Sphere = New Sphere With {.SNo = xmlDoc.Descendants("SerialNumberSphere").Value,
                .CalDate = xmlDoc.Descendants("CalibrationDateSphere").Value,
                .CalDiam = GetValue(xmlDoc.Descendants("DiameterSphere").Value, GetType(Double), 0),
                .Form = GetValue(xmlDoc.Descendants("FormSphere").Value, GetType(Double), 0),
                .Alpha = GetValue(xmlDoc.Descendants("Alpha-sphere").Value, GetType(Double), 0)}
            NewArtefact.Ring = New Ring With {.SNo = xmlDoc.Descendants("SerialNumberRing").Value,
                .CalDate = xmlDoc.Descendants("CalibrationDateRing").Value,
                .CalDiam = GetValue(xmlDoc.Descendants("DiameterRing").Value, GetType(Double), 0),
                .Form = GetValue(xmlDoc.Descendants("FormRing").Value, GetType(Double), 0),
                .Alpha = GetValue(xmlDoc.Descendants("Alpha-ring").Value, GetType(Double), 0)}
            NewArtefact.Sph1Rt = New Sph1Rt With {.SNo = xmlDoc.Descendants("SerialNumberSphere1").Value,
                .CalDate = xmlDoc.Descendants("CalibrationDateSphere1").Value,
                .CalDiam = GetValue(xmlDoc.Descendants("DiameterSphere1").Value, GetType(Double), 0),
                .Form = GetValue(xmlDoc.Descendants("FormSphere1").Value, GetType(Double), 0),
                .Alpha = GetValue(xmlDoc.Descendants("Alpha-sphere1").Value, GetType(Double), 0)}
            NewArtefact.Sph2Rt = New Sph2Rt With {.SNo = xmlDoc.Descendants("SerialNumberSphere2").Value,
                .CalDate = xmlDoc.Descendants("CalibrationDateSphere2").Value,
                .CalDiam = GetValue(xmlDoc.Descendants("DiameterSphere2").Value, GetType(Double), 0),
                .Form = GetValue(xmlDoc.Descendants("FormSphere2").Value, GetType(Double), 0),
                .Alpha = GetValue(xmlDoc.Descendants("Alpha-sphere2").Value, GetType(Double), 0)}
            ' The gauge keeps its Material text from GaugeMaterial; its lengths are built
            ' separately below.
            NewArtefact.Gauge = New Gauge With {.SNo = xmlDoc.Descendants("SerialNumberSE").Value,
                .CalDate = xmlDoc.Descendants("CalibrationDateSE").Value,
                .Alpha = GetValue(xmlDoc.Descendants("Alpha-SE").Value, GetType(Double), 0),
                .Material = xmlDoc.Descendants("GaugeMaterial").Value}

            ' The gauge table is a fixed set of ten nominal lengths: 20 to 300 in steps of 40,
            ' then 360 and 420. Each row starts with CalLen equal to NomLen and is Selected only
            ' if its nominal value appears in SelectedLengths. With "20,100,420", only the 20, 100
            ' and 420 rows are selected.
            Dim gaugeLen As New BindingList(Of GaugeLengths)
            Dim vRow As GaugeLengths

            vRow = New GaugeLengths
            vRow.NomLen = 20
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 60
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 100
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 140
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 180
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 220
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 260
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 300
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 360
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            vRow = New GaugeLengths
            vRow.NomLen = 420
            vRow.CalLen = vRow.NomLen
            vRow.Selected = SelLen.Contains(vRow.NomLen)
            gaugeLen.Add(vRow)

            NewArtefact.Gauge.Lengths = gaugeLen

            jsnString = JsonConvert.SerializeObject(NewArtefact, Newtonsoft.Json.Formatting.Indented)
            ' The shared Artefact global is replaced here; this method has no local of that name.
            Artefact = NewArtefact
            Dim ArtefactPath As String = My.Settings.ArtefactPath
            ' The artefact is always written under the fixed name Default.json inside the
            ' configured artefact folder.
            ArtefactSettingsFile = Path.Combine(ArtefactPath, "Default.json")

            ' The folder is created on demand so WriteJsonFile has a place to write.
            If Not Directory.Exists(ArtefactPath) Then
                Directory.CreateDirectory(ArtefactPath)
            End If
            Dim NewJsonStringArtefact As New RootArtefact With {.Artefact = NewArtefact}
            ' Default.json is written only when ArtefactNameExists reports no artefact with this
            ' type and name.
            If Not ArtefactNameExists(NewArtefact.Type, NewArtefact.Name) Then
                WriteJsonFile(ArtefactSettingsFile, NewJsonStringArtefact, False)
            End If

            ' Success depends only on the settings JSON existing; whether Default.json was written
            ' does not affect the result.
            Return File.Exists(JsonFile)

        Catch ex As UnauthorizedAccessException

            ' Access errors are shown with the XML path; any other error is only logged. Both then
            ' fall through to return False.
            ShowErrorMessage(ex, xmlFile, True)

        Catch ex As Exception
            WriteErrorMessage(ex, False)

        End Try

        Return flgRet
    End Function

    Public Function ReadEumetronSettings(xmlFile As String) As Boolean
        ' Like ConvertXmlToJson, this returns flgRet (False) after any caught exception.
        Dim flgRet As Boolean

        Try
            If Not File.Exists(xmlFile) Then
                Return False
            End If

            Dim xmlDoc As New XDocument

            xmlDoc = XDocument.Load(xmlFile)

            Dim NewAppSettings As New ClsAppSettings(New ClsAppGeneral, New ClsAppGlobal, New CMM(New CmmAttributes, New CmmMeasParam, New CmmSpecification))

            ' Only the artefact identity comes from this XML; UsePart stays at its defaults, and
            ' the artefact type is read from ACC_Type rather than fixed.
            NewAppSettings.AppGeneral = New ClsAppGeneral With {.UsePart = New UsePart,
                .UsedArtefact = New UsedArtefact With {.Type = xmlDoc.Descendants("ACC_Type").Value,
                    .Name = xmlDoc.Descendants("ACC_Name").Value,
                    .SNo = xmlDoc.Descendants("ACC_SerialNumber").Value}
                }

            ' Company, Location and Inspector map to Customer, InspectPlace and Inspector.
            NewAppSettings.AppGlobal = New ClsAppGlobal With {.Customer = xmlDoc.Descendants("Company").Value,
                .InspectPlace = xmlDoc.Descendants("Location").Value,
                .Inspector = xmlDoc.Descendants("Inspector").Value}

            ' The VB Value property on the Descendants sequence yields Nothing when the element is
            ' absent, which is what the Nothing checks below rely on.
            Dim cmmType As String = xmlDoc.Descendants("CMM_Type").Value
            If Not cmmType Is Nothing Then
                ' The type text is split on spaces and commas, one filtered word is dropped
                ' case-insensitively, and the remaining tokens are joined with hyphens, so "A B,C"
                ' becomes "A-B-C". If every token is removed, the original text is kept.
                Dim parts As List(Of String) = cmmType.Split(" "c, ","c).ToList
                parts.RemoveAll(Function(x) x.Equals("LEITZ", StringComparison.OrdinalIgnoreCase))
                If parts?.Count > 0 Then
                    cmmType = String.Join("-"c, parts)
                End If
            End If

            ' The spec date is the build year with "-1" appended. When BuildYear is missing, the
            ' current year is used instead.
            Dim cmmDate As String = xmlDoc.Descendants("BuildYear").Value
            If Not cmmDate Is Nothing Then
                cmmDate &= "-1"
            Else
                cmmDate = $"{Date.Today.Year}-1"
            End If

            NewAppSettings.CMM = New CMM With {.CmmAttributes = New CmmAttributes With {.Type = cmmType,
                .SNo = xmlDoc.Descendants("CMM_SerialNumber").Value,
                .RotaryTable = xmlDoc.Descendants("Type_Turnable").Value,
                .RotaryTableSNo = xmlDoc.Descendants("SerialNumber_Turnable").Value},
                .CmmMeasParam = New CmmMeasParam,
                .CmmSpecification = New CmmSpecification With {.SpecDate = cmmDate,
                    .SpecE0_A = GetValue(xmlDoc.Descendants("BTol").Value, GetType(Double), 1),
                    .SpecE0_K = GetValue(xmlDoc.Descendants("MTol").Value, GetType(Integer), 400),
                    .SpecR0 = GetValue(xmlDoc.Descendants("BacklashR0").Value, GetType(Double), 1),
                    .SpecPftu = GetValue(xmlDoc.Descendants("PFTU").Value, GetType(Double), 1),
                    .SpecPftm = GetValue(xmlDoc.Descendants("PFTJ").Value, GetType(Double), 1),
                    .SpecPstm = GetValue(xmlDoc.Descendants("PSTJ").Value, GetType(Double), 1),
                    .SpecPltm = GetValue(xmlDoc.Descendants("PLTJ").Value, GetType(Double), 1),
                    .SpecThp_F = GetValue(xmlDoc.Descendants("THP").Value, GetType(Double), 1),
                    .SpecThp_T = GetValue(xmlDoc.Descendants("TimeForScanning").Value, GetType(Integer), 40),
                    .SpecRont = GetValue(xmlDoc.Descendants("RONt").Value, GetType(Double), 1),
                    .SpecFr = GetValue(xmlDoc.Descendants("FR").Value, GetType(Double), 1),
                    .SpecFt = GetValue(xmlDoc.Descendants("FT").Value, GetType(Double), 1),
                    .SpecFa = GetValue(xmlDoc.Descendants("FA").Value, GetType(Double), 1)
                }
                }
            Dim jsnString = JsonConvert.SerializeObject(NewAppSettings, Newtonsoft.Json.Formatting.Indented)
            ' The shared AppSettings is replaced with the new settings before the artefact is
            ' read.
            AppSettings = NewAppSettings

            Dim NewJsonString As New Root
            NewJsonString.CmmCheck = NewAppSettings

            ' The artefact file is resolved as DataFolder\Artifact\<Id>.ACDX, where Id is the
            ' first Id child of an Artifact element.
            Dim FolderPath As String = xmlDoc.Descendants("DataFolder").Value
            Dim ArtifactNode As XElement = xmlDoc.Descendants("Artifact").Elements("Id").FirstOrDefault()
            If Not ArtifactNode Is Nothing Then
                ' The returned artefact is discarded. With saveDefault True, ReadEumetronArtefact
                ' itself writes Default.json and sets the shared Artefact.
                ReadEumetronArtefact(Of RootArtefact)(Path.Combine(FolderPath, "Artifact", ArtifactNode.Value & ".ACDX"), True)
            End If

            ' The artefact list is rebuilt from the folder so a newly written Default.json is
            ' included. Success means the file listed for the current shared artefact's type and
            ' name exists.
            App.Artefacts = GetAllArtefacts(My.Settings.ArtefactPath)
            Return File.Exists(GetArtefactItem(Artefact?.Type, Artefact?.Name).File)

        Catch ex As UnauthorizedAccessException

            ' Access errors are shown with the XML path; any other error is only logged.
            ShowErrorMessage(ex, xmlFile, True)

        Catch ex As Exception
            WriteErrorMessage(ex, False)

        End Try

        Return flgRet
    End Function


    ''' <summary>
    ''' Read ACDX-File from Eumetron
    ''' </summary>
    ''' <returns>Artefact, empty if not successful</returns>
    Public Function ReadEumetronArtefact(Of T As New)(ACDXFile As String, Optional saveDefault As Boolean = False) As ClsArtefact
        ' This local shadows the module-level Artefact, which is why the global is assigned
        ' through MdlDeclarations further down.
        Dim Artefact As ClsArtefact
        ' needAppend picks which numbered LengthN_ keys the loop currently matches. It starts at
        ' 0, so the first keys are Length1_*, and it grows by 2 after each MeasureState.
        Dim needAppend As Integer

        ' Frame 0 is this method, so its name can be written to the debug log.
        Dim currentMethodName As String = (New System.Diagnostics.StackTrace()).GetFrame(0).GetMethod().Name

        ' The caller's culture is saved so the Finally block can restore it on every path,
        ' including the early return.
        Dim cultInfo = CultureInfo.CurrentCulture.Name

        Try
            If Not File.Exists(ACDXFile) Then
                Return New ClsArtefact
            End If
            ' en-US is set so that numeric text assigned to Double and Integer properties below
            ' parses with "." as the decimal separator.
            ChangeCulture("en-US")
            Dim doc As New XmlDocument()
            doc.Load(ACDXFile)

            ' Every sub-object and the Lengths list are created up front, so the key cases can
            ' assign fields without null checks.
            Artefact = New ClsArtefact With {.Sphere = New Sphere,
                .Ring = New Ring,
                .Sph1Rt = New Sph1Rt,
                .Sph2Rt = New Sph2Rt,
                .Gauge = New Gauge With {.Lengths = New BindingList(Of GaugeLengths)}}

            ' Values under these keys (Length1 to Length5 and Length20 to Length420) are set aside
            ' and turned into gauge rows after the loop.
            Dim gaugeProperties As New List(Of String) From
                {"Length1", "Length2", "Length3", "Length4", "Length5", "Length20", "Length60", "Length100", "Length140", "Length180", "Length220", "Length260", "Length300", "Length340", "Length380", "Length420"}
            Dim dictValues As Dictionary(Of String, String) = New Dictionary(Of String, String)

            ' Each path starts at the root Artifact element. A missing node makes InnerText throw,
            ' and the Catch then returns an empty ClsArtefact.
            Artefact.Type = doc.SelectSingleNode($"Artifact/ACC_Type").InnerText
            Artefact.Name = doc.SelectSingleNode($"Artifact/ACC_Name").InnerText
            Artefact.SNo = doc.SelectSingleNode($"Artifact/ACC_SerialNumber").InnerText

            ' Each Properties/String element is a key/value pair: its Key attribute names the
            ' field and its text holds the value.
            For Each XmlNode As XmlNode In doc.SelectNodes("Artifact/Properties/ArtifactProperties/Properties/String")
                Dim key As String = XmlNode.Attributes("Key").InnerText

                If gaugeProperties.Contains(key) Then
                    dictValues.Add(key, XmlNode.InnerText)
                Else

                    With Artefact
                        ' With needAppend = 0 these names are Length1_NominalLength,
                        ' Length1_CalibratedLength and Length1_MeasureState. After that
                        ' MeasureState they become Length3_*, then Length5_*, so only odd-numbered
                        ' entries are matched.
                        Dim TotalLength As String = $"Length{needAppend + 1}_NominalLength"
                        Dim CalLength = $"Length{needAppend + 1}_CalibratedLength"
                        Dim MeasureState = $"Length{needAppend + 1}_MeasureState"
                        ' idx is computed before any Add in this pass. A CalibratedLength or
                        ' MeasureState key therefore updates the row added by an earlier
                        ' NominalLength key, and each LengthN block must list NominalLength first
                        ' or idx points at the wrong row or at -1.
                        Dim idx As Integer = Artefact.Gauge.Lengths.Count - 1

                        Select Case key
                            Case "SerialNumberSphere"
                                Artefact.Sphere.SNo = XmlNode.InnerText
                            Case "SerialNumberRing"
                                Artefact.Ring.SNo = XmlNode.InnerText
                            Case "SerialNumberSphere1"
                                Artefact.Sph1Rt.SNo = XmlNode.InnerText
                            Case "SerialNumberSphere2"
                                Artefact.Sph2Rt.SNo = XmlNode.InnerText
                            Case "SerialNumberSE"
                                Artefact.Gauge.SNo = XmlNode.InnerText
                            Case "CalibrationDateSphere"
                                Artefact.Sphere.CalDate = XmlNode.InnerText
                            Case "CalibrationDateRing"
                                Artefact.Ring.CalDate = XmlNode.InnerText
                            Case "CalibrationDateSphere1"
                                Artefact.Sph1Rt.CalDate = XmlNode.InnerText
                            Case "CalibrationDateSphere2"
                                Artefact.Sph2Rt.CalDate = XmlNode.InnerText
                            Case "CalibrationDateSE"
                                Artefact.Gauge.CalDate = XmlNode.InnerText
                            Case "DiameterSphere"
                                ' InnerText is converted implicitly to the numeric field type
                                ' using the en-US culture set above.
                                Artefact.Sphere.CalDiam = XmlNode.InnerText
                            Case "DiameterRing"
                                Artefact.Ring.CalDiam = XmlNode.InnerText
                            Case "DiameterSphere1"
                                Artefact.Sph1Rt.CalDiam = XmlNode.InnerText
                            Case "DiameterSphere2"
                                Artefact.Sph2Rt.CalDiam = XmlNode.InnerText
                            Case "FormSphere"
                                Artefact.Sphere.Form = XmlNode.InnerText
                            Case "FormRing"
                                Artefact.Ring.Form = XmlNode.InnerText
                            Case "FormSphere1"
                                Artefact.Sph1Rt.Form = XmlNode.InnerText
                            Case "FormSphere2"
                                Artefact.Sph2Rt.Form = XmlNode.InnerText
                            Case "AlphaSphere"
                                Artefact.Sphere.Alpha = XmlNode.InnerText
                            Case "AlphaRing"
                                Artefact.Ring.Alpha = XmlNode.InnerText
                            Case "AlphaSphere1"
                                Artefact.Sph1Rt.Alpha = XmlNode.InnerText
                            Case "AlphaSphere2"
                                Artefact.Sph2Rt.Alpha = XmlNode.InnerText
                            Case "AlphaSE"
                                Artefact.Gauge.Alpha = XmlNode.InnerText
                                ' The gauge material is inferred from its expansion coefficient:
                                ' above 1.0 gives "Steel", otherwise "Nexcera".
                                If Artefact.Gauge.Alpha > 1.0 Then
                                    Artefact.Gauge.Material = "Steel"
                                Else
                                    Artefact.Gauge.Material = "Nexcera"
                                End If
                            Case "TotalLength"
                                ' TotalLength is consumed here only so it does not fall through to
                                ' another case. Non-numeric text throws and aborts the read.
                                Dim tmpInt As Integer = XmlNode.InnerText
                            Case $"{TotalLength}"
                                .Gauge.Lengths.Add(New GaugeLengths With {.NomLen = Convert.ToInt32(XmlNode.InnerText)})
                            Case $"{CalLength}"
                                ' If the integer part of the calibrated text is positive, that
                                ' value is used; otherwise CalLen falls back to the row's nominal
                                ' length. "60.0012" keeps 60.0012, while "0" gives NomLen. IIf
                                ' evaluates both branches, so the text must parse as Double either
                                ' way.
                                .Gauge.Lengths(idx).CalLen = IIf(Val(Int(XmlNode.InnerText)) > 0, Convert.ToDouble(XmlNode.InnerText), .Gauge.Lengths(idx).NomLen)
                            Case $"{MeasureState}"
                                .Gauge.Lengths(idx).Selected = Convert.ToBoolean(XmlNode.InnerText)
                                ' MeasureState closes a LengthN block; adding 2 moves matching to
                                ' the next odd-numbered block.
                                needAppend += 2
                        End Select
                    End With
                End If
            Next

            If dictValues.Count > 0 Then

                ' Each value is keyed by its rounded length, so "100.0011" is stored as key 100
                ' with value 100.0011. Two values that round to the same integer make Add throw.
                Dim newLengths As New Dictionary(Of Integer, Double)
                For Each kvp As KeyValuePair(Of String, String) In dictValues
                    Dim x As Double = Math.Round(Convert.ToDouble(kvp.Value))
                    Dim y As Double = Convert.ToDouble(kvp.Value)
                    newLengths.Add(CInt(x), y)
                Next
                ' Rows are generated on the grid 20, 60, 100, … up to the last key. Matching only
                ' advances while the first remaining key lands on that grid, so the keys must be
                ' ascending grid values. With keys 20 and 100: 20 is selected at 20.0003, 60 is
                ' added unselected with CalLen 60, and 100 is selected at its measured value.
                Dim endIdx As Integer = newLengths.Keys.Last
                For i As Integer = 20 To endIdx Step 40
                    If newLengths?.Count > 0 Then
                        If newLengths.Keys(0) = i Then
                            Dim vLen As Double = newLengths.Values(0)
                            Artefact.Gauge.Lengths.Add(New GaugeLengths With {.NomLen = i, .CalLen = vLen, .Selected = True})
                            newLengths.Remove(newLengths.Keys(0))
                        Else
                            Artefact.Gauge.Lengths.Add(New GaugeLengths With {.NomLen = i, .CalLen = i, .Selected = False})
                        End If
                    End If
                Next

            End If

            ' A type starting with "KMG" has that text replaced, so "KMG-2" becomes "CMM-2". The
            ' check ignores case but Replace does not.
            If Artefact.Type.ToUpper.StartsWith("KMG") Then
                Artefact.Type = Artefact.Type.Replace("KMG", "CMM")
            End If

            ' For any type other than App.AllOptions(0), each form value below 0.001 is multiplied
            ' by 1000, so 0.0004 becomes 0.4. A form of 0 stays 0.
            If Not Artefact.Type.Equals(App.AllOptions(0), StringComparison.OrdinalIgnoreCase) Then
                If Artefact.Ring?.Form < 0.001 Then
                    Artefact.Ring.Form *= 1000
                End If
                If Artefact.Sphere?.Form < 0.001 Then
                    Artefact.Sphere.Form *= 1000
                End If
                If Artefact.Sph1Rt?.Form < 0.001 Then
                    Artefact.Sph1Rt.Form *= 1000
                End If
                If Artefact.Sph2Rt?.Form < 0.001 Then
                    Artefact.Sph2Rt.Form *= 1000
                End If
            End If

            If saveDefault Then
                Dim ArtefactPath As String = My.Settings.ArtefactPath
                Dim ArtefactSettingsFile As String = Path.Combine(ArtefactPath, "Default.json")

                ' If the folder cannot be created for lack of access, the error is shown and an
                ' empty artefact is returned without touching the shared global.
                Try
                    If Not Directory.Exists(ArtefactPath) Then
                        Directory.CreateDirectory(ArtefactPath)
                    End If
                Catch ex As UnauthorizedAccessException
                    ShowErrorMessage(ex, ArtefactSettingsFile, True)
                    Return New ClsArtefact
                End Try

                Dim NewJsonStringArtefact As New RootArtefact With {.Artefact = Artefact}
                ' As in ConvertXmlToJson, Default.json is written only when no artefact with this
                ' type and name already exists.
                If Not ArtefactNameExists(Artefact.Type, Artefact.Name) Then
                    WriteJsonFile(ArtefactSettingsFile, NewJsonStringArtefact, False)
                End If

                ' The shared global is set even when the file was not written because the name
                ' already existed.
                MdlDeclarations.Artefact = Artefact

            End If

            Return Artefact

        Catch ex As UnauthorizedAccessException

            ShowErrorMessage(ex, ACDXFile, True)

        Catch ex As Exception
            ' In debug mode the failure is also logged under this method's name before the error
            ' is reported.
            If DebugMode Then
                WriteLogFile(New List(Of String) From {"Error reading Eumetron ACDX"}, currentMethodName)
            End If
            WriteErrorMessage(ex, True)

        Finally
            ' The saved culture is restored whether the method returns normally, returns early or
            ' throws.
            ChangeCulture(cultInfo)

        End Try

        ' This point is reached only after a caught exception, so callers get an empty ClsArtefact
        ' instead of Nothing.
        Return New ClsArtefact
    End Function

End Module
