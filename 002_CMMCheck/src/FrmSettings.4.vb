' Shows a calibration artefact in two grids, lets the user load one from a file or save the grid
' contents as JSON, and handles several option controls on the settings form. Choosing a name in
' cbxArtName or loading a file both end in FillArtefacts, which builds a DataTable for
' DGVArtefacts and one for DgvGauge and stores the shown artefact in tempArtefact. Saving goes the
' other way: EmptyArtefact builds a blank object from the form's text fields, NewArtefact copies
' the grid cells into it, and ArtefactSaved writes it, updates App.Artefacts and rebinds the name
' list. The fields tempArtefact and import are shared by these paths.
Imports System.ComponentModel
Imports System.IO
Imports CMM_Check.JsonHandling.Mdl_JsonHandling

Partial Public Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Felder für Settings (Imnports, Definitionen)


    'Funktionen für Settings
    Private Sub FillArtefacts(artefact As ClsArtefact)
        ' Any exception in the table building is passed to WriteErrorMessage, so the grids may be
        ' left hidden or partly filled.
        Try
            ' An artefact without a Type is ignored, so the grids keep whatever they showed
            ' before.
            If artefact?.Type Is Nothing Then Exit Sub

            Dim da As New DataTable
            Dim LngArtefacts As List(Of String) = LngSettingsArt
            ' The localized header texts from LngArtefacts are also used as column names, so later
            ' lookups such as Columns(LngArtefacts(4)) depend on these exact strings.
            Dim dgv_cal As DataGridView = DGVArtefacts
            'Update der Tabelle mit Kalibrierkörpern
            'dev014
            Dim dgv_gauge As DataGridView = DgvGauge
            'dev014

            dgv_cal.SuspendLayout()
            ' The grid is hidden and unbound while its table is rebuilt, so no half-built table is
            ' drawn.
            dgv_cal.Visible = False
            TbArtSNo.Text = artefact.SNo
            dgv_cal.DataSource = Nothing

            ' Column 0 holds the row label, column 1 the serial number, column 2 the calibration
            ' date, and columns 3 to 5 are the numeric diameter, form and alpha values that
            ' NewArtefact reads back by the same positions.
            da.Columns.Add(" ", Type.GetType("System.String"))
            da.Columns.Add(LngArtefacts(2), Type.GetType("System.String"))
            da.Columns.Add(LngArtefacts(3), Type.GetType("System.String"))
            da.Columns.Add(LngArtefacts(4), Type.GetType("System.Double"))
            da.Columns.Add(LngArtefacts(5), Type.GetType("System.Double"))
            da.Columns.Add(LngArtefacts(6), Type.GetType("System.Double"))

            ' With no sphere serial, four label-only rows are shown so the user can type in every
            ' element.
            If String.IsNullOrEmpty(artefact.Sphere?.SNo) Then

                da.NewRow()
                da.Rows.Add(LngSettingsArt(7), Nothing, Nothing, Nothing, Nothing, Nothing)
                da.NewRow()
                da.Rows.Add(LngSettingsArt(8), Nothing, Nothing, Nothing, Nothing, Nothing)
                da.NewRow()
                da.Rows.Add(LngSettingsArt(9), Nothing, Nothing, Nothing, Nothing, Nothing)
                da.NewRow()
                da.Rows.Add(LngSettingsArt(10), Nothing, Nothing, Nothing, Nothing, Nothing)

            Else
                Dim sphere As Sphere = artefact.Sphere

                da.NewRow()
                da.Rows.Add(LngSettingsArt(7), sphere.SNo, sphere.CalDate, sphere.CalDiam, sphere.Form, sphere.Alpha)
                ' When a sphere serial exists, the ring row is always added, but the two
                ' rotary-table rows are added only when Sph1Rt has a serial, which gives two or
                ' four rows.
                Dim ring As Ring = artefact.Ring

                da.NewRow()
                da.Rows.Add(LngSettingsArt(8), ring.SNo, ring.CalDate, ring.CalDiam, ring.Form, ring.Alpha)

                If artefact.Sph1Rt.SNo IsNot Nothing Then

                    Dim sph1RT As Sph1Rt = artefact.Sph1Rt
                    da.NewRow()
                    da.Rows.Add(LngSettingsArt(9), sph1RT.SNo, sph1RT.CalDate, sph1RT.CalDiam, sph1RT.Form, sph1RT.Alpha)

                    Dim sph2RT As Sph2Rt = artefact.Sph2Rt
                    da.NewRow()
                    da.Rows.Add(LngSettingsArt(10), sph2RT.SNo, sph2RT.CalDate, sph2RT.CalDiam, sph2RT.Form, sph2RT.Alpha)
                End If

            End If

            ' Binding to the table creates the grid columns, which the formatting loop below
            ' needs.
            dgv_cal.DataSource = da

            ' 'Auto gegebene Spaltenbreiten aufheben
            For i As Integer = 0 To dgv_cal.Columns.Count - 1
                dgv_cal.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                ' Alignment is taken from the first row's cell value: empty cells hold DBNull,
                ' which is not a String, so they are right-aligned as well. For an empty artefact
                ' only column 0, with its label text, stays left-aligned.
                If TypeOf dgv_cal.Rows(0).Cells(i).Value IsNot String Then
                    dgv_cal.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next

            ' Diameter is shown with five decimals, form and alpha with three. NewArtefact later
            ' reads these formatted strings, so it gets values only to this precision.
            dgv_cal.Columns(LngArtefacts(4)).DefaultCellStyle.Format = "N5"
            dgv_cal.Columns(LngArtefacts(5)).DefaultCellStyle.Format = "N3"
            dgv_cal.Columns(LngArtefacts(6)).DefaultCellStyle.Format = "N3"

            dgv_cal.Visible = True
            dgv_cal.ResumeLayout()

            dgv_gauge.SuspendLayout()
            dgv_gauge.Visible = False
            dgv_gauge.DataSource = Nothing

            'Update der Tabelle Maßstab
            Dim dtGauge As New DataTable
            ' The gauge table's column positions (0 serial, 1 material, 2 date, 3 alpha, 4
            ' selected, 5 nominal length, 6 calibrated length) are the indexes NewArtefact uses.
            dtGauge.Columns.Add(LngArtefacts(11), Type.GetType("System.String"))
            dtGauge.Columns.Add(LngArtefacts(12), Type.GetType("System.String"))
            dtGauge.Columns.Add(LngArtefacts(13), Type.GetType("System.String"))
            dtGauge.Columns.Add(LngArtefacts(14), Type.GetType("System.Double"))
            dtGauge.Columns.Add("✔", Type.GetType("System.Boolean"))
            dtGauge.Columns.Add(LngArtefacts(15), Type.GetType("System.Int32"))
            dtGauge.Columns.Add(LngArtefacts(16), Type.GetType("System.Double"))

            If String.IsNullOrEmpty(artefact.Gauge?.SNo) Then
                ' For the artefact type equal to App.AllOptions(2), an empty gauge gets preset
                ' nominal lengths 20, 60, 100 up to 300 in steps of 40, which is eight rows. Any
                ' other type gets one empty row.
                If artefact.Type.Equals(App.AllOptions(2), StringComparison.OrdinalIgnoreCase) Then

                    For nomLen1 As Integer = 20 To 300 Step 40
                        dtGauge.NewRow()
                        dtGauge.Rows.Add(Nothing, Nothing, Nothing, Nothing, Nothing, nomLen1, Nothing)
                    Next

                Else
                    dtGauge.NewRow()
                    dtGauge.Rows.Add(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                End If

            Else
                Dim gauge As Gauge = artefact.Gauge

                ' DataTable.NewRow does not add a row, so Rows.Count is 0 only on the first pass.
                ' That first row takes the gauge's serial, material, date and alpha together with
                ' Lengths(0), and each later row carries only its own length values.
                For Each gaugeMeasurement As GaugeLengths In artefact.Gauge.Lengths
                    dtGauge.NewRow()
                    Select Case dtGauge.Rows.Count
                        Case 0
                            Dim gaugeMeasurement1 As GaugeLengths = artefact.Gauge.Lengths(0)
                            dtGauge.Rows.Add(gauge.SNo, gauge.Material, gauge.CalDate, gauge.Alpha, gaugeMeasurement1.Selected, gaugeMeasurement1.NomLen, gaugeMeasurement1.CalLen)
                        Case Else
                            dtGauge.Rows.Add(Nothing, Nothing, Nothing, Nothing, gaugeMeasurement.Selected, gaugeMeasurement.NomLen, gaugeMeasurement.CalLen)
                    End Select
                Next


            End If

            dgv_gauge.DataSource = dtGauge

            ' For a new gauge the material cell of row 0 is turned into a drop-down. The type
            ' equal to App.AllOptions(0) is offered GaugeMaterialsAll, and every other type is
            ' offered GaugeMaterialsSteel. The first item is preselected.
            If String.IsNullOrEmpty(artefact.Gauge?.SNo) Then
                Dim cbxMaterial As New DataGridViewComboBoxCell() With {.FlatStyle = FlatStyle.Flat}
                Select Case artefact.Type.Equals(App.AllOptions(0), StringComparison.OrdinalIgnoreCase)
                    Case True
                        cbxMaterial.Items.AddRange(GaugeMaterialsAll)
                    Case False
                        cbxMaterial.Items.AddRange(GaugeMaterialsSteel)
                End Select
                dgv_gauge(1, 0) = cbxMaterial
                dgv_gauge(1, 0).Value = cbxMaterial.Items(0)
                ' The cell is given the grid's default style again after the flat combo cell is
                ' put in.
                dgv_gauge(1, 0).Style = dgv_gauge.DefaultCellStyle 'workaround(flatstyle)
            End If

            'Auto gegebene Spaltenbreiten aufheben
            For i As Integer = 0 To dgv_gauge.Columns.Count - 1
                dgv_gauge.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                If TypeOf dgv_gauge.Rows(0).Cells(i).Value IsNot String Then
                    dgv_gauge.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next

            ' The check column is sized to its content instead of filling, and it is centered.
            dgv_gauge.Columns("✔").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            dgv_gauge.Columns("✔").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgv_gauge.Columns(LngArtefacts(14)).DefaultCellStyle.Format = "N3"
            dgv_gauge.Columns(LngArtefacts(16)).DefaultCellStyle.Format = "N5"

            dgv_gauge.Visible = True
            dgv_gauge.ResumeLayout()

            ' The shown artefact becomes tempArtefact, whose Type LoadArtefact compares against.
            tempArtefact = artefact

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub BtLoadArtefact_Click(sender As Object, e As EventArgs) Handles BtLoadArtefact.Click
        Try
            Dim artefactPath As String
            ' The dialog opens in the specification working path when SpecificationCheck is
            ' available, and otherwise in the monitoring artefact path.
            artefactPath = If(SpecificationCheck.Available, SpecificationCheck.WorkingPath, CmmMonitoring.ArtefactPath)
            Using OpenFileDialog As New OpenFileDialog With {
                .Filter = "ACDX Artefact files (*.acdx)|*.acdx|AFM Artefact files (*.xml)|*.xml",
                .CheckFileExists = True,
                .RestoreDirectory = True,
                .Multiselect = False,
                .InitialDirectory = artefactPath
                }
                If OpenFileDialog.ShowDialog = DialogResult.OK Then
                    ' The Boolean result of LoadArtefact is not used here, because that function
                    ' already informs the user on every failure path.
                    LoadArtefact(OpenFileDialog.FileName)
                End If
            End Using

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the file's artefact type matches tempArtefact.Type, ignoring case,
    ''' and the user does not cancel a name conflict. A null Type makes the comparison yield
    ''' Nothing, which is not True, so the wrong-type message is shown.
    ''' </summary>
    Private Function LoadArtefact(sFile As String) As Boolean
        Dim artefactNameAlreadyExists As Boolean
        Try
            'ACDX laden
            Dim loadedArtefact As ClsArtefact = ReadElteroArtefact(Of RootArtefact)(sFile, False)
            Dim createdArtefact As New RootArtefact With {.Artefact = loadedArtefact}

            'Wenn Artefakttyp zum Messraum passt
            If loadedArtefact.Type?.Equals(tempArtefact.Type, StringComparison.OrdinalIgnoreCase) = True Then

                Dim rawArtefactNames As New List(Of String)
                ' A name already in the list is imported only if the user confirms with OK. In
                ' that case the name is not added a second time.
                If cbxArtName.Items.Contains(loadedArtefact.Name) Then
                    artefactNameAlreadyExists = True
                    Select Case MsgImportedArtefactNameExists(loadedArtefact.Name)
                        Case DialogResult.OK
                        Case Else
                            Return False
                    End Select
                End If
                ' import keeps the loaded artefact, and CbxArtName_SelectedIndexChanged falls back
                ' to it when the selected name has no file on disk.
                import = loadedArtefact

                'Artefaktname neu setzen
                rawArtefactNames = GetStringListFromDataSource(cbxArtName.DataSource)
                If Not artefactNameAlreadyExists Then
                    rawArtefactNames.Add(import.Name)
                End If
                ' The combo box is rebound with the updated name list and the imported name
                ' selected.
                RebindArtefactNameComboBox(rawArtefactNames, import.Name)

                'Restliche Werte setzen
                TbArtSNo.Text = import.SNo
                ' FillArtefacts also sets tempArtefact to the imported artefact.
                FillArtefacts(import)
                LblArtFullPath.Text = sFile

                ' Flag, damit nach Import nicht automatisch gespeichert wird
                newArtefactImport = True

                Return True
            Else
                'operations cancels
                MsgWrongArtType(loadedArtefact.Type)
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return False

    End Function

    Private Sub BtSaveArtefact_Click(sender As Object, e As EventArgs) Handles BtSaveArtefact.Click
        CanSaveArtefact()
    End Sub

    ''' <summary>
    ''' An empty name stops the save: Exit Try jumps to the final Return False, and the focus goes
    ''' back to the name box.
    ''' </summary>
    Private Function CanSaveArtefact() As Boolean
        Try
            If String.IsNullOrEmpty(cbxArtName.Text) Then
                MsgArtefactNameEmpty()
                cbxArtName.Focus()
                Exit Try
            End If

            ' The suggested file name joins the name and the serial with an underscore, for
            ' example name "R1" and serial "42" give "R1_42".
            Dim suggestFileName As String = $"{cbxArtName.Text}_{TbArtSNo.Text}"
            Dim sFile As String
            Dim root As New RootArtefact

            Using SaveFileDialog As New SaveFileDialog With {
                .Filter = "Json files (*.json)|*.json",
                .RestoreDirectory = True,
                .InitialDirectory = My.Settings.ArtefactPath,
                .FileName = suggestFileName
                }

                If SaveFileDialog.ShowDialog = DialogResult.OK Then
                    sFile = SaveFileDialog.FileName
                    ' The object is built from the current grid contents on top of a blank
                    ' artefact that takes type, name and serial from the form.
                    root.Artefact = NewArtefact(EmptyArtefact)
                    newArtefactSaved = ArtefactSaved(sFile, cbxArtName.Text, root)
                End If
            End Using

            Return newArtefactSaved

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Three cases decide the outcome. An existing file is overwritten and App.Artefacts is
    ''' reloaded from the artefact folder. A new file whose name is already used by any known
    ''' artefact is refused and the name box is selected for editing. Otherwise the file is written
    ''' and a matching ArtefactItem is appended.
    ''' </summary>
    Private Function ArtefactSaved(sFile As String, newName As String, root As RootArtefact) As Boolean

        Try
            If File.Exists(sFile) Then
                WriteJsonFile(sFile, root, False)
                App.Artefacts = GetAllArtefacts(My.Settings.ArtefactPath)
            ElseIf App.Artefacts.Any(Function(x) x.Name = newName) Then
                MsgArtefactNameExists(newName)
                cbxArtName.Focus()
                cbxArtName.SelectAll()
                Return False
            Else
                WriteJsonFile(sFile, root, False)
                App.Artefacts.Add(New ArtefactItem With {.Type = root.Artefact.Type, .Name = root.Artefact.Name, .SNo = root.Artefact.SNo, .File = sFile})
            End If

            ' Artefaktname neu setzen
            Dim rawArtefactNames As New List(Of String)
            ' The name list holds only artefacts of the current Artefact.Type with a non-empty
            ' name, compared with case-sensitive Equals.
            rawArtefactNames = (
                From x In App.Artefacts
                Where Not String.IsNullOrEmpty(x.Type) AndAlso x.Type.Equals(Artefact.Type) AndAlso Not String.IsNullOrEmpty(x.Name)
                Select x.Name
                ).ToList

            ' An empty entry is placed at index 0, which CbxArtName_SelectedIndexChanged treats as
            ' "show an empty artefact".
            rawArtefactNames.Insert(0, "")

            RebindArtefactNameComboBox(rawArtefactNames, newName)

            'import setzten damit nicht automatisch gespeichert wird
            tempArtefact = root.Artefact

            'Ablageort in Textbox eintragen
            LblArtFullPath.Text = sFile
            ' The confirmation names the written file. A write failure goes to the Catch block and
            ' returns False before this point.
            MsgArtefactCreated(sFile)

            Return True

        Catch ex As Exception
            WriteErrorMessage(ex, True)
            Return False
        End Try
    End Function

    ' Methode zum Zeichnen der Registerkarten
    Private Sub RegisterKarten_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles TabControlSettings.DrawItem
        Try
            ' Drawing of each tab header is passed to TabControllFormat.
            TabControllFormat(sender, e)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

#Region "Plankette"

    ''' <summary>
    ''' Only digits (codes 48 to 57), backspace (8) and space (32) get through, and every other key
    ''' is swallowed. The check below reads tboxRepeats whatever the sender is, and KeyPress fires
    ''' before the key reaches the text, so it sees the text as it was before this key.
    ''' </summary>
    Private Sub Tbox_KeyPress(sender As Object, e As KeyPressEventArgs)
        'Aktion, wenn Taste gedrückt

        'Akzeptierte Tasten: Backspace und Entf, Leertaste, Zahlen 0-9

        Select Case Asc(e.KeyChar)

            Case 48 To 57, 8, 32
                'Nothing to do

            Case Else
                e.Handled = True
        End Select

        'Wurde eine Zahl kleiner als 1 eingegeben, auf 1 stellen
        If IsNumeric(tboxRepeats.Text) = True AndAlso CDbl(tboxRepeats.Text) < 1 Then
            tboxRepeats.Text = 1
        End If
    End Sub

    Private Sub DPicSpecDate_ValueChanged(sender As Object, e As EventArgs) Handles DPicSpecDate.ValueChanged
        ' Anzeige des Datums für die Sollmaße auf Monat und Jahr einschränken
        DPicSpecDate.Format = DateTimePickerFormat.Custom
        ' The custom format shows only year and month, with no leading zero on the month.
        DPicSpecDate.CustomFormat = "yyyy-M"
    End Sub

    ''' <summary>
    ''' The subtype list is refilled only when CmmList has exactly four entries. A null CmmList
    ''' gives Nothing for the length test, so the list stays empty. Each of the four type names, by
    ''' position, selects its own subtype array.
    ''' </summary>
    Private Sub CbxCmmTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCmmTyp.SelectedIndexChanged
        Try
            With cbxCmmSubTyp
                ' BeginUpdate and EndUpdate keep the box from repainting while it is cleared and
                ' refilled.
                .BeginUpdate()
                .Items.Clear()
                .Text = ""
                If CmmList?.Length = 4 Then
                    Select Case cbxCmmTyp.Text
                        Case CmmList(0)
                            .Items.AddRange(PmmList)
                        Case CmmList(1)
                            .Items.AddRange(RefList)
                        Case CmmList(2)
                            .Items.AddRange(GloList)
                        Case CmmList(3)
                            .Items.AddRange(MaeList)
                    End Select
                End If
                .EndUpdate()
            End With

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub ChSenmation_CheckedChanged(sender As Object, e As EventArgs) Handles ChSenmation.CheckedChanged
        Try
            Dim chbox As CheckBox = TryCast(sender, CheckBox)
            ' The serial-number label and box are shown exactly while the check box is checked.
            lblSenmationSn.Visible = chbox.Checked
            tboxSenmationSn.Visible = chbox.Checked
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub CbxRotaryTableTyp_Changed(sender As Object, e As EventArgs) Handles cbxRotaryTableTyp.SelectedIndexChanged, cbxRotaryTableTyp.TextChanged
        Try
            ' The rotary-table panel is shown only when there is text and an item from the list is
            ' selected, so typed text that matches no item keeps it hidden.
            If cbxRotaryTableTyp.Text.Length > 0 AndAlso cbxRotaryTableTyp.SelectedIndex > -1 Then
                panSpecRT.Visible = True
            Else
                panSpecRT.Visible = False
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub CbxInterfac_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxInterfac.SelectedValueChanged

        Try
            Dim comboBox As ComboBox = DirectCast(sender, ComboBox)
            ' The interface is stored in the settings first, because CanUseLeitzCirScan below
            ' reads it from there.
            AppSettings.CMM.CmmAttributes.Interface = comboBox.Text

            ' The server fields and the scan option are updated only when PCD.App is set.
            If PCD.App IsNot Nothing Then

                If comboBox.Text.Equals("I++") Then
                    ' The CTS server fields appear only for the "I++" interface, and only when
                    ' PcdRegEntryExists reports the given entry.
                    Dim isIplusplusServerAvailable As Boolean = PcdRegEntryExists("Iplusplus", "CTSServer")
                    lblCtsServer.Visible = isIplusplusServerAvailable
                    tboxCtsServer.Visible = isIplusplusServerAvailable
                Else
                    lblCtsServer.Visible = False
                    tboxCtsServer.Visible = False

                End If

                chboxUseCir.Enabled = CanUseLeitzCirScan()
                tboxCtsServer.Text = Pcd_Settings.CtsServerID

            End If

        Catch ex As Exception

            WriteErrorMessage(ex, True)

        End Try

    End Sub

    Private Sub TboxRepeats_TextChanged(sender As Object, e As EventArgs) Handles tboxRepeats.TextChanged
        'Mit der Wahl von mehr als 1 Durchlauf, pro Messpunkt, können weitere Einstellungen getroffen werden.

        Try
            ' Val gives 0 for empty or non-numeric text. Writing "1" raises this event again, and
            ' that second pass hides the panel.
            Dim selectedTextbox As TextBox = DirectCast(sender, TextBox)

            'Wenn auf ungültigen Wert gesetzt wurde auf 1 setzen
            If Val(selectedTextbox.Text) = 0 Then selectedTextbox.Text = 1

            'Wenn in selektierter Textbox ein Wert größer 1 eingetragen wurde
            If Val(selectedTextbox.Text) > 1 Then
                ' A value above 1 shows the restart panel. For example, "3" shows it, and "1"
                ' hides it and resets the restart count and delay to 0.
                panRestartPcd.Visible = True
            Else
                panRestartPcd.Visible = False
                tboxPcdRestart.Text = 0
                tboxPcdDelayTime.Text = 0
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub

#End Region

#Region "Artefakt"

    Private Sub CbxArtName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxArtName.SelectedIndexChanged

        'Wenn Index ungleich 0 ist, wurde ein Artefakt gewaehlt. Dann wird fuer den Datagridview des Artefakts die DataSource neu gesetzt.
        Try

            'zum Setzen des Pfads
            Dim artefactFile As String = GetArtefactItem(Artefact.Type, cbxArtName.Text).File

            ' Index 0 is the blank entry and shows an empty artefact. Any other entry is read from
            ' its JSON file when the file exists, and otherwise the last imported artefact is
            ' shown.
            Select Case cbxArtName.SelectedIndex
                Case 0
                    FillArtefacts(EmptyArtefact)
                Case Else
                    If File.Exists(artefactFile) Then
                        tempArtefact = ReadJsonFile(Of RootArtefact)(artefactFile).Artefact
                        FillArtefacts(tempArtefact)
                    Else
                        FillArtefacts(import)
                    End If
            End Select

            ' The label shows the file path that GetArtefactItem reports for the current type and
            ' name.
            LblArtFullPath.Text = artefactFile

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub

#End Region

    'dev001

    Private Function CanUseLeitzCirScan() As Boolean
        Try
            ' True only when the stored interface text matches one of the two strings exactly,
            ' with case counting.
            Return {"I++", "LEITZ"}.Contains(AppSettings.CMM.CmmAttributes.Interface)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return False

    End Function

    'dev001

    'dev042

    Private Function EmptyArtefact() As ClsArtefact
        ' Type, name and serial come from the form, and the sub-objects start empty. The gauge
        ' gets an empty BindingList so that NewArtefact can add lengths to it.
        Dim empty_artefact As New ClsArtefact
        empty_artefact.Type = Artefact?.Type
        empty_artefact.Name = cbxArtName.Text
        empty_artefact.SNo = TbArtSNo.Text
        empty_artefact.Sphere = New Sphere
        empty_artefact.Ring = New Ring
        empty_artefact.Sph1Rt = New Sph1Rt
        empty_artefact.Sph2Rt = New Sph2Rt
        empty_artefact.Gauge = New Gauge With {.Lengths = New BindingList(Of GaugeLengths)}
        Return empty_artefact
    End Function

    'dev042
    Private Function NewArtefact(empty_artefact As ClsArtefact) As ClsArtefact
        Try
            ' dev042
            Dim new_artefact As ClsArtefact = empty_artefact

            ' Row positions match the order FillArtefacts uses: 0 sphere, 1 ring, 2 first
            ' rotary-table sphere, 3 second rotary-table sphere. A row with an empty serial in
            ' column 1 is skipped and keeps its blank values.
            Dim cart As DataGridView = DGVArtefacts
            For i As Integer = 0 To cart.RowCount - 1
                If Not String.IsNullOrEmpty(cart.Item(1, i).FormattedValue) Then
                    'Daten aus DataGridView in Classe speichern
                    Select Case i
                        Case 0
                            ' FormattedValue returns the displayed text, so numbers arrive as
                            ' strings in the grid's format and are converted when they are
                            ' assigned to the properties.
                            new_artefact.Sphere.SNo = cart.Item(1, i).FormattedValue
                            new_artefact.Sphere.CalDate = cart.Item(2, i).FormattedValue
                            new_artefact.Sphere.CalDiam = cart.Item(3, i).FormattedValue
                            new_artefact.Sphere.Form = cart.Item(4, i).FormattedValue
                            new_artefact.Sphere.Alpha = cart.Item(5, i).FormattedValue
                        Case 1
                            new_artefact.Ring.SNo = cart.Item(1, i).FormattedValue
                            new_artefact.Ring.CalDate = cart.Item(2, i).FormattedValue
                            new_artefact.Ring.CalDiam = cart.Item(3, i).FormattedValue
                            new_artefact.Ring.Form = cart.Item(4, i).FormattedValue
                            new_artefact.Ring.Alpha = cart.Item(5, i).FormattedValue
                        Case 2
                            new_artefact.Sph1Rt.SNo = cart.Item(1, i).FormattedValue
                            new_artefact.Sph1Rt.CalDate = cart.Item(2, i).FormattedValue
                            new_artefact.Sph1Rt.CalDiam = cart.Item(3, i).FormattedValue
                            new_artefact.Sph1Rt.Form = cart.Item(4, i).FormattedValue
                            new_artefact.Sph1Rt.Alpha = cart.Item(5, i).FormattedValue
                        Case 3
                            new_artefact.Sph2Rt.SNo = cart.Item(1, i).FormattedValue
                            new_artefact.Sph2Rt.CalDate = cart.Item(2, i).FormattedValue
                            new_artefact.Sph2Rt.CalDiam = cart.Item(3, i).FormattedValue
                            new_artefact.Sph2Rt.Form = cart.Item(4, i).FormattedValue
                            new_artefact.Sph2Rt.Alpha = cart.Item(5, i).FormattedValue
                    End Select
                End If

            Next

            Dim dgv_gauge As DataGridView = DgvGauge

            For rowIndex As Integer = 0 To dgv_gauge.RowCount - 1
                ' Every pass tests the serial in row 0. When that cell is blank the loop stops at
                ' once and the gauge stays empty.
                Dim isSnModified As Boolean = Not String.IsNullOrWhiteSpace(dgv_gauge(0, 0).FormattedValue)
                If Not isSnModified Then
                    Exit For
                Else
                    With new_artefact.Gauge
                        'Maßstab anlegen
                        If rowIndex = 0 Then
                            ' The gauge header (serial, material, date, alpha) is taken from row 0
                            ' only.
                            .SNo = dgv_gauge(0, 0).FormattedValue
                            .Material = dgv_gauge(1, 0).FormattedValue
                            .CalDate = dgv_gauge(2, 0).FormattedValue
                            .Alpha = dgv_gauge(3, 0).FormattedValue
                        End If
                        'Maßstabs-Längen anlegen
                        If Not String.IsNullOrWhiteSpace(dgv_gauge(5, rowIndex).FormattedValue) Then
                            ' A row counts as a length only when it has a nominal value. A missing
                            ' calibrated length is first written into the grid from the nominal
                            ' one, so nominal 100 with an empty calibrated cell stores 100 for
                            ' both.
                            If String.IsNullOrWhiteSpace(dgv_gauge(6, rowIndex).FormattedValue) Then
                                'wenn ein Wert für calLen nicht benötigt wird, diesen mit dem Nominal Wsert übersteuern
                                dgv_gauge(6, rowIndex).Value = dgv_gauge(5, rowIndex).FormattedValue
                            End If
                            Dim newLength As New GaugeLengths With {.Selected = dgv_gauge(4, rowIndex).FormattedValue, .NomLen = dgv_gauge(5, rowIndex).FormattedValue, .CalLen = dgv_gauge(6, rowIndex).FormattedValue}
                            ' Each length is added in grid order, which is the order FillArtefacts
                            ' later shows them in.
                            .Lengths.Add(newLength)
                        End If
                    End With
                End If
            Next

            ' The returned object is the one passed in, now filled with the grid values.
            Return new_artefact

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

        Return empty_artefact

    End Function

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        ' Closes the form without saving the grid contents.
        Close()
    End Sub

End Class
