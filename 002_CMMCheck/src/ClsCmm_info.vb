''' <summary>
''' Bundles a CMM's attributes, measurement parameters and specification. The parameterless
''' constructor gives each part a fresh instance, while the three-argument one keeps the objects
''' passed in. ToString reads Type and SNo from CmmAttributes, so that part must be set.
''' </summary>
Public Class CMM

    Public Property CmmAttributes As CmmAttributes
    Public Property CmmMeasParam As CmmMeasParam
    Public Property CmmSpecification As CmmSpecification

    Public Sub New()
        Me.CmmAttributes = New CmmAttributes()
        Me.CmmMeasParam = New CmmMeasParam()
        Me.CmmSpecification = New CmmSpecification()
    End Sub

    Public Sub New(cmmAttributes As CmmAttributes, cmmMeasParam As CmmMeasParam, cmmSpecification As CmmSpecification)
        Me.CmmAttributes = New CmmAttributes()
        Me.CmmMeasParam = New CmmMeasParam()
        Me.CmmSpecification = New CmmSpecification()
        Me.CmmAttributes = cmmAttributes
        Me.CmmMeasParam = cmmMeasParam
        Me.CmmSpecification = cmmSpecification
    End Sub

    Public Overrides Function ToString() As String
        Return $"{CmmAttributes.Type} - {CmmAttributes.SNo}"
    End Function

End Class
