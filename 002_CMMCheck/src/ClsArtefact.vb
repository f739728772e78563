''' <summary>
''' Plain data holders for calibration artefacts: sphere, ring, Sph1Rt, Sph2Rt and a gauge with its
''' lengths, plus an ArtefactItem pairing a type, name and serial number with a file path. Sphere,
''' Ring, Sph1Rt and Sph2Rt share the same five properties and the same ToString, so a list bound to
''' them shows serial number and calibrated diameter, e.g. "S123 - 25.0004". Apart from ToString and
''' a few defaults, the classes hold no logic.
''' </summary>
Public Class Sphere

    Sub New()

    End Sub

    Property SNo As String
    Property CalDate As String
    Property CalDiam As Double
    Property Form As Double
    Property Alpha As Double

    Overrides Function ToString() As String
        Return $"{SNo} - {CalDiam}"
    End Function

End Class

Public Class Ring

    Sub New()

    End Sub

    Property SNo As String
    Property CalDate As String
    Property CalDiam As Double
    Property Form As Double
    Property Alpha As Double

    Overrides Function ToString() As String
        Return $"{SNo} - {CalDiam}"
    End Function

End Class

Public Class Sph1Rt

    Sub New()

    End Sub

    Property SNo As String
    Property CalDate As String
    Property CalDiam As Double
    Property Form As Double
    Property Alpha As Double

    Overrides Function ToString() As String
        Return $"{SNo} - {CalDiam}"
    End Function

End Class

Public Class Sph2Rt

    Sub New()

    End Sub

    Property SNo As String
    Property CalDate As String
    Property CalDiam As Double
    Property Form As Double
    Property Alpha As Double

    Overrides Function ToString() As String
        Return $"{SNo} - {CalDiam}"
    End Function

End Class

Public Class Gauge

    Sub New()

    End Sub

    Property SNo As String
    Property CalDate As String
    Property Alpha As Double
    ''' <summary>
    ''' Defaults to Steel until set; ToString shows it next to the serial number.
    ''' </summary>
    Property Material As String = "Steel"
    ''' <summary>
    ''' BindingList raises list-changed events on add, remove or reset, so a bound grid follows
    ''' edits; each Gauge starts with its own empty list.
    ''' </summary>
    Property Lengths As New System.ComponentModel.BindingList(Of GaugeLengths)

    Overrides Function ToString() As String
        Return $"{SNo} - {Material}"
    End Function

End Class

Public Class GaugeLengths

    Sub New()

    End Sub

    Property NomLen As Integer
    Property CalLen As Double
    Property Selected As Boolean

    Overrides Function ToString() As String
        ' Selected is printed as well, e.g. "50 - 50.0002 - True".
        Return $"{NomLen} - {CalLen} - {Selected}"
    End Function

End Class

Public Class ArtefactItem

    Sub New()

    End Sub

    Property Type As String
    Property Name As String
    Property SNo As String
    Property File As String

    Overrides Function ToString() As String
        Return $"{Type} - {Name} - {SNo}"
    End Function

End Class
