''' <summary>
''' Distinguishes six test kinds; values run from BASE at zero to RT at five.
''' </summary>
Public Enum TestType
    [BASE]
    [SPH]
    [RING]
    [GAUGE]
    [MP]
    [RT]
End Enum
