' Turns measuring-machine configuration and artefact description files from several XML layouts
' into the application's settings and artefact objects. The settings converters build a
' ClsAppSettings tree from element text, store it in the shared AppSettings value, and build or
' load a ClsArtefact that ends up in the shared Artefact value. The artefact readers share one
' contract: they return an empty ClsArtefact when the file is missing or parsing fails, and when
' asked they write Default.json into the configured artefact folder. They switch the current
' culture to en-US while parsing and restore the caller's culture in Finally, so decimal points
' parse the same on every machine. ProbesFromXml is independent and builds a probe list from every
' XML file in one folder.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports CMM_Check.JsonHandling.Mdl_JsonHandling
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Module MdlXML

    ''' <summary>
    ''' Returns True only when the JSON file next to the XML exists after the writes. A missing
    ''' input file returns False at once. Access errors are shown to the user and other exceptions
    ''' are logged; both also end in the final Return False. Element lookups use the VB Value
    ''' extension on Descendants, which yields the first matching element's text, or Nothing when
    ''' the element is absent.
    ''' </summary>
    Public Function ConvertXmlToJson(xmlFile As String) As Boolean
        ' Separator for the comma-separated SelectedLengths element read below.
        Dim separators As Char() = {","}
        Try
            If Not File.Exists(xmlFile) Then Return False
            ' The output sits beside the input with only the extension replaced, e.g.
            ' C:\cfg\setup.xml becomes C:\cfg\setup.json.
            Dim jsonFileName As String = Path.ChangeExtension(xmlFile, "json")
            Dim xmlDoc As XDocument = New XDocument()
            xmlDoc = XDocument.Load(xmlFile)
            Dim jsonData As String = JsonConvert.SerializeXNode(xmlDoc, Newtonsoft.Json.Formatting.Indented)
            ' The settings object starts with empty parts, and the With block below replaces each
            ' part with a fully initialised one.
            Dim settings As New ClsAppSettings(New ClsAppGeneral, New ClsAppGlobal, New CMM(New CmmAttributes, New CmmMeasParam, New CmmSpecification))
            ' E.g. "20,100,420" becomes [20, 100, 420], which later marks those gauge lengths as
            ' selected. If the element is missing or any entry is not an integer, the Split or the
            ' CType throws and the whole conversion ends in the general Catch.
            Dim selLengths As List(Of Integer) = xmlDoc.Descendants("SelectedLengths").Value.Split(separators).ToList.Select(Function(x) CType(x, Integer)).ToList
            With settings
                ' The third argument of each GetValue call is the default handed to it for that
                ' field. The artefact type is not read from the XML but fixed to the first entry
                ' of App.AllOptions, the same type given to the ClsArtefact built further down.
                .AppGeneral = New ClsAppGeneral With {
                                                    .LanguageName = xmlDoc.Descendants("LanguageName").Value,
                                                    .ArtefactPos = GetValue(xmlDoc.Descendants("ArtefactPosition").Value, GetType(Integer), 0),
                                                    .TempComp = GetValue(xmlDoc.Descendants("TempComp").Value, GetType(Boolean), True),
                                                    .ManualAlignment = GetValue(xmlDoc.Descendants("ManualAlignment").Value, GetType(Boolean), True),
                                                    .WarnLimitExtAlign = GetValue(xmlDoc.Descendants("WarnLimitExtAlign").Value, GetType(Integer), 15),
                                                    .MeasRepeats = GetValue(xmlDoc.Descendants("MeasRepeats").Value, GetType(Integer), 1),
                                                    .PcdShutDown = GetValue(xmlDoc.Descendants("PcdShutDownAfterRuns").Value, GetType(Integer), 50),
                                                    .PcdDelayTime = GetValue(xmlDoc.Descendants("PcdDelayTime").Value, GetType(Integer), 5),
                                                    .MpSphereDiam = GetValue(xmlDoc.Descendants("MpSphereDiameter").Value, GetType(Double), 0),
                                                    .AutoStartCmmMonitoring = GetValue(xmlDoc.Descendants("AutoStartCmmMonitoring").Value, GetType(Boolean), False),
                                                    .UsePart = New UsePart With {
                                                               .P = GetValue(xmlDoc.Descendants("UsePFTU").Value, GetType(Boolean), True),
                                                               .Thp = GetValue(xmlDoc.Descendants("UseThp").Value, GetType(Boolean), False),
                                                               .RONtP = GetValue(xmlDoc.Descendants("UseRONtSinglePoints").Value, GetType(Boolean), False),
                                                               .RONtS = GetValue(xmlDoc.Descendants("UseRONtScanning").Value, GetType(Boolean), False),
                                                               .Gauge = GetValue(xmlDoc.Descendants("UseGauge").Value, GetType(Boolean), False),
                                                               .ZeroFirst = GetValue(xmlDoc.Descendants("AlwaysMeasGaugeZeroAtFirst").Value, GetType(Boolean), True),
                                                               .MP = GetValue(xmlDoc.Descendants("UseMP").Value, GetType(Boolean), False),
                                                               .TCh = GetValue(xmlDoc.Descendants("UseToolChanger").Value, GetType(Boolean), False),
                                                               .RT = GetValue(xmlDoc.Descendants("UseRTtest").Value, GetType(Boolean), False),
                                                               .RtFull = GetValue(xmlDoc.Descendants("UseRTFullCoverage").Value, GetType(Boolean), False)},
                                                               .UsedArtefact = New UsedArtefact With {
                                                               .Type = App.AllOptions(0),
                                                               .Name = xmlDoc.Descendants("ACC_Name").Value,
                                                               .SNo = xmlDoc.Descendants("ACC_SerialNumber").Value}
                                                                }

                ' Customer, test location and operator come from elements named Customer,
                ' TestLocation and Operator.
                .AppGlobal = New ClsAppGlobal With {
                                                    .Customer = xmlDoc.Descendants("Customer").Value,
                                                    .InspectPlace = xmlDoc.Descendants("TestLocation").Value,
                                                    .Inspector = xmlDoc.Descendants("Operator").Value}
                Dim mpe0 As String() = xmlDoc.Descendants("MpeE0").Value.Split("+")
                Dim mpe0A As Double
                Dim mpe0K As Integer
                If mpe0.Length = 2 Then
                    mpe0A = Convert.ToDouble(mpe0(0))
                    ' The "L/" prefix is stripped before conversion. A negative or non-numeric K
                    ' throws and ends in the general Catch.
                    mpe0K = Convert.ToUInt32(mpe0(1).Replace("L/", ""))
                Else
                    mpe0A = 1
                    mpe0K = 400
                End If
                ' Thp is expected as "F/T", e.g. "2.5/40" gives F = 2.5 and T = 40. Any other
                ' shape falls back to F = 1 and T = 40.
                Dim tr As String() = xmlDoc.Descendants("Thp").Value.Split("/"c)
                Dim thp_f As Double
                Dim thp_t As Integer
                If tr.Length = 2 Then
                    thp_f = Convert.ToDouble(tr(0))
                    thp_t = Convert.ToInt32(tr(1))
                Else
                    thp_f = 1
                    thp_t = 40
                End If
                ' Machine attributes are copied as raw strings, apart from Senmation. The
                ' measuring parameters and the specification limits go through GetValue with their
                ' listed defaults, and the E0 and Thp pairs parsed above are inserted directly.
                .CMM = New CMM With {
                                    .CmmAttributes = New CmmAttributes With {
                                                    .Type = xmlDoc.Descendants("CmmType").Value,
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
                                     .CmmMeasParam = New CmmMeasParam With {
                                         .MoveSpeed = GetValue(xmlDoc.Descendants("MoveSpeed").Value, GetType(Integer), 100),
                                         .MeasSpeed = GetValue(xmlDoc.Descendants("MeasSpeed").Value, GetType(Integer), 2),
                                        .Prehit = GetValue(xmlDoc.Descendants("Prehit").Value, GetType(Double), 1),
                                                         .ScanSpeed = GetValue(xmlDoc.Descendants("ScanSpeed").Value, GetType(Double), 10),
                                         .ScanFilter = GetValue(xmlDoc.Descendants("ScanFilter").Value, GetType(Integer), 50)},
                                    .CmmSpecification = New CmmSpecification With {
                                                    .SpecDate = xmlDoc.Descendants("SpecDate").Value,
                                                    .SpecE0_A = mpe0A,
                                                    .SpecE0_K = mpe0K,
                                                    .SpecR0 = GetValue(xmlDoc.Descendants("MpeR0").Value, GetType(Double), 1),
                                                    .SpecPftu = GetValue(xmlDoc.Descendants("MpePftu").Value, GetType(Double), 1),
                                                    .SpecPftm = GetValue(xmlDoc.Descendants("MpePftm").Value, GetType(Double), 1),
                                                    .SpecPstm = GetValue(xmlDoc.Descendants("MpePstm").Value, GetType(Double), 1),
                                                    .SpecPltm = GetValue(xmlDoc.Descendants("MpePltm").Value, GetType(Double), 1),
                                                    .SpecThp_F = thp_f,
                                                    .SpecThp_T = thp_t,
                                                    .SpecRont = GetValue(xmlDoc.Descendants("MpeRONt").Value, GetType(Double), 1),
                                                    .SpecFr = GetValue(xmlDoc.Descendants("MpeFR").Value, GetType(Double), 1),
                                                    .SpecFt = GetValue(xmlDoc.Descendants("MpeFT").Value, GetType(Double), 1),
                                                    .SpecFa = GetValue(xmlDoc.Descendants("MpeFA").Value, GetType(Double), 1)}}
            End With
            'Test, ob Text geliefert wird:
            Dim sAppSettings As String = JsonConvert.SerializeObject(settings, Newtonsoft.Json.Formatting.Indented)
            ' The shared AppSettings is replaced before the file is written, so it already holds
            ' the new values if the write later throws.
            AppSettings = settings
            ' Wrapping the settings in Root puts them under the CmmCheck member of the written
            ' JSON.
            Dim root As New Root
            root.CmmCheck = settings
            WriteJsonFile(jsonFileName, root, False)
            ' The artefact is filled from the same XML. Its type and name match the UsedArtefact
            ' set in the settings, so both refer to the same artefact.
            Dim newArtefact As New ClsArtefact
            With newArtefact
                .Type = App.AllOptions(0)
                .Name = xmlDoc.Descendants("ACC_Name").Value
                .SNo = xmlDoc.Descendants("ACC_SerialNumber").Value
                ' The sphere, ring and the two extra spheres all use the same five fields. Here
                ' the alpha keys carry a hyphen, e.g. "Alpha-sphere", unlike the ACDX keys read
                ' later.
                .Sphere = New Sphere With {.SNo = xmlDoc.Descendants("SerialNumberSphere").Value,
                                        .CalDate = xmlDoc.Descendants("CalibrationDateSphere").Value,
                                        .CalDiam = GetValue(xmlDoc.Descendants("DiameterSphere").Value, GetType(Double), 0),
                                        .Form = GetValue(xmlDoc.Descendants("FormSphere").Value, GetType(Double), 0),
                                        .Alpha = GetValue(xmlDoc.Descendants("Alpha-sphere").Value, GetType(Double), 0)}
                .Ring = New Ring With {.SNo = xmlDoc.Descendants("SerialNumberRing").Value,
                                        .CalDate = xmlDoc.Descendants("CalibrationDateRing").Value,
                                        .CalDiam = GetValue(xmlDoc.Descendants("DiameterRing").Value, GetType(Double), 0),
                                        .Form = GetValue(xmlDoc.Descendants("FormRing").Value, GetType(Double), 0),
                                        .Alpha = GetValue(xmlDoc.Descendants("Alpha-ring").Value, GetType(Double), 0)}
                .Sph1Rt = New Sph1Rt With {.SNo = xmlDoc.Descendants("SerialNumberSphere1").Value,
                                        .CalDate = xmlDoc.Descendants("CalibrationDateSphere1").Value,
                                        .CalDiam = GetValue(xmlDoc.Descendants("DiameterSphere1").Value, GetType(Double), 0),
                                        .Form = GetValue(xmlDoc.Descendants("FormSphere1").Value, GetType(Double), 0),
                                        .Alpha = GetValue(xmlDoc.Descendants("Alpha-sphere1").Value, GetType(Double), 0)}
                .Sph2Rt = New Sph2Rt With {.SNo = xmlDoc.Descendants("SerialNumberSphere2").Value,
                                        .CalDate = xmlDoc.Descendants("CalibrationDateSphere2").Value,
                                        .CalDiam = GetValue(xmlDoc.Descendants("DiameterSphere2").Value, GetType(Double), 0),
                                        .Form = GetValue(xmlDoc.Descendants("FormSphere2").Value, GetType(Double), 0),
                                        .Alpha = GetValue(xmlDoc.Descendants("Alpha-sphere2").Value, GetType(Double), 0)}

                ' The gauge starts with an empty length list, which the fixed nominal lengths
                ' below fill.
                .Gauge = New Gauge With {.SNo = xmlDoc.Descendants("SerialNumberSE").Value,
                                .CalDate = xmlDoc.Descendants("CalibrationDateSE").Value,
                                .Alpha = GetValue(xmlDoc.Descendants("Alpha-SE").Value, GetType(Double), 0),
                                .Material = xmlDoc.Descendants("GaugeMaterial").Value,
                                .Lengths = New BindingList(Of GaugeLengths)}
                ' Each GaugeLengths is initialised with CalLen equal to its own NomLen, and is
                ' Selected only if that nominal value appears in SelectedLengths. With "20,100",
                ' only the 20 and 100 entries are selected.
                Dim m As New GaugeLengths With {.NomLen = 20, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                .Gauge.Lengths.Add(m)
                m = New GaugeLengths With {.NomLen = 60, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                m = New GaugeLengths With {.NomLen = 100, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                m = New GaugeLengths With {.NomLen = 140, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                m = New GaugeLengths With {.NomLen = 180, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                m = New GaugeLengths With {.NomLen = 220, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                m = New GaugeLengths With {.NomLen = 260, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                m = New GaugeLengths With {.NomLen = 300, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                    ' The fixed list steps by 40 up to 300, then continues with 360 and 420, for
                    ' ten entries in total.
                    m = New GaugeLengths With {.NomLen = 360, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)
                    m = New GaugeLengths With {.NomLen = 420, .CalLen = .NomLen, .Selected = selLengths.Contains(.NomLen)}
                    .Gauge.Lengths.Add(m)

            End With
            Dim sArtefact As String = JsonConvert.SerializeObject(newArtefact, Newtonsoft.Json.Formatting.Indented)
            ' The shared Artefact is replaced even when the Default.json write below is skipped.
            Artefact = newArtefact
            Dim artefactPath As String = My.Settings.ArtefactPath
            ' The artefact folder comes from the user settings and is created on demand before
            ' Default.json is written.
            Dim artefactFile As String = Path.Combine(artefactPath, "Default.json")
            If Not Directory.Exists(artefactPath) Then
                Directory.CreateDirectory(artefactPath)
            End If
            Dim rootArtefact As New RootArtefact With {.Artefact = newArtefact}
            ' The write is skipped whenever ArtefactNameExists reports the type and name pair.
            If Not ArtefactNameExists(newArtefact.Type, newArtefact.Name) Then WriteJsonFile(artefactFile, rootArtefact, False)
            ' The result only reflects the settings JSON; a skipped or missing Default.json does
            ' not change it.
            Return File.Exists(jsonFileName)
        Catch ex As UnauthorizedAccessException
            ' This Catch must stay above the general one, because UnauthorizedAccessException also
            ' derives from Exception and would otherwise be swallowed by the logging branch.
            ShowErrorMessage(ex, xmlFile, True)
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Maps a second settings layout with different element names and then loads the artefact that
    ''' the XML references. The settings are only stored in AppSettings and are not written here.
    ''' Returns True when the file resolved for the resulting current Artefact exists, and False on
    ''' a missing input or any exception.
    ''' </summary>
    Public Function ReadEumetronSettings(xmlFile As String) As Boolean
        Try
            If Not File.Exists(xmlFile) Then Return False

            Dim xmlDoc As XDocument = New XDocument()
            xmlDoc = XDocument.Load(xmlFile)
            Dim settings As New ClsAppSettings(New ClsAppGeneral, New ClsAppGlobal, New CMM(New CmmAttributes, New CmmMeasParam, New CmmSpecification))
            With settings
                ' Usage flags keep their UsePart defaults. The artefact type, name and serial
                ' number come from ACC_* elements.
                .AppGeneral = New ClsAppGeneral With {
                                                    .UsePart = New UsePart,
                                                    .UsedArtefact = New UsedArtefact With {
                                                               .Type = xmlDoc.Descendants("ACC_Type").Value,
                                                               .Name = xmlDoc.Descendants("ACC_Name").Value,
                                                               .SNo = xmlDoc.Descendants("ACC_SerialNumber").Value}
                                                                }

                ' Customer, place and inspector come from Company, Location and Inspector here.
                .AppGlobal = New ClsAppGlobal With {
                                                    .Customer = xmlDoc.Descendants("Company").Value,
                                                    .InspectPlace = xmlDoc.Descendants("Location").Value,
                                                    .Inspector = xmlDoc.Descendants("Inspector").Value}
                ' The machine type is split on spaces and commas, one fixed brand token is removed
                ' case-insensitively, and the rest are joined with hyphens, e.g. "A 12,10" becomes
                ' "A-12-10". If every token was removed, the original text is kept. A missing
                ' element leaves type as Nothing.
                Dim type As String = xmlDoc.Descendants("CMM_Type").Value
                If type IsNot Nothing Then
                    Dim typen As List(Of String) = type.Split({" "c, ","c}).ToList()
                    typen.RemoveAll(Function(x) x.Equals("LEITZ", StringComparison.OrdinalIgnoreCase))
                    If typen?.Count > 0 Then type = String.Join("-"c, typen)
                End If
                ' A build year value gets "-1" appended and is used as the specification date.
                ' Without the element, the current year is used the same way.
                Dim builtDate As String = xmlDoc.Descendants("BuildYear").Value
                If builtDate IsNot Nothing Then
                    builtDate += "-1"
                Else
                    builtDate = $"{Date.Today.Year}-1"
                End If
                ' Only type, serial number and rotary table fields are mapped. The measuring
                ' parameters stay at the CmmMeasParam defaults.
                .CMM = New CMM With {
                                    .CmmAttributes = New CmmAttributes With {
                                                    .Type = type,
                                                    .SNo = xmlDoc.Descendants("CMM_SerialNumber").Value,
                                                    .RotaryTable = xmlDoc.Descendants("Type_Turnable").Value,
                                                    .RotaryTableSNo = xmlDoc.Descendants("SerialNumber_Turnable").Value},
                                    .CmmMeasParam = New CmmMeasParam,
                                    .CmmSpecification = New CmmSpecification With {
                                                    .SpecDate = builtDate,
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
                                                    .SpecFa = GetValue(xmlDoc.Descendants("FA").Value, GetType(Double), 1)}}
            End With
            'Test, ob Text geliefert wird:
            Dim sAppSettings As String = JsonConvert.SerializeObject(settings, Newtonsoft.Json.Formatting.Indented)
            AppSettings = settings
            Dim root As New Root
            root.CmmCheck = settings
            ' The ACDX file is expected at DataFolder\Artifact\<Id>.ACDX. A missing DataFolder
            ' makes Path.Combine throw ArgumentNullException, which the general Catch handles.
            Dim dataFolder As String = xmlDoc.Descendants("DataFolder").Value
            ' Only the first Id child of any Artifact element is used.
            Dim Id As XElement = (From idElement In xmlDoc.Descendants("Artifact").Elements("Id")).FirstOrDefault
            If Id IsNot Nothing Then
                ' The return value is not needed: with saveDefault True, the reader stores the
                ' loaded artefact in the shared Artefact and may write Default.json.
                ReadEumetronArtefact(Of RootArtefact)(Path.Combine(dataFolder, "Artifact", $"{Id.Value}.ACDX"), True)
            End If
            ' The artefact list is reloaded from the folder so that the lookup below can see a
            ' Default.json written a moment ago.
            App.Artefacts = GetAllArtefacts(My.Settings.ArtefactPath)
            ' If no ACDX was loaded, the lookup uses whatever Artefact held before this call.
            Dim currentArtefact As ArtefactItem = GetArtefactItem(Artefact?.Type, Artefact?.Name)
            Return File.Exists(currentArtefact.File)
        Catch ex As UnauthorizedAccessException
            ShowErrorMessage(ex, xmlFile, True)
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Parses an ACDX artefact file whose data sits in String nodes keyed by a Key attribute. Two
    ''' gauge layouts are handled: grouped LengthN_NominalLength, _CalibratedLength and
    ''' _MeasureState keys, which are processed while looping, and plain LengthN keys, which are
    ''' collected and placed on a 20 + 40k grid afterwards. A Return inside the Try still runs
    ''' Finally, so the culture is restored on every path.
    ''' </summary>
    Public Function ReadEumetronArtefact(Of T As New)(ACDXFile As String, Optional saveDefault As Boolean = False) As ClsArtefact
        Dim curLanguage As String = Globalization.CultureInfo.CurrentCulture.Name
        Try
            If Not File.Exists(ACDXFile) Then Return New ClsArtefact
            ChangeCulture("en-US")
            Dim ACDX As New XmlDocument()
            ACDX.Load(ACDXFile)
            ' All sub-objects exist before parsing, so every Case below can assign without a null
            ' check.
            Dim acdxArtefact As New ClsArtefact With {.Sphere = New Sphere, .Ring = New Ring, .Sph1Rt = New Sph1Rt, .Sph2Rt = New Sph2Rt, .Gauge = New Gauge With {.Lengths = New BindingList(Of GaugeLengths)}}
            Dim lenNo As Integer
            Dim calLen As String = "Length" & lenNo
            ' Keys in this list belong to the plain-length layout and are collected in propDic
            ' instead of going through the Select Case.
            Dim lenList As New List(Of String) From {"Length1", "Length2", "Length3", "Length4", "Length5", "Length20", "Length60", "Length100", "Length140", "Length180", "Length220", "Length260", "Length300", "Length340", "Length380", "Length420"}
            Dim propDic As New Dictionary(Of String, String)

            With acdxArtefact
                .Type = ACDX.SelectSingleNode("Artifact/ACC_Type")?.InnerText
                .Name = ACDX.SelectSingleNode("Artifact/ACC_Name")?.InnerText
                .SNo = ACDX.SelectSingleNode("Artifact/ACC_SerialNumber")?.InnerText
                ' When no nodes match, the loops do nothing and the artefact keeps only its header
                ' fields.
                Dim propNodes As XmlNodeList = ACDX.SelectNodes("Artifact/Properties/ArtifactProperties/Properties/String")
                If propNodes Is Nothing Then Return acdxArtefact
                ' The index advances by 2 after each MeasureState. Groups are therefore matched as
                ' Length1_*, then Length3_*, Length5_*, and so on, and keys with other numbers
                ' match no Case.
                Dim index As Integer
                For Each propNode As XmlNode In propNodes
                    Dim propNameRaw As String = propNode.Attributes("Key")?.InnerText
                    Dim propName As String
                    If propNameRaw IsNot Nothing Then
                        If lenList.Contains(propNameRaw) Then
                            propDic.Add(propNameRaw, propNode.InnerText)
                        Else
                            With acdxArtefact
                                calLen = $"Length{index + 1}_NominalLength"
                                Dim clenPropName As String = $"Length{index + 1}_CalibratedLength"
                                Dim slenPropName As String = $"Length{index + 1}_MeasureState"
                                ' This points at the last added length, so it is only valid if the
                                ' group's NominalLength node came first. Otherwise it is -1, the
                                ' indexing throws, and an empty artefact is returned.
                                Dim it As Integer = .Gauge.Lengths.Count - 1
                                propName = propNameRaw
                                ' The last three Case values are variables computed just above. VB
                                ' compares them in order after the constant cases, and the first
                                ' match wins.
                                Select Case propName
                                    Case "SerialNumberSphere"
                                        .Sphere.SNo = propNode.InnerText
                                    Case "SerialNumberRing"
                                        .Ring.SNo = propNode.InnerText
                                    Case "SerialNumberSphere1"
                                        .Sph1Rt.SNo = propNode.InnerText
                                    Case "SerialNumberSphere2"
                                        .Sph2Rt.SNo = propNode.InnerText
                                    Case "SerialNumberSE"
                                        .Gauge.SNo = propNode.InnerText

                                    Case "CalibrationDateSphere"
                                        .Sphere.CalDate = propNode.InnerText
                                    Case "CalibrationDateRing"
                                        .Ring.CalDate = propNode.InnerText
                                    Case "CalibrationDateSphere1"
                                        .Sph1Rt.CalDate = propNode.InnerText
                                    Case "CalibrationDateSphere2"
                                        .Sph2Rt.CalDate = propNode.InnerText
                                    Case "CalibrationDateSE"
                                        .Gauge.CalDate = propNode.InnerText

                                    Case "DiameterSphere"
                                        ' CDbl runs under en-US, so "12.7" parses as twelve point
                                        ' seven whatever the user's culture is.
                                        .Sphere.CalDiam = CDbl(propNode.InnerText)
                                    Case "DiameterRing"
                                        .Ring.CalDiam = CDbl(propNode.InnerText)
                                    Case "DiameterSphere1"
                                        .Sph1Rt.CalDiam = CDbl(propNode.InnerText)
                                    Case "DiameterSphere2"
                                        .Sph2Rt.CalDiam = CDbl(propNode.InnerText)

                                    Case "FormSphere"
                                        .Sphere.Form = CDbl(propNode.InnerText)
                                    Case "FormRing"
                                        .Ring.Form = CDbl(propNode.InnerText)
                                    Case "FormSphere1"
                                        .Sph1Rt.Form = CDbl(propNode.InnerText)
                                    Case "FormSphere2"
                                        .Sph2Rt.Form = CDbl(propNode.InnerText)

                                    ' In ACDX files the alpha keys have no hyphen, unlike the
                                    ' settings XML keys.
                                    Case "AlphaSphere"
                                        .Sphere.Alpha = CDbl(propNode.InnerText)
                                    Case "AlphaRing"
                                        .Ring.Alpha = CDbl(propNode.InnerText)
                                    Case "AlphaSphere1"
                                        .Sph1Rt.Alpha = CDbl(propNode.InnerText)
                                    Case "AlphaSphere2"
                                        .Sph2Rt.Alpha = CDbl(propNode.InnerText)
                                    Case "AlphaSE"
                                        .Gauge.Alpha = CDbl(propNode.InnerText)
                                        ' An alpha of 0 or above 1 is taken as steel; anything in
                                        ' between picks the second material name. E.g. 11.5 gives
                                        ' "Steel", and 0.03 gives the other.
                                        If .Gauge.Alpha = 0 OrElse .Gauge.Alpha > 1 Then
                                            .Gauge.Material = "Steel"
                                        Else
                                            .Gauge.Material = "Nexcera"
                                        End If
                                    Case "TotalLength"
                                        Dim totalLength As Integer = CInt(propNode.InnerText)
                                    Case calLen
                                        ' A nominal length adds a new entry, and the calibrated
                                        ' length and state keys that follow update it through the
                                        ' index it.
                                        Dim nomLen As New GaugeLengths With {.NomLen = Convert.ToInt32(propNode.InnerText)}
                                        .Gauge.Lengths.Add(nomLen)
                                    Case clenPropName
                                        ' Int truncates the text's value. If that is above 0, the
                                        ' full value is used; otherwise the nominal length is
                                        ' kept. E.g. "100.0012" gives 100.0012, while "0" gives
                                        ' NomLen.
                                        .Gauge.Lengths(it).CalLen = If(Val(Int(propNode.InnerText)) > 0, Convert.ToDouble(propNode.InnerText), .Gauge.Lengths(it).NomLen)
                                    Case slenPropName
                                        ' Convert.ToBoolean accepts only "True" or "False"
                                        ' (case-insensitive), so "1" throws. Advancing the index
                                        ' here makes the next group use the next name pair.
                                        .Gauge.Lengths(it).Selected = Convert.ToBoolean(propNode.InnerText)
                                        index += 2
                                End Select
                            End With
                        End If
                    End If
                Next

                ' Each plain-length value is rounded to form its nominal key, e.g. "100.0021" is
                ' stored as key 100 with value 100.0021. Two values rounding to the same key make
                ' Add throw, and the whole read then returns an empty artefact.
                If propDic.Count > 0 Then
                    Dim lenDic As New Dictionary(Of Integer, Double)
                    For Each lengths In propDic
                        Dim lenKey As Double = Math.Round(Convert.ToDouble(lengths.Value))
                        Dim lengthValue As Double = Convert.ToDouble(lengths.Value)
                        lenDic.Add(CInt(lenKey), lengthValue)
                    Next

                    ' The upper bound is the last key added and is evaluated once, so later
                    ' removals do not change it. Keys are consumed from the front, so this assumes
                    ' ascending order in the file. E.g. keys {20, 100, 180} give 20 selected, 60
                    ' placeholder, 100 selected, 140 placeholder and 180 selected. Placeholders
                    ' use CalLen = NomLen and are not selected.
                    For Lx As Integer = 20 To lenDic.Keys.Last Step 40
                        If lenDic?.Count > 0 Then
                            If lenDic.Keys.ElementAtOrDefault(0) = Lx Then
                                Dim calLenValue As Double = lenDic.Values.ElementAtOrDefault(0)
                                Dim nomLen As New GaugeLengths With {.NomLen = Lx, .CalLen = calLenValue, .Selected = True}
                                .Gauge.Lengths.Add(nomLen)
                                lenDic.Remove(lenDic.Keys.ElementAtOrDefault(0))
                            Else
                                Dim nomLen As New GaugeLengths With {.NomLen = Lx, .CalLen = Lx, .Selected = False}
                                .Gauge.Lengths.Add(nomLen)
                            End If
                        End If
                    Next
                End If
                ' A type starting with "KMG" is renamed, e.g. "KMG-Check" becomes "CMM-Check".
                If acdxArtefact.Type?.ToUpper.StartsWith("KMG", StringComparison.InvariantCultureIgnoreCase) Then acdxArtefact.Type = acdxArtefact.Type.Replace("KMG", "CMM")
                ' Form values below 0.001 are multiplied by 1000, e.g. 0.0004 becomes 0.4. Zero
                ' stays zero.
                If acdxArtefact.Ring IsNot Nothing AndAlso acdxArtefact.Ring.Form < 0.001 Then acdxArtefact.Ring.Form *= 1000
                If acdxArtefact.Sphere IsNot Nothing AndAlso acdxArtefact.Sphere.Form < 0.001 Then acdxArtefact.Sphere.Form *= 1000
                If acdxArtefact.Sph1Rt IsNot Nothing AndAlso acdxArtefact.Sph1Rt.Form < 0.001 Then acdxArtefact.Sph1Rt.Form *= 1000
                If acdxArtefact.Sph2Rt IsNot Nothing AndAlso acdxArtefact.Sph2Rt.Form < 0.001 Then acdxArtefact.Sph2Rt.Form *= 1000

                ' When saving, a failure to create the folder returns an empty artefact and
                ' nothing is stored. Otherwise Default.json is written unless the name already
                ' exists, and the shared Artefact is set in either case.
                If saveDefault Then
                    Dim artefactPath As String = My.Settings.ArtefactPath
                    Dim artefactFile As String = Path.Combine(artefactPath, "Default.json")
                    Try
                        If Not Directory.Exists(artefactPath) Then
                            Directory.CreateDirectory(artefactPath)
                        End If
                    Catch ex As UnauthorizedAccessException
                        ShowErrorMessage(ex, artefactFile, artefactPath)
                        Return New ClsArtefact
                    End Try
                    Dim rootArtefact As New RootArtefact With {.Artefact = acdxArtefact}
                    If Not ArtefactNameExists(acdxArtefact.Type, acdxArtefact.Name) Then WriteJsonFile(artefactFile, rootArtefact, False)
                    Artefact = acdxArtefact
                End If
                Return acdxArtefact
            End With
        Catch ex As UnauthorizedAccessException
            ShowErrorMessage(ex, ACDXFile, True)
        Catch ex As Exception
            ' The log line is written only in debug mode; the exception itself is always reported.
            If DebugMode Then WriteLogFile(New List(Of String) From {"Error reading Eumetron ACDX"}, "ReadEumetronArtefact")
            WriteErrorMessage(ex, True)
        Finally
            ChangeCulture(curLanguage)
        End Try
        Return New ClsArtefact
    End Function
    ''' <summary>
    ''' Reads an artefact file of the artefact vendor: an AFM artefact XML, else an ACDX file.
    ''' </summary>
    Public Function ReadElteroArtefact(Of T As New)(artefactFile As String, Optional saveDefault As Boolean = False) As ClsArtefact
        ' The extension check ignores case, so ".XML" also goes to the AFM reader, and every other
        ' extension goes to the ACDX reader.
        If Path.GetExtension(artefactFile).Equals(".xml", StringComparison.OrdinalIgnoreCase) Then Return ReadAfmArtefact(Of T)(artefactFile, saveDefault)
        Return ReadEumetronArtefact(Of T)(artefactFile, saveDefault)
    End Function
    ''' <summary>
    ''' Reads the AFM layout, where each ArtifactObject carries a Type and a list of Property/Value
    ''' items. It follows the same contract as the ACDX reader: an empty artefact on a missing file
    ''' or an error, culture switched to en-US, and an optional Default.json write.
    ''' </summary>
    Public Function ReadAfmArtefact(Of T As New)(artefactFile As String, Optional saveDefault As Boolean = False) As ClsArtefact
        Dim curLanguage As String = Globalization.CultureInfo.CurrentCulture.Name
        Try
            If Not File.Exists(artefactFile) Then Return New ClsArtefact
            ChangeCulture("en-US")
            Dim doc As XDocument = XDocument.Load(artefactFile)
            Dim afmArtefact As New ClsArtefact With {.Sphere = New Sphere, .Ring = New Ring, .Sph1Rt = New Sph1Rt, .Sph2Rt = New Sph2Rt, .Gauge = New Gauge With {.Lengths = New BindingList(Of GaugeLengths)}}
            ' Descendants searches the whole tree, so the first Type, Name or SerialNumber element
            ' in document order is taken, which may sit inside an ArtifactObject. When none
            ' exists, FirstOrDefault gives Nothing and so does the field.
            afmArtefact.Type = NormalizeArtefactType(doc.Descendants("Type")?.FirstOrDefault?.Value)
            afmArtefact.Name = doc.Descendants("Name")?.FirstOrDefault?.Value
            afmArtefact.SNo = doc.Descendants("SerialNumber")?.FirstOrDefault?.Value
            With afmArtefact
                If .Type?.ToUpper.StartsWith("KMG", StringComparison.InvariantCultureIgnoreCase) Then .Type = .Type.Replace("KMG", "CMM")
                Dim artefactObjects As IEnumerable(Of XElement) = doc.Descendants("ArtifactObject")
                For Each artifact As XElement In artefactObjects
                    Dim type As String = artifact.Element("Type")?.Value
                    ' Returns the Value of the first property item of this object whose Property
                    ' text equals the given name, or Nothing when there is none. It is called
                    ' right away, so it always refers to the current object.
                    Dim props As Func(Of String, String) = Function(propName As String)
                                                               Dim matchingProp = From p In artifact.Descendants("ArtifactObjectPropertyItem")
                                                                                  Where p.Element("Property")?.Value = propName
                                                                                  Select p.Element("Value")?.Value
                                                               Return matchingProp.FirstOrDefault
                                                           End Function

                    ' Object types outside these five are ignored. A repeated type overwrites the
                    ' earlier values.
                    Select Case type
                        Case "Ring"
                            .Ring.SNo = props.Invoke("SerialNumber")
                            .Ring.CalDate = props.Invoke("CalibrationDate")
                            .Ring.CalDiam = CDbl(GetValue(props.Invoke("Diameter"), GetType(Double), 0))
                            .Ring.Form = CDbl(GetValue(props.Invoke("Form"), GetType(Double), 0))
                            .Ring.Alpha = CDbl(GetValue(props.Invoke("Alpha"), GetType(Double), 0))
                        Case "Sphere"
                            .Sphere.SNo = props.Invoke("SerialNumber")
                            .Sphere.CalDate = props.Invoke("CalibrationDate")
                            .Sphere.CalDiam = CDbl(GetValue(props.Invoke("Diameter"), GetType(Double), 0))
                            .Sphere.Form = CDbl(GetValue(props.Invoke("Form"), GetType(Double), 0))
                            .Sphere.Alpha = CDbl(GetValue(props.Invoke("Alpha"), GetType(Double), 0))
                        Case "SphereA"
                            .Sph1Rt.SNo = props.Invoke("SerialNumber")
                            .Sph1Rt.CalDate = props.Invoke("CalibrationDate")
                            .Sph1Rt.CalDiam = CDbl(GetValue(props.Invoke("Diameter"), GetType(Double), 0))
                            .Sph1Rt.Form = CDbl(GetValue(props.Invoke("Form"), GetType(Double), 0))
                            .Sph1Rt.Alpha = CDbl(GetValue(props.Invoke("Alpha"), GetType(Double), 0))
                        Case "SphereB"
                            .Sph2Rt.SNo = props.Invoke("SerialNumber")
                            .Sph2Rt.CalDate = props.Invoke("CalibrationDate")
                            .Sph2Rt.CalDiam = CDbl(GetValue(props.Invoke("Diameter"), GetType(Double), 0))
                            .Sph2Rt.Form = CDbl(GetValue(props.Invoke("Form"), GetType(Double), 0))
                            .Sph2Rt.Alpha = CDbl(GetValue(props.Invoke("Alpha"), GetType(Double), 0))
                        Case "StepGauge"
                            .Gauge.SNo = props.Invoke("SerialNumber")
                            .Gauge.CalDate = props.Invoke("CalibrationDate")
                            .Gauge.Alpha = CDbl(GetValue(props.Invoke("Alpha"), GetType(Double), 0))
                            ' Same material rule as the ACDX reader: alpha 0 or above 1 means
                            ' steel.
                            .Gauge.Material = If(.Gauge.Alpha = 0 OrElse .Gauge.Alpha > 1, "Steel", "Nexcera")
                            Dim lenDic As New Dictionary(Of Integer, Double)
                            For Each Len As XElement In artifact.Descendants("CalibratedLength")
                                ' A missing calibrated value falls back to the nominal length.
                                ' Using the indexer means a repeated nominal replaces the earlier
                                ' value instead of throwing. E.g. Nominal "100" with Value
                                ' "100.0008" stores 100.0008 under key 100.
                                Dim nominal As String = GetValue(Len.Element("Nominal")?.Value, GetType(Integer), 0)
                                Dim value As String = GetValue(Len.Element("Value")?.Value, GetType(Double), nominal)
                                lenDic(nominal) = value
                            Next
                            If lenDic.Count > 0 Then
                                ' Lookups here do not depend on order, but the upper bound is
                                ' still the last key inserted. Keys off the 20 + 40k grid, such as
                                ' 50, are never added. E.g. {20, 100} gives 20 selected, 60
                                ' placeholder and 100 selected.
                                For Lx As Integer = 20 To lenDic.Keys.Last Step 40
                                    Dim calLen As Double
                                    If lenDic.TryGetValue(Lx, calLen) Then
                                        Dim nomLen As New GaugeLengths With {.NomLen = Lx, .CalLen = calLen, .Selected = True}
                                        .Gauge.Lengths.Add(nomLen)
                                    Else
                                        Dim nomLen As New GaugeLengths With {.NomLen = Lx, .CalLen = Lx, .Selected = False}
                                        .Gauge.Lengths.Add(nomLen)
                                    End If

                                Next
                            End If
                    End Select
                Next
                ' Same scaling as the ACDX reader: Form values below 0.001 are multiplied by 1000.
                If .Ring IsNot Nothing AndAlso .Ring.Form < 0.001 Then .Ring.Form *= 1000
                If .Sphere IsNot Nothing AndAlso .Sphere.Form < 0.001 Then .Sphere.Form *= 1000
                If .Sph1Rt IsNot Nothing AndAlso .Sph1Rt.Form < 0.001 Then .Sph1Rt.Form *= 1000
                If .Sph2Rt IsNot Nothing AndAlso .Sph2Rt.Form < 0.001 Then .Sph2Rt.Form *= 1000


                ' Same save path as the ACDX reader, including the early empty return when the
                ' folder cannot be created.
                If saveDefault Then
                    Dim artefactPath As String = My.Settings.ArtefactPath
                    Dim defaultfile As String = Path.Combine(artefactPath, "Default.json")
                    Try
                        If Not Directory.Exists(artefactPath) Then
                            Directory.CreateDirectory(artefactPath)
                        End If
                    Catch ex As UnauthorizedAccessException
                        ShowErrorMessage(ex, defaultfile, artefactPath)
                        Return New ClsArtefact
                    End Try
                    Dim afm As New RootArtefact With {.Artefact = afmArtefact}
                    If Not ArtefactNameExists(afmArtefact.Type, afmArtefact.Name) Then WriteJsonFile(defaultfile, afm, False)
                    Artefact = afmArtefact
                End If
                Return afmArtefact
            End With
        Catch ex As UnauthorizedAccessException
            ShowErrorMessage(ex, artefactFile, True)
        Catch ex As Exception
            If DebugMode Then WriteLogFile(New List(Of String) From {"Error reading Afm Artefact"}, "ReadAfmArtefact")
            WriteErrorMessage(ex, True)
        Finally
            ChangeCulture(curLanguage)
        End Try
        Return New ClsArtefact
    End Function

    ''' <summary>
    ''' Reduces vendor type strings to one of the first three App.AllOptions entries by removing
    ''' hyphens, spaces and dots and upper-casing. E.g. "CMM-Check 2" becomes "CMMCHECK2" and maps
    ''' to option 0, while "io-360 m" maps to option 2. Blank input and unknown types are returned
    ''' unchanged, with their original spelling.
    ''' </summary>
    Private Function NormalizeArtefactType(rawType As String) As String
        If String.IsNullOrWhiteSpace(rawType) Then Return rawType
        Dim cmp = StringComparison.OrdinalIgnoreCase

        ' Bereinige Sonderzeichen und Leerzeichen
        Dim t = rawType.Replace("-", "").Replace(" ", "").Replace(".", "").ToUpperInvariant()
        If t.StartsWith("CMMCHECK2", cmp) OrElse t.StartsWith("KMG", cmp) Then
            Return App.AllOptions(0)
        ElseIf t.StartsWith("IO360L", cmp) Then
            Return App.AllOptions(1)
        ElseIf t.StartsWith("IO360M", cmp) Then
            Return App.AllOptions(2)
        Else
            Return rawType ' Fallback
        End If
    End Function

    ''' <summary>
    ''' Read probes and their tips from XML-Files
    ''' </summary>
    ''' <param name="sPath">As String</param>
    ''' <returns>List of Probes with Tips</returns>
    Public Function ProbesFromXml(sPath As String) As List(Of ClsProbe)
        Try
            Dim aryTips As List(Of ClsProbe) = New List(Of ClsProbe)

            For Each sFile As String In GetFilesByExtension(sPath, ".XML", SearchOption.TopDirectoryOnly).ToArray
                Dim xmlDoc As New XDocument

                xmlDoc = XDocument.Load(sFile)

                aryTips.Add(New ClsProbe With {.ID = xmlDoc.Descendants("Name").Value,
                            .Tips = New List(Of Tip)})

                Dim items() = xmlDoc.Descendants.Elements("Tip").Select(Function(d) d).ToArray
                For Each item As XElement In items

                    Dim c() = item.Descendants.Elements("Component").Elements("Hotspot").ToArray

                    ' The tip goes to the probe appended for this file, which is always the last
                    ' one in the list. A tip without a Component Hotspot makes c(0) throw.
                    aryTips(aryTips.Count - 1).Tips.Add(New Tip With {.ID = item.Element("Name").Value,
                                .Nick = item.Element("Name").Value,
                                .Diam = c(0).Element("Diameter").Value})

                Next

            Next

            Return aryTips

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return New List(Of ClsProbe)

    End Function

End Module
