' Stand-in for the maker's helper library Engine: CultureInfo.SetCulture switches the culture of the
' calling thread.
Public Class CultureInfo
    Public Function SetCulture(workingPath As String, cultureName As String) As Globalization.CultureInfo
        Dim culture As New Globalization.CultureInfo(cultureName)
        Threading.Thread.CurrentThread.CurrentCulture = culture
        Return culture
    End Function
End Class
