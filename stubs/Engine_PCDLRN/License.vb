' Stand-in for the maker's licence library (Engine_PCDLRN.License). It always refuses: no licence
' file, key, setting or date makes ReadLicenseOrLicenseRequestFile answer valid.
Imports System.Drawing
Imports System.Windows.Forms

Public Class License

    Public Function ReadLicenseOrLicenseRequestFile(infos As MSGBoxComments_ApplicationInformations) As LicenseInfos
        Return New LicenseInfos
    End Function

    ''' <summary>Shows the licence information, which for the refused licence is empty.</summary>
    Public Function ShowLicenseInformations(infos As MSGBoxComments_ApplicationInformations) As Boolean
        Dim licence = ReadLicenseOrLicenseRequestFile(infos)
        Dim text = String.Join(Environment.NewLine, {infos?.CommentItIsNotALicenseFile, "",
            $"Valid: {licence.Valid}", $"Customer: {licence.CustomerName}", $"Plant: {licence.Plant}",
            $"Order: {licence.OrderNumber}", $"Expiry: {licence.ExpiryDate}"})
        MessageBox.Show(infos?.MainForm, text, infos?.CommentTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return licence.Valid
    End Function

    Public Class LicenseInfos
        Public Property Valid As Boolean
        Public Property CustomerName As String = ""
        Public Property Plant As String = ""
        Public Property DongleID As String = ""
        Public Property OrderNumber As String = ""
        Public Property Version As String = ""
        Public Property Volume As String = ""
        Public Property Type As String = ""
        Public Property ExpiryDate As String = ""
    End Class

    Public Class WindowPosition
        Public Property Top As Integer
        Public Property Left As Integer
    End Class

    Public Class LicenseLanguageStrings
        Public Property Lizenz1 As String
        Public Property Lizenz2 As String
        Public Property Lizenz3 As String
        Public Property LicenseRequest1 As String
        Public Property LicenseRequest2 As String
        Public Property LicenseRequest3 As String
        Public Property LicenseRequest4 As String
        Public Property LicenseRequest5 As String
        Public Property LicenseRequest6 As String
        Public Property LicenseRequest7 As String
        Public Property LicenseRequest8 As String
        Public Property LicenseRequest9 As String
        Public Property LicenseRequest10 As String
        Public Property LicenseRequest11 As String
        Public Property LicenseRequest12 As String
        Public Property LicenseRequest13 As String
        Public Property LicenseRequest14 As String
        Public Property LicenseRequest15 As String
        Public Property LicenseRequest16 As String
        Public Property LicenseRequest17 As String
        Public Property AdditionalOptions As List(Of String)
        Public Property InfoUeber0 As String
        Public Property InfoUeber1 As String
        Public Property InfoUeber2 As String
        Public Property InfoUeber3 As String
        Public Property InfoUeber4 As String
        Public Property InfoUeber5 As String
        Public Property InfoUeber6 As String
        Public Property InfoUeber7 As String
        Public Property InfoUeber8 As String
        Public Property InfoUeber9 As String
        Public Property InfoUeber10 As String
        Public Property InfoUeber11 As String
        Public Property InfoUeber12 As String
        Public Property InfoUeber13 As String
        Public Property InfoUeber14 As String
        Public Property InfoUeber15 As String
        Public Property InfoUeber16 As String
        Public Property InfoUeber17 As String
        Public Property InfoUeber18 As String
        Public Property InfoUeber19 As String
        Public Property InfoUeber20 As String
        Public Property InfoUeber21 As String
        Public Property InfoUeber22 As String
        Public Property InfoUeber23 As String
        Public Property InfoUeber24 As String
        Public Property InfoUeber25 As String
        Public Property InfoUeberIsBETAVersion As Boolean
        Public Property InfoUeberUsedCPU As String
    End Class

    Public Class MSGBoxComments_ApplicationInformations
        Public Property LicenseOrLicenseRequestFile As String
        Public Property CodeKeyForReadLicenseOrLicenseRequest As Integer
        Public Property ApplicationPath As String
        Public Property FolderAlleUserSettings As String
        Public Property DebugMode As Boolean
        Public Property SoftwareCodeKey As Integer
        Public Property ApplicationMajorVersion As Integer
        Public Property CommentApplicationMajorVersionIsHigherThanInLicense As String
        Public Property CommentExpiryDateExceeded As String
        Public Property CommentExpiryDateWillBeExceeded1 As String
        Public Property CommentExpiryDateWillBeExceeded2 As String
        Public Property CommentExpiryDateWillBeExceeded3 As String
        Public Property CommentExpiryDateIsExceeded As String
        Public Property CommentFalsePortlockID As String
        Public Property CommentFalseSoftwareCodeKey As String
        Public Property CommentTitle As String
        Public Property CommentItIsNotALicenseFile As String
        Public Property MSGBOXInfoPCDMISHasToBeStarted As String
        Public Property LanguageStrings As New LicenseLanguageStrings
        Public Property MainForm As Form
        Public Property LayoutOptionLight As Boolean
        Public Property PictureLogo As Image
        Public Property PictureAdditional As Image
        Public Property LogoImageLayout As ImageLayout
        Public Property AdditionalImageLayout As ImageLayout
        Public Property Window As New WindowPosition
    End Class

End Class
