''' <summary>
''' Plain data holders for one measuring machine. CmmAttributes identifies it, CmmMeasParam holds
''' movement and scan settings, and CmmSpecification holds tolerance figures that
''' ClsSpecificationCheck fills from a machine file.
''' </summary>
Public Class CmmAttributes
#Region "Option Machine"
    Public Property Type As String
    Public Property Size As String
    Public Property SNo As String
    Public Property Sensor As String
    Public Property SensorSNo As String
    Public Property Senmation As Boolean
    Public Property SenmationSNo As String
    Public Property Damping As String
    Public Property [Interface] As String
    Public Property Controller As String
    Public Property Firmware As String
    Public Property RotaryTable As String
    Public Property RotaryTableSNo As String
    Public Property GetCmmFromController As Boolean = False
#End Region

    ''' <summary>
    ''' Joins four fields with " - ". Unset fields appear as empty text between the separators.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return $"{Type} - {Size} - {[Interface]} - {Controller}"
    End Function
End Class

Public Class CmmMeasParam
#Region "Move- and Measurement Speed"
    Public Property MoveSpeed As Integer = 100
    Public Property MeasSpeed As Integer = 2
    Public Property Prehit As Double = 1
    Public Property ScanSpeed As Double = 10
    Public Property ScanFilter As Integer = 50
#End Region

#Region "Other settings"
    Public Property UseFly As Boolean = True
#End Region

End Class

Public Class CmmSpecification
    ''' <summary>
    ''' Defaults to the current year and unpadded month, so month 3 of year Y gives "Y-3".
    ''' ClsSpecificationCheck instead always writes month 1.
    ''' </summary>
    Public Property SpecDate As String = (Year(Date.Now) & "-" & Month(Date.Now))
    ''' <summary>
    ''' The defaults of 1, 400 and 40 equal the fallbacks ClsSpecificationCheck passes. There,
    ''' though, tolerance values are also multiplied by 1000.
    ''' </summary>
    Public Property SpecE0_A As Double = 1
    Public Property SpecE0_K As Integer = 400
    Public Property SpecR0 As Double = 1
    Public Property SpecPftu As Double = 1
    Public Property SpecPftm As Double = 1
    Public Property SpecPstm As Double = 1
    Public Property SpecPltm As Double = 1
    Public Property SpecThp_F As Double = 1
    Public Property SpecThp_T As Integer = 40
    Public Property SpecRont As Double = 1
    Public Property SpecFr As Double = 1
    Public Property SpecFt As Double = 1
    Public Property SpecFa As Double = 1

End Class
