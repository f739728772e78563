' Checks for a newer release in the background and, if there is one, shows a hidden update notice
' with the version filled in. CheckUpdateAsync runs the check on a pool thread, stores the result
' on the updater and hands the display to ShowUpdateAvailable on the UI thread. Both methods log
' errors instead of throwing them.
Imports System.Windows.Forms

Friend Module MdlUpdater

    ''' <summary>Zeigt den Update-Hinweis.</summary>
    Public Sub ShowUpdateAvailable(ByVal updater As LORROTIX.Updater, lbUpdate As Label, ByVal tlpUpdate As Control)
        Try
            If updater Is Nothing OrElse updater.DownloadVersion Is Nothing Then Return

            Dim versionString = updater.DownloadVersion.ToString()
            Dim dotIndex = versionString.IndexOf("."c)
            ' Drops everything up to and including the first dot, so "2.4.1" shows as "4.1"; a
            ' version with no dot is shown in full.
            Dim versionToDisplay = If(dotIndex >= 0, versionString.Substring(dotIndex + 1), versionString)

            If lbUpdate IsNot Nothing Then
                ' Only a "{0}" still in the label text is replaced, so a second call leaves the
                ' text unchanged.
                lbUpdate.Text = lbUpdate.Text.Replace("{0}", versionToDisplay)
            End If
            If tlpUpdate IsNot Nothing Then
                tlpUpdate.Visible = True
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try
    End Sub

    ''' <summary>Prüft auf Update im Hintergrund (kein UI-Thread) und zeigt Ergebnis UI-gesichert an.</summary>
    Public Async Function CheckUpdateAsync(owner As Form, lbUpdate As Label, tlpUpdate As Control) As Task(Of LORROTIX.Updater)

        Dim updater As LORROTIX.Updater = Nothing

        Try
            Dim updaterUrl = String.Format("{0}/{1}", "https://downloads.vendor.example/PC-DMIS_Solution_Modules", "PC-DMIS_CMM-CHECK")
            If Not String.IsNullOrEmpty(My.Settings.UpdateUrl) Then updaterUrl = My.Settings.UpdateUrl
            updater = New LORROTIX.Updater(updaterUrl)
            ' ConfigureAwait(False) lets the code after this point resume off the UI thread, which
            ' is why the display goes through BeginInvoke.
            Dim hasUpdate As Boolean = Await Task.Run(Function() updater.CheckForUpdateAsync()).ConfigureAwait(False)

            updater.UpdateAvailable = hasUpdate

            ' UI nur anfassen, wenn etwas da ist zum Anzeigen
            If hasUpdate AndAlso owner IsNot Nothing AndAlso owner.IsHandleCreated AndAlso Not owner.IsDisposed Then
                owner.BeginInvoke(CType(Sub() ShowUpdateAvailable(updater, lbUpdate, tlpUpdate), Action))
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try

        ' Is Nothing if the constructor threw.
        Return updater
    End Function

End Module
