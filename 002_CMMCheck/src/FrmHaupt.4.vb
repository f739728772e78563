' Fills the probe and tip combo boxes from PcdmisProbes, enables each measurement routine checkbox
' only while its .PRG file exists under AppSettings.PartProgramPath, and builds a one-row checkbox
' grid of gauge lengths. SetProbes and btnRefreshProbes_Click both rely on NewProbeSelected to
' rebuild the tip lists for whatever probe is in cbxProbe.Text, then overwrite its default tip
' choice with a remembered one. Settings edits go into AppSettings first and are written to the
' XML settings through XmlChangeValue only once FirstFormLoaded is set. The remaining handlers
' toggle and colour gauge-length cells, scroll tips with the mouse wheel and open the manual or
' the license information.
Imports CMM_Check.mdlFunktionen
Imports CMM_Check.MdlRegistry
Imports CMM_Check.MdlXML
Imports CMM_Check.mdlVariablen
Imports System.ComponentModel
Imports Engine_PCDLRN
Imports System.IO

Partial Public Class FrmHaupt
    Inherits System.Windows.Forms.Form

    'Helper variables for License

    Private Sub SetProbes(Optional ProbeSph As String = "", Optional TipSph As String = "", Optional TipGauge As String = "")
        ' Used as a Case value below, so "Case check" behaves as Case True inside the Boolean
        ' Select Case blocks.
        Dim check = True
        Try
            'Liste der zu wählenden Taster erstellen
            ListProbes = New List(Of LstProbe)

            cbxProbe.Items.Clear()

            ' Only probes with at least one tip reach cbxProbe and ListProbes, so both hold the
            ' same IDs in the same order and ListProbes(0).lstTips(0) always exists once any probe
            ' was added.
            For i = 0 To PcdmisProbes.Count - 1
                ' Every field of Prb is reassigned for each probe that has tips, so nothing from
                ' the previous iteration leaks into the entry added to ListProbes.
                Dim Prb As LstProbe
                If PcdmisProbes(i).Tips.Count > 0 Then
                    cbxProbe.Items.Add(PcdmisProbes(i).ID)

                    Prb.lstID = PcdmisProbes(i).ID
                    Prb.lstTips = New List(Of String)
                    Prb.lstNickName = New List(Of String)

                    For j = 0 To PcdmisProbes(i).Tips.Count - 1
                        Prb.lstTips.Add(PcdmisProbes(i).Tips(j).ID.ToString)
                        Dim NickName As String = PcdmisProbes(i).Tips(j).NickName.ToString
                        ' A tip without a nick name falls back to its ID, which keeps lstNickName
                        ' the same length and order as lstTips.
                        If NickName = "" Then
                            Prb.lstNickName.Add(PcdmisProbes(i).Tips(j).ID.ToString)
                        Else
                            Prb.lstNickName.Add(NickName)
                        End If
                    Next
                    ListProbes.Add(Prb)
                End If
            Next

            'Liste fürs Entladen befüllen
            FrmEinstellungen.cbxUnload.Items.Clear()
            ' The Cast and Select turn the combo's ObjectCollection into an object array, so the
            ' unload list in FrmEinstellungen gets exactly the probe IDs shown in cbxProbe.
            FrmEinstellungen.cbxUnload.Items.AddRange(cbxProbe.Items.Cast(Of Object).Select(Function(o) o).ToArray)

            'Werte einsetzen
            If cbxProbe.Items.Count > 0 Then
                Dim PrbSelChanged As Boolean
                Dim lastID As String
                Dim lastTip As String
                Dim LastTip2 As String

                ' An empty ProbeSph means the caller passed no selection, so the values remembered
                ' in LastProbe are restored; otherwise the three arguments win.
                Select Case ProbeSph
                    Case ""
                        lastID = LastProbe.lastID
                        lastTip = LastProbe.lastTip
                        LastTip2 = LastProbe.lastTip2
                    Case Else
                        lastID = ProbeSph
                        lastTip = TipSph
                        LastTip2 = TipGauge
                End Select

                ' With no remembered probe ID, the first listed probe and its first tip become the
                ' selection.
                If Not IsNothing(lastID) Then

                    Select Case cbxProbe.Items.Contains(lastID)
                        Case False
                            ' The remembered probe no longer exists, so the first listed probe is
                            ' chosen and NewProbeSelected reloads the tip lists for it.
                            cbxProbe.Text = ListProbes(0).lstID
                            PrbSelChanged = NewProbeSelected()

                            For x = 0 To ListProbes(0).lstTips.Count - 1
                                cbxTipSph.Items.Add(ListProbes(0).lstTips(x))
                                cbxTipGauge.Items.Add(ListProbes(0).lstTips(x))
                            Next

                            ' Both tip boxes default to the first tip of the first listed probe.
                            cbxTipSph.Text = ListProbes(0).lstTips(0)
                            cbxTipGauge.Text = ListProbes(0).lstTips(0)
                        Case check
                            cbxProbe.Text = lastID
                            PrbSelChanged = NewProbeSelected()

                            ' Tips are restored only when NewProbeSelected found tips for the
                            ' chosen probe. An empty, missing or unknown lastTip falls back to the
                            ' first tip of ListProbes(0).
                            If cbxTipSph.Items.Count > 0 Then
                                Select Case lastTip
                                    ' In Visual Basic a Nothing string compares equal to "", so
                                    ' both cases catch a missing tip.
                                    Case "", Nothing
                                        cbxTipSph.Text = ListProbes(0).lstTips(0)
                                    Case Else
                                        Select Case cbxTipSph.Items.Contains(lastTip)
                                            Case False
                                                cbxTipSph.Text = ListProbes(0).lstTips(0)
                                            Case check
                                                cbxTipSph.Text = lastTip
                                        End Select
                                End Select
                            End If

                            ' Same restore rule as for the sphere tip, applied to the gauge tip
                            ' using LastTip2.
                            If cbxTipGauge.Items.Count > 0 Then
                                Select Case LastTip2
                                    Case "", Nothing
                                        cbxTipGauge.Text = ListProbes(0).lstTips(0)
                                    Case Else
                                        Select Case cbxTipGauge.Items.Contains(LastTip2)
                                            Case False
                                                cbxTipGauge.Text = ListProbes(0).lstTips(0)
                                            Case check
                                                cbxTipGauge.Text = LastTip2
                                        End Select
                                End Select
                            End If
                    End Select
                Else
                    cbxProbe.Text = ListProbes(0).lstID
                    PrbSelChanged = NewProbeSelected()
                    For y = 0 To ListProbes(0).lstTips.Count - 1
                        cbxTipSph.Items.Add(ListProbes(0).lstTips(y))
                        cbxTipGauge.Items.Add(ListProbes(0).lstTips(y))
                    Next

                    cbxTipSph.Text = ListProbes(0).lstTips(0)
                    cbxTipGauge.Text = ListProbes(0).lstTips(0)
                End If
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs at start-up: each routine whose program file is missing is unchecked and disabled, then
    ''' the rotary table box is re-evaluated.
    ''' </summary>
    Private Sub GetMeasRoutinesAtStart()
        Try
            ' FileNames and MeasRoutines are parallel arrays, so index i of one belongs to index i
            ' of the other. Sphere.PRG and Ring.PRG appear twice because two routines share each
            ' program. A new routine must be added to both arrays at the same position.
            Dim FileNames As String() = {"Sphere.PRG", "Sphere.PRG", "Ring.PRG", "Ring.PRG", "Gauge.PRG", "RotaryTable.PRG", "MultiProbe.PRG"}
            Dim MeasRoutines As CheckBox() = {chboxUsePFTU, chboxUseTHPScan, chboxUseRONtSingle, chboxUseRONtScan, chboxUseGauge, chboxUseRT, chboxUseMP}

            For intX As Integer = 0 To FileNames.Count - 1
                Dim StrPath As String = AppSettings.PartProgramPath & FileNames(intX)
                If Not File.Exists(StrPath) Then
                    ' Disabling the box raises EnabledChanged, which runs
                    ' chboxUseMP_EnabledChanged below for the same file check.
                    MeasRoutines(intX).Checked = False
                    MeasRoutines(intX).Enabled = False
                End If
            Next

            ' When MultiProbe is not used, CanUseRT decides whether the rotary table box is
            ' enabled. If it turns the box on while RotaryTable.PRG is missing, the EnabledChanged
            ' handler fires and disables it again.
            If chboxUseMP.Checked = False Then
                chboxUseRT.Enabled = CanUseRT()
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shared EnabledChanged handler for all seven routine boxes: it maps the box name to its
    ''' program file and disables the box whenever that file is absent, so enabling a box elsewhere
    ''' cannot leave it usable without its program.
    ''' </summary>
    Private Sub chboxUseMP_EnabledChanged(sender As Object, e As EventArgs) Handles chboxUseGauge.EnabledChanged, chboxUseRONtScan.EnabledChanged, chboxUseRONtSingle.EnabledChanged,
                                                                                    chboxUseTHPScan.EnabledChanged, chboxUsePFTU.EnabledChanged, chboxUseRT.EnabledChanged,
                                                                                    chboxUseMP.EnabledChanged
        Try
            Dim chbox As CheckBox = CType(sender, CheckBox)
            Dim strRoutine As String = ""
            Select Case chbox.Name
                Case "chboxUsePFTU", "chboxUseTHPScan"
                    strRoutine = "Sphere.PRG"
                Case "chboxUseRONtSingle", "chboxUseRONtScan"
                    strRoutine = "Ring.PRG"
                Case "chboxUseGauge"
                    strRoutine = "Gauge.PRG"
                Case "chboxUseRT"
                    strRoutine = "RotaryTable.PRG"
                Case "chboxUseMP"
                    strRoutine = "MultiProbe.PRG"
            End Select

            ' A box name not listed above leaves strRoutine empty, so the check runs against the
            ' folder path alone.
            Dim StrPath As String = AppSettings.PartProgramPath & strRoutine
            If Not File.Exists(StrPath) Then
                chbox.Enabled = False
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the gauge-length grid: one read-only checkbox column per length (11 for STEEL, 6
    ''' otherwise), one row, and each cell checked and coloured green when its length is in
    ''' GaugeLenList.
    ''' </summary>
    Public Sub DgvFill()
        Try
            ' Base value for the column names: the first column is always 20, and STEEL columns
            ' step by twice this value.
            Dim ColWidth As Integer = 20
            Dim columns As Integer
            With DgvLengths
                .Columns.Clear()

                'Add columns
                Select Case AppSettings.GaugeMaterial.ToUpper
                    Case "STEEL"
                        columns = 11
                    Case Else
                        columns = 6
                End Select
                Dim SelectCol As New DataGridViewCheckBoxColumn
                For i = 0 To columns - 1
                    SelectCol = New DataGridViewCheckBoxColumn() With {
                        .HeaderText = "Col" & i,
                        .FlatStyle = FlatStyle.Flat
                    }
                    .Columns.Add(SelectCol)
                    .Columns(i).ReadOnly = True
                Next

                'CheckSettings
                GaugeLenList.Clear()
                ' With no saved selection, STEEL and NEXCERA get five default lengths each, and
                ' any other material leaves GaugeLenList empty. A saved value such as "20,100,420"
                ' is split on commas with empty entries dropped.
                If AppSettings.UseGaugeLen Is Nothing Then
                    Select Case AppSettings.GaugeMaterial.ToUpper
                        Case "STEEL"
                            GaugeLenList.Add(20)
                            GaugeLenList.Add(100)
                            GaugeLenList.Add(220)
                            GaugeLenList.Add(300)
                            GaugeLenList.Add(420)
                        Case "NEXCERA"
                            GaugeLenList.Add(20)
                            GaugeLenList.Add(120)
                            GaugeLenList.Add(220)
                            GaugeLenList.Add(320)
                            GaugeLenList.Add(420)
                    End Select
                Else
                    GaugeLenList = AppSettings.UseGaugeLen.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries).ToList
                End If
                DgvLengths.Enabled = True

                If DebugMode Then WriteLogFile(New StackTrace().GetFrame(0).GetMethod().Name & ": " & "GaugeLenList = " & AppSettings.UseGaugeLen)

                .RowCount = 1

                'Spaltennamen eintragen
                For i = 0 To .ColumnCount - 1
                    Select Case AppSettings.GaugeMaterial.ToUpper
                        Case "STEEL"
                            If i = 0 Then
                                .Columns(i).Name = "Col" & ColWidth
                            Else
                                ' STEEL names follow 20 * (2i + 1). For example, i = 1 gives
                                ' Col60, i = 2 gives Col100 and i = 10 gives Col420, so the 11
                                ' columns cover 20 to 420 in steps of 40.
                                .Columns(i).Name = "Col" & (ColWidth * (i + (i - 1) + 2))
                            End If
                        Case "NEXCERA"
                            If i = 0 Then
                                .Columns(i).Name = "Col" & ColWidth
                            End If
                            If i = 1 Then
                                ' NEXCERA columns run 20, 60, 120, then each later column adds 100
                                ' to the previous one, giving 220, 320 and 420 for the six
                                ' columns.
                                .Columns(i).Name = "Col" & (ColWidth + 40)
                            End If
                            If i = 2 Then
                                .Columns(i).Name = "Col" & (ColWidth + 100)
                            End If
                            If i > 2 Then
                                ' Substring(3) strips the "Col" prefix so the previous column's
                                ' number can be parsed and increased by 100.
                                .Columns(i).Name = "Col" & (CInt(.Columns(i - 1).Name.Substring(3)) + 100)
                            End If
                    End Select

                    ' The header shows only the number, and this header text is what gets matched
                    ' against GaugeLenList and saved by SaveGageLength.
                    .Columns(i).HeaderText = .Columns(i).Name.Substring(3)

                    'Farben einsetzen
                    If GaugeLenList.Contains(.Columns(i).HeaderText) Then
                        .Rows(0).Cells(i).Value = True
                        .Rows(0).Cells(i).Style.BackColor = Color.FromArgb(81, 158, 47)
                        .Rows(0).Cells(i).Style.SelectionBackColor = Color.FromArgb(81, 158, 47)
                    Else
                        .Rows(0).Cells(i).Value = False
                        .Rows(0).Cells(i).Style.BackColor = Color.FromArgb(19, 46, 53)
                        .Rows(0).Cells(i).Style.SelectionBackColor = Color.FromArgb(19, 46, 53)
                    End If
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Next

                ' Scroll bars are turned off because the Fill auto-size mode shares the grid width
                ' among all columns.
                .ScrollBars = ScrollBars.None

            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub DgvLengths_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvLengths.CellClick
        Try
            ' A header click reports RowIndex -1 and is ignored.
            If e.RowIndex < 0 Then Exit Sub

            Dim clickedCell As DataGridViewCell = DgvLengths.Item(e.ColumnIndex, e.RowIndex)
            ' The columns are read-only, so the click toggles the value in code. The toggle raises
            ' CellValueChanged, which recolours the cell. An empty cell is treated as unchecked
            ' first.
            If clickedCell.Value Is Nothing Then clickedCell.Value = False
            clickedCell.ReadOnly = True
            clickedCell.Value = Not CType(clickedCell.Value, Boolean)

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub DgvLengths_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvLengths.CellValueChanged
        Try
            If e.RowIndex < 0 Then Exit Sub

            Dim changedCell As DataGridViewCell = DgvLengths.Item(e.ColumnIndex, e.RowIndex)

            ' A Nothing value converts to False, so an unset cell gets the dark colour.
            If CType(changedCell.Value, Boolean) Then
                changedCell.Style.BackColor = Color.FromArgb(81, 158, 47)
                changedCell.Style.SelectionBackColor = Color.FromArgb(81, 158, 47)
            Else
                changedCell.Style.BackColor = Color.FromArgb(19, 46, 53)
                changedCell.Style.SelectionBackColor = Color.FromArgb(19, 46, 53)
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub btnRefreshProbes_Click(sender As Object, e As EventArgs) Handles btnRefreshProbes.Click
        Try
            'Minimize window
            Me.WindowState = FormWindowState.Minimized
            'Disable Elements
            For Each ctl As Control In Me.Controls
                ' Inverts each top-level control's Enabled state instead of forcing False, so a
                ' control that was already disabled becomes enabled. Child controls follow their
                ' container.
                ctl.Enabled = Not ctl.Enabled
            Next

            'Retrieve selected probes
            Dim lastID As String = cbxProbe.Text
            ' The current selection is captured before the probe list is reloaded so SetProbes can
            ' select it again.
            Dim lastTip As String = cbxTipSph.Text
            Dim lastTip2 As String = cbxTipGauge.Text

            'Refresh Probes
            PcdmisProbes = ListeDerTaster()
            ' Because lastID is passed on as ProbeSph, SetProbes reads this registry value from
            ' LastProbe only when cbxProbe.Text was empty.
            LastProbe.lastID = PcdRegValue("USER_Option", "LastProbeFile", Nothing)
            SetProbes(lastID, lastTip, lastTip2)

            FormReady()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub chBoxMeasZero_CheckedChanged(sender As Object, e As EventArgs) Handles chboxMeasZero.CheckedChanged
        Try
            AppSettings.MeasZero = chboxMeasZero.Checked
            ' Setting Checked during form loading also raises this event. The FirstFormLoaded
            ' guard keeps those initial assignments from being written back to the XML file.
            If FirstFormLoaded Then XmlChangeValue("AppSettings", "AlwaysMeasGaugeZeroAtFirst", AppSettings.MeasZero)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the checked cells of the grid's only row and stores their header numbers in column
    ''' order. For example, cells 20, 100 and 420 checked give UseGaugeLen = "20,100,420", which
    ''' DgvFill later splits back into GaugeLenList.
    ''' </summary>
    Private Sub SaveGageLength()
        Try
            With DgvLengths
                GaugeLenList.Clear()
                Dim Number As Integer = .ColumnCount - 1
                For intX = 0 To Number
                    If .Rows(0).Cells(intX).Value = True Then
                        GaugeLenList.Add(.Columns(intX).HeaderText)
                    End If
                Next
                AppSettings.UseGaugeLen = String.Join(",", GaugeLenList)
                If FirstFormLoaded Then XmlChangeValue("AppSettings", "SelectedLengths", AppSettings.UseGaugeLen)
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub cbxProbe_DropDownClosed(sender As Object, e As EventArgs) Handles cbxProbe.DropDownClosed
        Try
            ' Reloads the tip lists for the probe just chosen. The Boolean result is not used
            ' here.
            Dim PrbSelChanged As Boolean = NewProbeSelected()

            LastProbe.useProbe = cbxProbe.Text
            ' In multi-probe mode the orientation picture depends on My.Settings.Wrist.
            If AppSettings.UseMP Then
                If My.Settings.Wrist Then
                    picArtOrientation.Image = My.Resources.MP_DSE
                Else
                    picArtOrientation.Image = My.Resources.MP_Fix
                End If
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and refills the tip combos, including every ComboBox in panMPTips, with the tips of
    ''' the first probe whose ID equals cbxProbe.Text. Returns True, or False after an exception has
    ''' been reported.
    ''' </summary>
    Private Function NewProbeSelected() As Boolean
        Try
            cbxTipSph.Items.Clear()
            cbxTipGauge.Items.Clear()

            For Each pr As ComboBox In panMPTips.Controls.OfType(Of ComboBox)
                If pr.Items.Count > 0 Then pr.Items.Clear()
            Next

            If PcdmisProbes IsNot Nothing Then
                For i = 0 To PcdmisProbes.Count - 1
                    ' The search stops at the first matching ID. If no probe matches, the tip
                    ' lists stay empty.
                    If PcdmisProbes(i).ID = cbxProbe.Text Then
                        'Add tips
                        For j = 0 To PcdmisProbes(i).Tips.Count - 1
                            cbxTipSph.Items.Add(PcdmisProbes(i).Tips(j).ID)
                            cbxTipGauge.Items.Add(PcdmisProbes(i).Tips(j).ID)
                        Next
                        Exit For
                    End If
                Next
            End If

            If AppSettings.UseMP Then
                For Each pr As ComboBox In panMPTips.Controls.OfType(Of ComboBox)
                    ' Each multi-probe tip box gets the same tip list as cbxTipSph, and a saved
                    ' MPTip value is restored below only while it is still in that list.
                    pr.Items.AddRange(cbxTipSph.Items.Cast(Of Object).Select(Function(o) o).ToArray)
                Next

                With My.Settings
                    If cbxTip1.Items.Contains(.MPTip1) Then cbxTip1.Text = .MPTip1
                    If cbxTip2.Items.Contains(.MPTip2) Then cbxTip2.Text = .MPTip2
                    If cbxTip3.Items.Contains(.MPTip3) Then cbxTip3.Text = .MPTip3
                    If cbxTip4.Items.Contains(.MPTip4) Then cbxTip4.Text = .MPTip4
                    If cbxTip5.Items.Contains(.MPTip5) Then cbxTip5.Text = .MPTip5
                End With
            End If

            ' The first tip is always preselected, so callers that want a different tip, such as
            ' SetProbes, must set Text after this call.
            If cbxTipSph.Items.Count > 0 Then cbxTipSph.Text = cbxTipSph.Items(0)
            If cbxTipGauge.Items.Count > 0 Then cbxTipGauge.Text = cbxTipGauge.Items(0)

            Return True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    Private Sub cbxProbe_MouseWheel(sender As Object, e As MouseEventArgs) Handles cbxProbe.MouseWheel
        Try
            ' One wheel notch reports a Delta of ±120. Rolling up asks SetTipID for the previous
            ' tip and rolling down for the next one. Any other delta leaves the sphere tip
            ' unchanged, but the gauge tip is still set to match it.
            Select Case e.Delta
                Case 120
                    cbxTipSph.Text = SetTipID(-1).ToString
                Case -120
                    cbxTipSph.Text = SetTipID(+1).ToString
            End Select
            cbxTipGauge.Text = cbxTipSph.Text
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#Region "Menüleisten"

    Private Sub ManualMenu_Click(sender As Object, e As EventArgs) Handles ManualMenu.Click
        OpenManual()
    End Sub

#End Region

    Private Sub FrmHaupt_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the same manual as the menu entry.
        If e.KeyCode = Keys.F1 Then OpenManual()
    End Sub

    Private Sub LizenzinfoMenu_Click(sender As Object, e As EventArgs) Handles LizenzinfoMenu.Click
        Try
            ' The main form is hidden while the license information is gathered and shown, then
            ' shown again when ShowLicenseInformations returns.
            Me.Hide()
            GetLicenseInfo()
            Dim ShowDialogOk As Boolean = MyLicense.ShowLicenseInformations(MSGBOXCommentsApplicationInformations)
            Me.Show()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

End Class
