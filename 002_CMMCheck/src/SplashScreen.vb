Public NotInheritable Class SplashScreen

#Region "Declarations"

    'use by formEvents: MouseDown(), MouseMove()
    Dim nStartPos As Point
    Dim nDragPos As Point

#End Region ' Declarations

#Region "SplashScreen Handling"

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Dim callingMethodName As String = New StackTrace().GetFrame(0).GetMethod().Name

        '...define splashscreen position on first display
        Dim CenterOfScreen As Integer
        Dim AngleOfScreen As Integer

        Try

            '...set position on first start
            CenterOfScreen = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            AngleOfScreen = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 5
            Me.Location = New Point(CenterOfScreen, AngleOfScreen)

            '...define progressbar style
            Pbar.Style = ProgressBarStyle.Marquee

            '...reset application settings using default
            My.Settings.Reload()

            '...check commandline paramters
            If Command().ToString.Trim <> "" Then

                Dim LineOptions() As String = Command().ToString.Split("|")

                If LineOptions.Length > 0 Then
                    ' Only the first |-separated token counts, with slashes removed and case
                    ' ignored, so "/debug|x" and "Log" both enable DebugMode.
                    Select Case LineOptions(0).Trim.Replace("/", "").ToUpper

                        Case "DEBUG", "LOG", "LOGGING"
                            DebugMode = True

                    End Select
                End If

            End If

            '...hide Loading Label
            Dim LbPcdLoadingRow As Integer = MainLayoutPanel.GetRow(LbPcdLoading)

            Invoke(Sub()
                       LbPcdLoading.Visible = True
                       ' Setting the label row's height to 0 makes the row take no space. The cast
                       ' requires MainLayoutPanel to be a TableLayoutPanel.
                       DirectCast(MainLayoutPanel, TableLayoutPanel).RowStyles(LbPcdLoadingRow).Height = 0
                   End Sub)

            ' Alle Controls (Formular + Panels + Kinder) mouse-fähig machen, da mit einer vorgesetzen "Schutzfolie" die Mouse-Events des Forms nicht aktiviert werden.
            For Each maLayoutPanel As TableLayoutPanel In Me.Controls

                ' Each top-level control is cast to TableLayoutPanel, and any other kind throws,
                ' so the empty Catch skips the rest of Load. Wiring reaches three levels: the
                ' panels, their children and the children of nested TableLayoutPanels. Deeper
                ' controls get no drag handlers.
                For Each ctrl As Control In maLayoutPanel.Controls

                    ' Kinder eines TableLayoutPanel ebenfalls einbinden
                    If TypeOf ctrl Is TableLayoutPanel Then

                        For Each Child As Control In ctrl.Controls
                            ' MouseDown abfangen
                            AddHandler Child.MouseDown, AddressOf Splash_MouseDown
                            ' MouseMove abfangen
                            AddHandler Child.MouseMove, AddressOf Splash_MouseMove
                        Next
                    End If

                    ' MouseDown abfangen
                    AddHandler ctrl.MouseDown, AddressOf Splash_MouseDown
                    ' MouseMove abfangen
                    AddHandler ctrl.MouseMove, AddressOf Splash_MouseMove
                Next

                ' MouseDown abfangen
                AddHandler maLayoutPanel.MouseDown, AddressOf Splash_MouseDown
                ' MouseMove abfangen
                AddHandler maLayoutPanel.MouseMove, AddressOf Splash_MouseMove
            Next

            ' Title
            Dim sTitle As String
            If My.Application.Info.Title <> "" Then
                sTitle = My.Application.Info.Title
            Else
                ' Used when the assembly has no title, so the title is built from the assembly
                ' name without its extension.
                sTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If

            ' Format title string
            Dim AppTitle As String
            Dim myFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)

            '...add (BETA) to title
            If App.IsBeta Then
                AppTitle = String.Format("{0} {1} (BETA)", sTitle, AppVersion)
            Else
                AppTitle = String.Format("{0} {1}", sTitle, AppVersion)
            End If

            '...fill form values
            ApplicationTitle.Text = AppTitle
            LbCompatibility.Text = GetPcdmisCompatibilityText()
            Copyright.Text = String.Format("{0} - {1}", My.Application.Info.Copyright, myFileVersionInfo.FileMinorPart)

        Catch ex As Exception

        End Try

    End Sub

    ' Dies ist die Ereignisprozedur für die MouseDown-Ereignisse im Design.
    Private Sub Splash_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            nStartPos = Me.Location                                         ' Startposition speichern
            ' The pointer is converted with the sender's e.X/e.Y, and MouseMove converts it the
            ' same way, so the sender's offset inside the form cancels out in the difference.
            nDragPos = Me.PointToScreen(New Point(e.X, e.Y))                ' Mausposition speichern
        End If
    End Sub

    ' Dies ist die Ereignisprozedur für die MouseMove-Ereignisse im Design.
    Private Sub Splash_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim nNewPos As Point = Me.PointToScreen(New Point(e.X, e.Y))    ' Mausposition speichern
            ' The new location is the start location plus the pointer travel. For example, start
            ' (100,100), press at (400,300) and pointer now at (430,310) give (130,110).
            Me.Location = New Point(nStartPos.X + nNewPos.X - nDragPos.X,
                                    nStartPos.Y + nNewPos.Y - nDragPos.Y)
        End If
    End Sub

    Private Function GetPcdmisCompatibilityText() As String

        Try
            Dim versionParts = AppVersion.Split("."c)
            If versionParts.Length < 2 Then Return String.Empty

            Dim majorVersion As Integer
            If Not Integer.TryParse(versionParts(0), majorVersion) Then Return String.Empty

            Dim minorVersion As Integer
            If Not Integer.TryParse(versionParts(1), minorVersion) Then Return String.Empty

            ' Lowers the major version by three and keeps the minor, so AppVersion "5.2.1" gives
            ' "2.2 and higher". Fewer than two parts, a non-numeric part or any exception returns
            ' an empty string, which leaves the label blank.
            Dim pcdmisMajorVersion As Integer = majorVersion - 3

            Return $"Supported by PC-DMIS {pcdmisMajorVersion}.{minorVersion} and higher"
        Catch
            Return String.Empty

        End Try

    End Function

#End Region ' SplashScreen Handling

End Class ' SplashScreen
