''' <summary>
''' Holds the fixed text labels that name each output value, grouped by what was measured: sphere
''' single-point and scan results, ring results, step gauge distances and extremes, sphere A/B and
''' multi-probe positions and rotary table identity, plus run details such as machine, software
''' version, temperature and date. Every member is Shared ReadOnly, so the labels are read straight
''' off the type and an instance of the structure carries no data. Being ReadOnly rather than Const,
''' their values are read at run time instead of being copied into code that refers to them.
''' </summary>
Public Structure OutputLabels
    ''' <summary>
    ''' The labels from here to the part program name identify the artefact, machine, sensor and
    ''' software rather than a measured result.
    ''' </summary>
    Public Shared ReadOnly tArtefactType As String = "ACC_Type"
    Public Shared ReadOnly tArtefactID As String = "ACC_SerialNumber"
    Public Shared ReadOnly tGaugeMaterial As String = "Gauge_Material"
    Public Shared ReadOnly tCmm As String = "CMM"
    Public Shared ReadOnly tProbeHeadType As String = "Probe_Head_Type"
    Public Shared ReadOnly tFwVersion As String = "Firmware_Version"
    Public Shared ReadOnly tTempCompMode As String = "TempComp_Mode"
    Public Shared ReadOnly tSoftwareVersion As String = "Software_Version"
    Public Shared ReadOnly tArtefactLocation As String = "Test_Specimen_Position"
    Public Shared ReadOnly tSensorType As String = "Sensor_Typ"
    ''' <summary>
    ''' Sphere results come in two forms: single-point probing (roundness, diameter) and scanning
    ''' (diameter, roundness, polar distances, time).
    ''' </summary>
    Public Shared ReadOnly tPftuRnd As String = "Sphere_Singlepoints_Roundness"
    Public Shared ReadOnly tPftuDia As String = "Sphere_Singlepoints_Diameter"
    Public Shared ReadOnly tThpDia As String = "Sphere_Scan_Diameter"
    ''' <summary>
    ''' Unlike most labels, this one and several below end in an underscore, so the text reads as
    ''' the start of a longer label rather than a complete one.
    ''' </summary>
    Public Shared ReadOnly tThpRnd As String = "Sphere_Scan_Roundness_Waves_"
    Public Shared ReadOnly tThpMin As String = "Sphere_Scan_MinimumDistance_Polar_Waves_"
    Public Shared ReadOnly tThpMax As String = "Sphere_Scan_MaximumDistance_Polar_Waves_"
    Public Shared ReadOnly tThpTim As String = "Sphere_Scan_Time"
    ''' <summary>
    ''' X, Y and Z locations come in triplets of this form, one triplet per artefact or artefact
    ''' point.
    ''' </summary>
    Public Shared ReadOnly tSphXLoc As String = "X-WertLoc_Sphere"
    Public Shared ReadOnly tSphYLoc As String = "Y-WertLoc_Sphere"
    Public Shared ReadOnly tSphZLoc As String = "Z-WertLoc_Sphere"
    ''' <summary>
    ''' Ring results mirror the sphere ones: single-point roundness and diameter, then scan
    ''' roundness and diameter.
    ''' </summary>
    Public Shared ReadOnly tRONtPRnd As String = "Ring_Singlepoints_Roundness"
    Public Shared ReadOnly tRONtPDia As String = "Ring_Singlepoints_Diameter"
    Public Shared ReadOnly tRONtSRnd As String = "Ring_Scan_Roundness_Waves_"
    Public Shared ReadOnly tRONtSDia As String = "Ring_Scan_Diameter_Waves_"
    Public Shared ReadOnly tRingXLoc As String = "X-WertLoc_Ring"
    Public Shared ReadOnly tRingYLoc As String = "Y-WertLoc_Ring"
    Public Shared ReadOnly tRingZLoc As String = "Z-WertLoc_Ring"
    ''' <summary>
    ''' Step gauge values cover the distances, the positions of the first and last points, and the
    ''' min, max and range labels below.
    ''' </summary>
    Public Shared ReadOnly tGaugeStr As String = "StepGauge_Dist_cart_"
    Public Shared ReadOnly tGaugeStartXLoc As String = "X-WertLoc_StepGauge_FirstPoint"
    Public Shared ReadOnly tGaugeStartYLoc As String = "Y-WertLoc_StepGauge_FirstPoint"
    Public Shared ReadOnly tGaugeStartZLoc As String = "Z-WertLoc_StepGauge_FirstPoint"
    Public Shared ReadOnly tGaugeEndXLoc As String = "X-WertLoc_StepGauge_LastPoint"
    Public Shared ReadOnly tGaugeEndYLoc As String = "Y-WertLoc_StepGauge_LastPoint"
    Public Shared ReadOnly tGaugeEndZLoc As String = "Z-WertLoc_StepGauge_LastPoint"
    Public Shared ReadOnly tGaugeMin As String = "StepGauge_Min_"
    Public Shared ReadOnly tGaugeMax As String = "StepGauge_Max_"
    Public Shared ReadOnly tGaugeRange As String = "StepGauge_Range_"
    ''' <summary>
    ''' Radial, tangential and axial labels for the sphere, followed by the locations of spheres A
    ''' and B.
    ''' </summary>
    Public Shared ReadOnly tFr As String = "FR_Radial_Sphere"
    Public Shared ReadOnly tFt As String = "FT_Tangential_Sphere"
    Public Shared ReadOnly tFa As String = "FA_Axial_Sphere"
    Public Shared ReadOnly tSphAXLoc As String = "X-WertLoc_SphereA"
    Public Shared ReadOnly tSphAYLoc As String = "Y-WertLoc_SphereA"
    Public Shared ReadOnly tSphAZLoc As String = "Z-WertLoc_SphereA"
    Public Shared ReadOnly tSphBXLoc As String = "X-WertLoc_SphereB"
    Public Shared ReadOnly tSphBYLoc As String = "Y-WertLoc_SphereB"
    Public Shared ReadOnly tSphBZLoc As String = "Z-WertLoc_SphereB"
    ''' <summary>
    ''' Rotary table type and serial number.
    ''' </summary>
    Public Shared ReadOnly tRtTyp As String = "RotaryTable_Typ"
    Public Shared ReadOnly tRtSN As String = "RotaryTable_SN"
    ''' <summary>
    ''' The only label that begins with an underscore rather than ending with one.
    ''' </summary>
    Public Shared ReadOnly tProbeMpDiam As String = "_Diameter_MultiProbe"
    Public Shared ReadOnly tPFTJ As String = "PFTj"
    Public Shared ReadOnly tPSTJ As String = "PSTj"
    Public Shared ReadOnly tPLTJ As String = "PLTj"
    Public Shared ReadOnly tMpXLoc As String = "X-WertLoc_SphereMultiProbe"
    Public Shared ReadOnly tMpYLoc As String = "Y-WertLoc_SphereMultiProbe"
    Public Shared ReadOnly tMpZLoc As String = "Z-WertLoc_SphereMultiProbe"
    ''' <summary>
    ''' Probe diameter, part temperature and exponential coefficient also end in an underscore.
    ''' </summary>
    Public Shared ReadOnly tProbeDiameter As String = "Probe_Diameter_"
    Public Shared ReadOnly tPTemperature As String = "Part_Temperature_"
    Public Shared ReadOnly tScanningTime As String = "Scanning_Time"
    Public Shared ReadOnly tPartProgramName As String = "Part_Program_Name"
    Public Shared ReadOnly tExpCoef As String = "Exponential_Coefficient_"
    ''' <summary>
    ''' Last label, covering the date and time of the run.
    ''' </summary>
    Public Shared ReadOnly tDateTime As String = "Date_and_Time"

End Structure
