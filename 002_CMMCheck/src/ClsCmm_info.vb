Public Class CMM

    Public Property CmmAttributes As CmmAttributes
    Public Property CmmMeasParam As CmmMeasParam
    Public Property CmmSpecification As CmmSpecification

    ''' <summary>
    ''' All three parts are created here so that ToString and property access work on a fresh
    ''' instance.
    ''' </summary>
    Public Sub New()
        Me.CmmAttributes = New CmmAttributes()
        Me.CmmMeasParam = New CmmMeasParam()
        Me.CmmSpecification = New CmmSpecification()
    End Sub

    Public Sub New(cmmAttributes As CmmAttributes, cmmMeasParam As CmmMeasParam, cmmSpecification As CmmSpecification)
        Me.CmmAttributes = New CmmAttributes()
        Me.CmmMeasParam = New CmmMeasParam()
        Me.CmmSpecification = New CmmSpecification()
        ' The passed objects are stored as given. A Nothing argument leaves that part Nothing, and
        ' ToString then throws if CmmAttributes is Nothing.
        Me.CmmAttributes = cmmAttributes
        Me.CmmMeasParam = cmmMeasParam
        Me.CmmSpecification = cmmSpecification
    End Sub

    Public Overrides Function ToString() As String
        Return $"{CmmAttributes.Type} - {CmmAttributes.SNo}"
    End Function

End Class

Public Class CmmAttributes

    Property Type As String
    Property Size As String
    Property SNo As String
    Property Sensor As String
    Property SensorSNo As String
    Property Senmation As Boolean
    Property SenmationSNo As String
    Property Damping As String
    Property [Interface] As String
    Property Firmware As String
    Property RotaryTable As String
    Property RotaryTableSNo As String
    Property GetCmmFromController As Boolean = True

    Public Overrides Function ToString() As String
        Return $"{Type} - {Size} - {[Interface]}"
    End Function

End Class

Public Class CmmMeasParam

    Property MoveSpeed As Integer = 100
    Property MeasSpeed As Integer = 2
    Property Prehit As Double = 1
    Property ScanSpeed As Double = 10
    Property ScanFilter As Integer = 50
    Property UseFly As Boolean = True

End Class

Public Class CmmSpecification

    ''' <summary>
    ''' Set when the instance is created. The month is not zero-padded, so the third month gives
    ''' year followed by "-3", not "-03".
    ''' </summary>
    Property SpecDate As String = [String].Concat(Year(DateTime.Now), "-", Month(DateTime.Now))
    Property SpecE0_A As Double = 1
    ''' <summary>
    ''' This limit is an Integer, unlike the other specification values.
    ''' </summary>
    Property SpecE0_K As Integer = 400
    Property SpecR0 As Double = 1
    Property SpecPftu As Double = 1
    Property SpecPftm As Double = 1
    Property SpecPstm As Double = 1
    Property SpecPltm As Double = 1
    Property SpecThp_F As Double = 1
    Property SpecThp_T As Integer = 40
    Property SpecRont As Double = 1
    Property SpecFr As Double = 1
    Property SpecFt As Double = 1
    Property SpecFa As Double = 1

End Class
