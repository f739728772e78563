' Stand-in for PC-DMIS's automation objects (PCDLRN). Every object reaches the one running stand-in of
' the process (StandIn.vb). A part program is a plain text file of the stand-in's own, one command a
' line: TYPE[#ID]|FIELD.index=value|... ; ASSIGNMENT commands hold LEFT and RIGHT, FILE_WRITELINE a
' TEXT in which {NAME} stands for the value of an assigned variable.
Imports System.Runtime.InteropServices
Imports System.Threading

Namespace PCDLRN

    Public Enum OBTYPE
        UNKNOWN
        GET_PROBE_DATA
        SET_ACTIVE_TIP
        ASSIGNMENT
        FLY_MODE
        TEMP_COMP_ORIGIN
        END_ALIGN
        IGNOREROTAB_COMMAND
        CLEARANCE_PLANE
        SAVE_ALIGNMENT
        FILE_OPEN
        FILE_WRITELINE
        FILE_CLOSE
    End Enum

    Public Enum ENUM_FIELD_TYPES
        FILE_NAME
        REF_ID
        FLY_MODE_TYPE
        ONOFF_TYPE
        WORK_PLANE
        DISTANCE
        AUTO_CLEAR_PLANE
    End Enum

    Public Enum UNITTYPE
        MM
        INCH
    End Enum

    Public Enum Enum_Language_Type
        Eng
        Ita
        Frn
        Grm
        Spn
        Prt
        Jpn
        Chn
        Kor
        Pol
        Rus
        Cze
        Swe
        Twn
        Trk
        Hng
        Nld
    End Enum

    <ProgId("PCDLRN.Application")>
    Public Class Application
        Public ReadOnly Property PartPrograms As New PartPrograms
        Public ReadOnly Property ActivePartProgram As PartProgram
            Get
                Return StandIn.ActivePart
            End Get
        End Property
        Public ReadOnly Property ApplicationEvents As ApplicationObjectEvents
            Get
                Return StandIn.Events
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return StandIn.Visible
            End Get
            Set(value As Boolean)
                StandIn.Visible = value
            End Set
        End Property
        Public Function WaitUntilReady(seconds As Integer) As Boolean
            Return StandIn.Running
        End Function
        Public ReadOnly Property VersionString As String
            Get
                Return StandIn.GetSetting("StandIn", "VersionString")
            End Get
        End Property
        Public ReadOnly Property BuildNumber As Integer
            Get
                Return CInt(StandIn.GetSetting("StandIn", "BuildNumber"))
            End Get
        End Property
        Public ReadOnly Property CurrentLanguage As Enum_Language_Type
            Get
                Return [Enum].Parse(GetType(Enum_Language_Type), StandIn.GetSetting("StandIn", "Language"), True)
            End Get
        End Property
        Public ReadOnly Property DefaultProbeFile As String
            Get
                Return StandIn.GetSetting("USER_Option", "LastProbeFile")
            End Get
        End Property
        Public Function GetSystemHiddenFolder(create As Boolean) As String
            Dim folder = Path.Combine(StandIn.Home, "System")
            If create Then Directory.CreateDirectory(folder)
            Return folder
        End Function
        Public Function GetRegistryString(section As String, entry As String, defaultValue As String) As String
            Return If(StandIn.GetSetting(section, entry), defaultValue)
        End Function
        Public Function RegistryValueExists(section As String, entry As String) As Boolean
            Return StandIn.GetSetting(section, entry) IsNot Nothing
        End Function
        Public Function WriteRegistryString(section As String, entry As String, value As String, create As Boolean) As Boolean
            StandIn.SetSetting(section, entry, value)
            Return True
        End Function
        Public Function WriteRegistryInt(section As String, entry As String, value As Integer, create As Boolean) As Boolean
            Return WriteRegistryString(section, entry, value.ToString(), create)
        End Function
        Public Function WriteRegistryDouble(section As String, entry As String, value As Double, create As Boolean) As Boolean
            Return WriteRegistryString(section, entry, value.ToString(Globalization.CultureInfo.InvariantCulture), create)
        End Function
        Public Function WriteRegistryBool(section As String, entry As String, value As Boolean, create As Boolean) As Boolean
            Return WriteRegistryString(section, entry, value.ToString(), create)
        End Function
    End Class

    Public Class ApplicationObjectEvents
        Public Event OnEndExecution(PartProg As PartProgram, TerminationType As Integer)
        Friend Sub RaiseEndExecution(part As PartProgram, terminationType As Integer)
            RaiseEvent OnEndExecution(part, terminationType)
        End Sub
    End Class

    Public Class PartPrograms
        Public ReadOnly Property Count As Integer
            Get
                Return StandIn.OpenParts.Count
            End Get
        End Property
        Public Function Item(name As String) As PartProgram
            Return StandIn.OpenParts.FirstOrDefault(Function(p) p.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Sub CloseAll()
            StandIn.OpenParts.Clear()
            StandIn.ActivePart = Nothing
        End Sub
        Public Function Open(fileName As String, machine As String) As PartProgram
            If Not File.Exists(fileName) Then Return Nothing
            Dim part As New PartProgram(fileName)
            part.Load(File.ReadAllLines(fileName))
            Return Activate(part)
        End Function
        ''' <summary>
        ''' Units and machine are ignored, whereas PC-DMIS creates the routine in the given units.
        ''' Here the new routine holds only a probe load and a T1A0B0 tip selection, and it is
        ''' written to disk at once.
        ''' </summary>
        Public Function Add(fileName As String, units As UNITTYPE, machine As String, probeFile As String) As PartProgram
            Dim part As New PartProgram(fileName)
            part.Load({$"GET_PROBE_DATA|FILE_NAME.0={probeFile}", "SET_ACTIVE_TIP|REF_ID.0=T1A0B0"})
            part.Save(fileName)
            Return Activate(part)
        End Function
        Private Function Activate(part As PartProgram) As PartProgram
            StandIn.OpenParts.Add(part)
            StandIn.ActivePart = part
            Return part
        End Function
    End Class

    Public Class Machine
        Public ReadOnly Property DriverVersion As String
            Get
                Return StandIn.GetSetting("StandIn", "DriverVersion")
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return StandIn.GetSetting("StandIn", "MachineName")
            End Get
        End Property
    End Class

    Public Class PartProgram
        Friend ReadOnly Lines As New List(Of CommandData)
        Friend InsertAt As Integer = -1
        Public ReadOnly Property FullName As String
        Public ReadOnly Property ActiveMachine As New Machine
        Public ReadOnly Property Commands As Commands
        Public ReadOnly Property ExecutionWasCancelled As Boolean

        Friend Sub New(fileName As String)
            FullName = Path.GetFullPath(fileName)
            Commands = New Commands(Me)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(FullName)
            End Get
        End Property

        Public ReadOnly Property Probes As Probes
            Get
                Return New Probes(StandIn.ReadProbes())
            End Get
        End Property

        Friend Sub Load(text As IEnumerable(Of String))
            Lines.Clear()
            For Each line In text.Where(Function(l) l.Trim().Length > 0)
                Lines.Add(CommandData.Parse(line))
            Next
        End Sub

        Friend Sub Save(fileName As String)
            File.WriteAllLines(fileName, Lines.Select(Function(c) c.ToString()))
        End Sub

        Public Function GetAvailableSchemasForSaveAs(current As Boolean) As Object
            Return New String() {StandIn.GetSetting("StandIn", "VersionString")}
        End Function

        Public Function SaveAs3(fileName As String, schema As Object, saveCopy As Boolean) As Boolean
            Save(fileName)
            Return True
        End Function

        ''' <summary>
        ''' Empty here, while PC-DMIS refreshes the part program's display.
        ''' </summary>
        Public Sub RefreshPart()
        End Sub

        Public Function Close() As Boolean
            StandIn.OpenParts.Remove(Me)
            If StandIn.ActivePart Is Me Then StandIn.ActivePart = StandIn.OpenParts.LastOrDefault()
            Return True
        End Function

        Public Function Quit() As Boolean
            Return Close()
        End Function

        ''' <summary>
        ''' Runs the routine's own commands in the background, then raises OnEndExecution on the
        ''' application's events object. Assignments set variables, the FILE commands write text files
        ''' (relative names beside the routine) and SAVE_ALIGNMENT stores an alignment file.
        ''' </summary>
        Public Function AsyncExecute() As Boolean
            ' Only ASSIGNMENT, the three FILE commands and SAVE_ALIGNMENT have an effect; every
            ' other command, measurement included, is skipped. A cancel comes only from the cancel
            ' marker file, which is checked once before the first command.
            Task.Run(Sub() Execute())
            Return True
        End Function

        Private Sub Execute()
            Thread.Sleep(100)
            _ExecutionWasCancelled = StandIn.CancelRequested()
            If Not ExecutionWasCancelled Then
                Dim variables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim writer As StreamWriter = Nothing
                Dim folder = Path.GetDirectoryName(FullName)
                Try
                    For Each cmd In Lines.ToList()
                        Select Case cmd.Type
                            Case OBTYPE.ASSIGNMENT
                                variables(cmd.Value("LEFT")) = Evaluate(cmd.Value("RIGHT"), variables)
                            Case OBTYPE.FILE_OPEN
                                writer?.Dispose()
                                writer = New StreamWriter(Path.Combine(folder, Expand(cmd.Value("FILE_NAME.0"), variables)), False)
                            Case OBTYPE.FILE_WRITELINE
                                writer?.WriteLine(Expand(cmd.Value("TEXT"), variables))
                            Case OBTYPE.FILE_CLOSE
                                writer?.Dispose()
                                writer = Nothing
                            Case OBTYPE.SAVE_ALIGNMENT
                                Dim alignments = StandIn.GetSetting("Option", "RecallAlignUserSearchDirectory")
                                Directory.CreateDirectory(alignments)
                                File.WriteAllText(Path.Combine(alignments, Expand(cmd.Value("FILE_NAME.0"), variables) & ".ALN"), $"ALIGNMENT {Name} {Date.Now:s}")
                        End Select
                    Next
                Finally
                    writer?.Dispose()
                End Try
            End If
            StandIn.Events.RaiseEndExecution(Me, If(ExecutionWasCancelled, 1, 0))
        End Sub

        Private Shared Function Evaluate(expression As String, variables As Dictionary(Of String, String)) As String
            Dim text = If(expression, "").Trim()
            If text.Length >= 2 AndAlso text.StartsWith("""") AndAlso text.EndsWith("""") Then Return text.Substring(1, text.Length - 2)
            Dim value As String = Nothing
            If variables.TryGetValue(text, value) Then Return value
            Return text
        End Function

        Private Shared Function Expand(template As String, variables As Dictionary(Of String, String)) As String
            Dim text = If(template, "")
            For Each variable In variables
                text = text.Replace("{" & variable.Key & "}", variable.Value)
            Next
            Return text
        End Function
    End Class

    ''' <summary>One line of a part program.</summary>
    Friend Class CommandData
        Public Type As OBTYPE
        Public ID As String = ""
        Public ReadOnly Fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Function Value(key As String) As String
            Dim text As String = Nothing
            Return If(Fields.TryGetValue(key, text), text, Nothing)
        End Function

        Public Shared Function Parse(line As String) As CommandData
            Dim parts = line.Trim().Split("|"c)
            Dim head = parts(0).Split("#"c)
            Dim cmd As New CommandData With {.ID = If(head.Length > 1, head(1), "")}
            If Not [Enum].TryParse(head(0), True, cmd.Type) Then cmd.Type = OBTYPE.UNKNOWN
            For Each field In parts.Skip(1)
                Dim pos = field.IndexOf("="c)
                If pos > 0 Then cmd.Fields(field.Substring(0, pos)) = field.Substring(pos + 1)
            Next
            Return cmd
        End Function

        Public Overrides Function ToString() As String
            Return Type.ToString() & If(ID <> "", "#" & ID, "") & String.Concat(Fields.Select(Function(f) $"|{f.Key}={f.Value}"))
        End Function
    End Class

    Public Class Commands
        Private ReadOnly part As PartProgram

        Friend Sub New(owner As PartProgram)
            part = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return part.Lines.Count
            End Get
        End Property

        ''' <summary>By position, counted from 1, or by command ID; Nothing when there is none.</summary>
        Public Function Item(index As Object) As Command
            Dim data As CommandData
            If TypeOf index Is String Then
                data = part.Lines.FirstOrDefault(Function(c) c.ID.Equals(CStr(index), StringComparison.OrdinalIgnoreCase))
            Else
                Dim position = CInt(index)
                data = If(position >= 1 AndAlso position <= part.Lines.Count, part.Lines(position - 1), Nothing)
            End If
            Return If(data Is Nothing, Nothing, New Command(part, data))
        End Function

        Public Function InsertionPointAfter(cmd As Command) As Boolean
            part.InsertAt = part.Lines.IndexOf(cmd.Data) + 1
            Return True
        End Function

        Public Function Add(type As OBTYPE, refresh As Boolean) As Command
            Dim data As New CommandData With {.Type = type}
            If part.InsertAt < 0 OrElse part.InsertAt > part.Lines.Count Then
                part.Lines.Add(data)
            Else
                part.Lines.Insert(part.InsertAt, data)
                part.InsertAt += 1
            End If
            Return New Command(part, data)
        End Function
    End Class

    Public Class Command
        Private ReadOnly part As PartProgram
        Friend Data As CommandData

        Friend Sub New(owner As PartProgram, item As CommandData)
            part = owner
            Data = item
        End Sub

        Public ReadOnly Property Type As OBTYPE
            Get
                Return Data.Type
            End Get
        End Property
        Public ReadOnly Property ID As String
            Get
                Return Data.ID
            End Get
        End Property
        ''' <summary>
        ''' True only for ASSIGNMENT here, whereas PC-DMIS also reports other flow-control commands
        ''' such as IF and GOTO as flow control.
        ''' </summary>
        Public ReadOnly Property IsFlowControl As Boolean
            Get
                Return Data.Type = OBTYPE.ASSIGNMENT
            End Get
        End Property
        Public ReadOnly Property IsLoadProbe As Boolean
            Get
                Return Data.Type = OBTYPE.GET_PROBE_DATA
            End Get
        End Property
        Public ReadOnly Property IsTempComp As Boolean
            Get
                Return Data.Type = OBTYPE.TEMP_COMP_ORIGIN
            End Get
        End Property
        Public ReadOnly Property FlowControlCommand As FlowControlCmd
            Get
                Return If(IsFlowControl, New FlowControlCmd(Data), Nothing)
            End Get
        End Property

        Public Function GetText(field As ENUM_FIELD_TYPES, index As Integer) As String
            Return If(Data.Value($"{field}.{index}"), "")
        End Function
        Public Function PutText(text As String, field As ENUM_FIELD_TYPES, index As Integer) As Boolean
            Data.Fields($"{field}.{index}") = text
            Return True
        End Function
        Public Function GetToggleValue(field As ENUM_FIELD_TYPES, Optional index As Integer = 0) As Integer
            Dim value As Integer
            Integer.TryParse(Data.Value($"{field}.{index}"), value)
            Return value
        End Function
        Public Function SetToggleString(value As String, field As ENUM_FIELD_TYPES, index As Integer) As Boolean
            Return PutText(value, field, index)
        End Function

        Public Function Remove() As Boolean
            Return part.Lines.Remove(Data)
        End Function
        ''' <summary>
        ''' Does nothing here, while PC-DMIS redraws the command in its edit window.
        ''' </summary>
        Public Function ReDraw() As Boolean
            Return True
        End Function
        ''' <summary>Moves this command object on to the following command of the routine.</summary>
        Public Function [Next]() As Boolean
            Dim position = part.Lines.IndexOf(Data) + 1
            If position <= 0 OrElse position >= part.Lines.Count Then Return False
            Data = part.Lines(position)
            Return True
        End Function
    End Class

    Public Class FlowControlCmd
        Private ReadOnly data As CommandData

        Friend Sub New(item As CommandData)
            data = item
        End Sub

        Public Function GetLeftSideOfExpression() As String
            Return data.Value("LEFT")
        End Function
        Public Function SetRightSideOfAssignment(expression As String) As Boolean
            data.Fields("RIGHT") = expression
            Return True
        End Function
    End Class

    Public Class Probes
        Private ReadOnly items As List(Of probe)
        Public Property Visible As Boolean

        Friend Sub New(files As List(Of KeyValuePair(Of String, List(Of String()))))
            items = files.Select(Function(f) CType(New ProbeFile(f.Key, f.Value), probe)).ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Public Function Item(index As Integer) As probe
            Return items(index - 1)
        End Function
    End Class

    ''' <summary>An interface, as in COM, so that a command the program takes for a probe converts.</summary>
    Public Interface probe
        ReadOnly Property Name As String
        ReadOnly Property Tips As Tips
    End Interface

    Friend Class ProbeFile
        Implements probe
        Public ReadOnly Property Name As String Implements probe.Name
        Public ReadOnly Property Tips As Tips Implements probe.Tips

        Friend Sub New(probeName As String, tipLines As List(Of String()))
            Name = probeName
            Tips = New Tips(tipLines.Select(Function(t) New Tip(t(0), t(1), t(2))).ToList())
        End Sub
    End Class

    Public Class Tips
        Private ReadOnly items As List(Of Tip)

        Friend Sub New(list As List(Of Tip))
            items = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Public Function Item(index As Integer) As Tip
            Return items(index - 1)
        End Function
    End Class

    Public Class Tip
        Public ReadOnly Property ID As String
        Public ReadOnly Property Diam As Double
        Public ReadOnly Property Nickname As String

        Friend Sub New(tipId As String, diameter As String, nick As String)
            ID = tipId
            Dim value As Double
            Double.TryParse(diameter, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value)
            Diam = value
            Nickname = nick
        End Sub
    End Class

    ''' <summary>Only declared: the program releases it but never reads it.</summary>
    Public Class FeatCmd
    End Class

End Namespace
