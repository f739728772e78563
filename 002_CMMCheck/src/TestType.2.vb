''' <summary>
''' Numbered kinds of test, from base through rotary table.
''' </summary>
Public Enum TestType
    BASE = 0
    SPH = 1
    RING = 2
    GAUGE = 3
    MP = 4
    RT = 5
End Enum
