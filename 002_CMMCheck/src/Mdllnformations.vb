' Fills a license-settings object for the license library and its LicenseInfo/About dialog, then
' hands the same object back. The file name, fixed keys, version, message texts, localized
' strings, theme logo and artefact picture all go into it. SupportedPcdVersion derives the host
' version text that is inserted into about text 21 before the strings are copied. On any error the
' main function only reports it, so callers must expect Nothing instead of the filled object.
Imports System.ComponentModel
Imports Engine_PCDLRN.License

Module Mdllnformations

    ''' <summary>
    ''' Gibt alle Informationen an das Dialogfenster LicenseInfo weiter und legt alle Einstellungen fest
    ''' </summary>
    ''' <param name="infos">Informationen die weitergegeben werden sollen und Einstellungen die festgelegt werden sollen</param>
    ''' <returns>Alle Informationen für das Dialogfenster LicenseInfo</returns>
    Public Function AllLicenseInformations(ByRef infos As MSGBoxComments_ApplicationInformations) As MSGBoxComments_ApplicationInformations
        Try
            ' Computed first because about text 21 carries a "{0}" placeholder; when the version
            ' cannot be derived the placeholder is replaced by an empty string, not left in place.
            Dim pcdVersion As String = SupportedPcdVersion()
            Dim about21 As String = LngInfoAbout(21).Replace("{0}", pcdVersion)
            'lizenzdateinaamen
            infos.LicenseOrLicenseRequestFile = "PCDMIS_CMM_Check_license.dat"
            'Codekey um die Lizenzdatei zu entschlüsseln
            infos.CodeKeyForReadLicenseOrLicenseRequest = 100
            'Pfad des Programms
            infos.ApplicationPath = Application.StartupPath

            'gibt Software-interne Einstellungen weiter
            infos.FolderAlleUserSettings = App.WorkingPath

            'Pfade mit einem Backslash abschließen
            If Not infos.ApplicationPath.EndsWith("\"c) Then infos.ApplicationPath &= "\"
            ' Both folders must end in a backslash so the license library can append file names
            ' directly; the check avoids doubling an existing trailing backslash.
            If Not infos.FolderAlleUserSettings.EndsWith("\"c) Then infos.FolderAlleUserSettings &= "\"

            'Softwareversion (benötigt um zu sehen ob die Lizenz in ihrer Version mit der Software kompatibel ist)
            infos.DebugMode = DebugMode
            ' SoftwareCodeKey and CodeKeyForReadLicenseOrLicenseRequest are fixed constants that
            ' must match what the license files were built with; changing them makes existing
            ' licenses unreadable or rejected.
            infos.SoftwareCodeKey = 51172
            infos.ApplicationMajorVersion = LicenseVersion
            ' These English message texts are set directly rather than taken from the localized
            ' language arrays, so they show the same in every UI language.
            infos.CommentApplicationMajorVersionIsHigherThanInLicense = "The license you are Using Is Not matching To the product"
            infos.CommentExpiryDateExceeded = "Expiry Date Exceeded"
            infos.CommentExpiryDateWillBeExceeded1 = "The license will expire In "
            infos.CommentExpiryDateWillBeExceeded2 = " day(s)."
            infos.CommentExpiryDateWillBeExceeded3 = "Please contact your Hexagon partner To receive a New license."
            infos.CommentExpiryDateIsExceeded = "The license Is expire since "
            infos.CommentFalsePortlockID = "Portlock ID doesn't match to the license"
            infos.CommentFalseSoftwareCodeKey = "Wrong Software Code Key"

            'Titel für die Kommentare bei Lizenzfehlern
            infos.CommentTitle = My.Application.Info.AssemblyName

            'Nachricht wenn keine gültige Lizenzdatei vorliegt
            infos.CommentItIsNotALicenseFile = "It is not a license file"
            infos.MSGBOXInfoPCDMISHasToBeStarted = "PC-DMIS has to be started!"
            'Alle Informationen des Dialogfensters Über weitergeben

            '===============================================
            With infos.LanguageStrings
                ' License and request properties are numbered from 1 but read array indexes from
                ' 0, so Lizenz1 gets LngLicense(0) and LicenseRequest17 gets
                ' LngLicenseRequest(16); those arrays need at least 3 and 17 entries.
                .Lizenz1 = LngLicense(0)
                .Lizenz2 = LngLicense(1)
                .Lizenz3 = LngLicense(2)
                .LicenseRequest1 = LngLicenseRequest(0)
                .LicenseRequest2 = LngLicenseRequest(1)
                .LicenseRequest3 = LngLicenseRequest(2)
                .LicenseRequest4 = LngLicenseRequest(3)
                .LicenseRequest5 = LngLicenseRequest(4)
                .LicenseRequest6 = LngLicenseRequest(5)
                .LicenseRequest7 = LngLicenseRequest(6)
                .LicenseRequest8 = LngLicenseRequest(7)
                .LicenseRequest9 = LngLicenseRequest(8)
                .LicenseRequest10 = LngLicenseRequest(9)
                .LicenseRequest11 = LngLicenseRequest(10)
                .LicenseRequest12 = LngLicenseRequest(11)
                .LicenseRequest13 = LngLicenseRequest(12)
                .LicenseRequest14 = LngLicenseRequest(13)
                .LicenseRequest15 = LngLicenseRequest(14)
                .LicenseRequest16 = LngLicenseRequest(15)
                .LicenseRequest17 = LngLicenseRequest(16)
                .AdditionalOptions = App.AllOptions

                ' Unlike the license strings, InfoUeberN maps to LngInfoAbout(N) with the same
                ' number, so the array needs indexes 0 to 25.
                .InfoUeber0 = LngInfoAbout(0)
                .InfoUeber1 = LngInfoAbout(1)
                .InfoUeber2 = LngInfoAbout(2)
                .InfoUeber3 = LngInfoAbout(3)
                .InfoUeber4 = LngInfoAbout(4)
                .InfoUeber5 = LngInfoAbout(5)
                .InfoUeber6 = LngInfoAbout(6)
                .InfoUeber7 = LngInfoAbout(7)
                .InfoUeber8 = LngInfoAbout(8)
                .InfoUeber9 = LngInfoAbout(9)
                .InfoUeber10 = LngInfoAbout(10)
                .InfoUeber11 = LngInfoAbout(11)
                .InfoUeber12 = LngInfoAbout(12)
                .InfoUeber13 = LngInfoAbout(13)
                .InfoUeber14 = LngInfoAbout(14)
                .InfoUeber15 = LngInfoAbout(15)
                .InfoUeber16 = LngInfoAbout(16)
                .InfoUeber17 = LngInfoAbout(17)
                .InfoUeber18 = LngInfoAbout(18)
                .InfoUeber19 = LngInfoAbout(19)
                .InfoUeber20 = LngInfoAbout(20)
                ' Entry 21 uses the copy with the version already substituted, not the raw array
                ' text.
                .InfoUeber21 = about21
                .InfoUeber22 = LngInfoAbout(22)
                .InfoUeber23 = LngInfoAbout(23)
                .InfoUeber24 = LngInfoAbout(24)
                .InfoUeber25 = LngInfoAbout(25)
                .InfoUeberIsBETAVersion = App.IsBeta
                .InfoUeberUsedCPU = App.UsedCPU

            End With

            'Mainform dem die Einstellungen zugewiesen werden
            infos.MainForm = FrmFirst

            'Theme auswählen(Icons, Farben)
            If My.Settings.ThemeLight = True Then
                ' A light layout gets the black logo and a dark layout gets the white one, so the
                ' logo stays visible against the background.
                infos.LayoutOptionLight = True
                infos.PictureLogo = My.Resources.LogoBlack
            Else
                infos.LayoutOptionLight = False
                infos.PictureLogo = My.Resources.LogoWhite
            End If

            'PNG-Bild für die Grafik in der Infobox
            Dim optionalDevice As String = AppSettings.AppGeneral.UsedArtefact.Type
            ' The first Case that evaluates to True wins. If the artefact type is Nothing, the ?.
            ' comparisons yield Nothing, no Case matches, and the steel picture is used.
            Select Case True
                ' Matching ignores case, so an artefact type "io360l" matches an option stored as
                ' "IO360L".
                Case optionalDevice?.Equals(App.AllOptions(1), StringComparison.OrdinalIgnoreCase)
                    infos.PictureAdditional = My.Resources.IO360L_XZ
                Case optionalDevice?.Equals(App.AllOptions(2), StringComparison.OrdinalIgnoreCase)
                    infos.PictureAdditional = My.Resources.IO360M_XZ
                Case Else
                    infos.PictureAdditional = My.Resources.SteelXZ
            End Select

            'Logo Bildposition
            infos.LogoImageLayout = ImageLayout.Zoom

            infos.AdditionalImageLayout = ImageLayout.Zoom

            'Position des Dialogfensters Über [wird vom Mainform festgelegt]
            infos.Window.Top = 0
            infos.Window.Left = 0

            Return infos

        Catch ex As Exception
            ' After reporting, execution falls out of the function and the caller receives
            ' Nothing.
            WriteErrorMessage(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Converts the leading "release.build" pair of AppVersion into a shifted version text. It
    ''' returns an empty string for every malformed input instead of throwing.
    ''' </summary>
    Private Function SupportedPcdVersion() As String
        Try
            Dim versionInfos As String() = AppVersion.Split("."c)
            ' At least two dot-separated parts are required; further parts such as a revision are
            ' ignored.
            If versionInfos.Length < 2 Then Return String.Empty

            Dim pcdmisReleaseNumber As Integer
            If Not Integer.TryParse(versionInfos(0), pcdmisReleaseNumber) Then Return String.Empty

            Dim pcdmisBuildNumber As Integer
            ' Both parts must be plain integers, so a version like "8.4b" yields an empty string.
            If Not Integer.TryParse(versionInfos(1), pcdmisBuildNumber) Then Return String.Empty

            ' Only the release number is shifted. For example, AppVersion "8.4.2" splits into 8
            ' and 4, 8 - 3 = 5, and the result is "5.4".
            Dim correctedPcdmisReleaseNumber As Integer = pcdmisReleaseNumber - 3
            Return $"{correctedPcdmisReleaseNumber}.{pcdmisBuildNumber}"
        Catch
            ' Covers any unexpected failure, such as an exception while reading AppVersion, so the
            ' About text never breaks the dialog setup.
            Return String.Empty
        End Try
    End Function

End Module
