''' <summary>
''' Fills and styles the application's WinForms DataGridView controls. FillDgvGauge turns the gauge
''' lengths of the global Artefact into a one-row grid of check boxes. DgvFormat and
''' SetDataGridViewColorsFormats apply borders, colours and Open Sans fonts, the first from colours
''' passed in by the caller and the second from a fixed dark palette. Dgv_DataError has the
''' signature of the DataGridView.DataError event, so it can be attached as that event's handler.
''' </summary>
Module MdlDGV
    ''' <summary> Fill DGV with values using a datatable </summary>
    Public Sub FillDgvGauge(dgv As DataGridView)
        Try
            Dim dt As New DataTable
            Dim lang As ClsLanguageItems = MdlLanguage.LngSettingsArt

            ' fill dgv with probes
            dgv.SuspendLayout()

            ' clear existing DGV
            dgv.DataSource = Nothing

            ' The null-conditional chain gives Nothing when Artefact, Gauge or Lengths is Nothing,
            ' and the If treats that as False. In that case the grid stays empty because its
            ' DataSource was already cleared.
            If Artefact?.Gauge?.Lengths?.Count > 0 Then
                ' get all lengths and selection state
                Dim len As List(Of Integer) = (From t In Artefact.Gauge.Lengths Select t.NomLen).ToList()
                Dim sel As List(Of Boolean) = (From t In Artefact.Gauge.Lengths Select t.Selected).ToList()
                ' create length columns
                For Each l In len
                    ' Each nominal length becomes the name of a Boolean column, so two equal
                    ' lengths would raise a duplicate-column exception, which the Catch logs. For
                    ' example, lengths 100, 200 and 300 with Selected True, False and True give
                    ' columns "100", "200" and "300" and one row holding True, False and True.
                    dt.Columns.Add(l, System.Type.GetType("System.Boolean"))
                Next
                ' create rows
                Dim DtRow As DataRow = dt.NewRow()
                For i As Integer = 0 To sel.Count - 1
                    DtRow(i) = sel(i)
                Next
                dt.Rows.Add(DtRow)
                dgv.DataSource = dt

                ' set column width
                For Each col As DataGridViewColumn In dgv.Columns
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next

                ' Custom selection colours are applied only when the light theme is off, one call
                ' for each cell of the single row.
                If My.Settings.ThemeLight = False Then
                    If dgv.RowCount > 0 Then
                        For Each c As DataGridViewCell In dgv.Rows(0).Cells
                            RecolorSelection(dgv, c.ColumnIndex, c.RowIndex)
                        Next
                    End If
                End If
            End If
            dgv.ResumeLayout()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the caller's colours to the cells, headers and background. Returns True on success,
    ''' or False after the error has been logged.
    ''' </summary>
    Function DgvFormat(ByRef MyDGV As DataGridView, ForeColor As Color, BackColor As Color, DefaultCellBackColor As Color,
                   HeaderBackColor As Color, AlternateBackColor As Color,
                   Optional UseAlternativeRowDefaultCellStyle As Boolean = False
                   ) As Boolean
        Try
            With MyDGV
                .CellBorderStyle = DataGridViewCellBorderStyle.Single
                .EnableHeadersVisualStyles = False
                .BorderStyle = BorderStyle.None
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None

                .DefaultCellStyle.BackColor = DefaultCellBackColor
                .BackgroundColor = BackColor
                .ColumnHeadersDefaultCellStyle.BackColor = HeaderBackColor
                .RowHeadersDefaultCellStyle.BackColor = HeaderBackColor
                .RowsDefaultCellStyle.BackColor = DefaultCellBackColor

                .DefaultCellStyle.ForeColor = ForeColor
                .ColumnHeadersDefaultCellStyle.ForeColor = ForeColor
                .RowHeadersDefaultCellStyle.ForeColor = ForeColor
                .RowsDefaultCellStyle.ForeColor = ForeColor

                .Font = New Font("Open Sans", 9, FontStyle.Regular)

                ' Select Case True runs the first Case whose expression is True.
                ' FrmFirst.DgvLengths gets uniform 9pt regular fonts, and every other grid gets
                ' 9.75pt fonts with bold column headers.
                Select Case True
                    Case MyDGV Is FrmFirst.DgvLengths
                        .ColumnHeadersDefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Regular)
                        .DefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Regular)
                        .RowHeadersDefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Regular)
                        .RowsDefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Regular)
                        .RowTemplate.DefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Regular)
                    Case Else
                        .ColumnHeadersDefaultCellStyle.Font = New Font("Open Sans", 9.75, FontStyle.Bold)
                        .DefaultCellStyle.Font = New Font("Open Sans", 9.75, FontStyle.Regular)
                        .RowHeadersDefaultCellStyle.Font = New Font("Open Sans", 9.75, FontStyle.Regular)
                        .RowsDefaultCellStyle.Font = New Font("Open Sans", 9.75, FontStyle.Regular)
                        .RowTemplate.DefaultCellStyle.Font = New Font("Open Sans", 9.75, FontStyle.Regular)
                End Select

                ' Alternating-row styling is applied only on request, and its font stays at 9pt
                ' whichever font branch was taken above.
                If UseAlternativeRowDefaultCellStyle Then
                    .AlternatingRowsDefaultCellStyle.Font = New Font("Open Sans", 9, FontStyle.Regular)
                    .AlternatingRowsDefaultCellStyle.BackColor = AlternateBackColor
                    .AlternatingRowsDefaultCellStyle.ForeColor = ForeColor
                End If
            End With

            Return True

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary> Set basic formatting for datagrid views (for ALL DGVs!) </summary>
    ''' <param name="MyDGV">        </param>
    ''' <param name="ForeColor">    </param>
    ''' <param name="BackgroundColor">   </param>
    Public Function SetDataGridViewColorsFormats(ByRef MyDGV As DataGridView,
                                                 ForeColor As Color,
                                                 BackgroundColor As Color,
                                                 Optional UseAlternativeRowDefaultCellStyle As Boolean = False
                                                 ) As Boolean
        ' Unlike DgvFormat, only the text colour and background colour come from the caller. The
        ' cell and header backgrounds are fixed dark RGB values, with 8.25pt cell fonts and 9.75pt
        ' header fonts.
        Try
            With MyDGV
                .CellBorderStyle = DataGridViewCellBorderStyle.Single
                .EnableHeadersVisualStyles = False
                .BorderStyle = BorderStyle.None
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None

                .DefaultCellStyle.BackColor = Color.FromArgb(31, 56, 63)
                .BackgroundColor = BackgroundColor
                .EnableHeadersVisualStyles = False
                .ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(63, 83, 90)
                .RowHeadersDefaultCellStyle.BackColor = Color.FromArgb(63, 83, 90)
                .RowsDefaultCellStyle.BackColor = Color.FromArgb(31, 56, 63)

                .DefaultCellStyle.ForeColor = ForeColor
                .ColumnHeadersDefaultCellStyle.ForeColor = ForeColor
                .RowHeadersDefaultCellStyle.ForeColor = ForeColor
                .RowsDefaultCellStyle.ForeColor = ForeColor

                .Font = New Font("Open Sans", 8.25, FontStyle.Regular)
                .ColumnHeadersDefaultCellStyle.Font = New Font("Open Sans", 9.75, FontStyle.Regular)
                .DefaultCellStyle.Font = New Font("Open Sans", 8.25, FontStyle.Regular)
                .RowHeadersDefaultCellStyle.Font = New Font("Open Sans", 9.75, FontStyle.Regular)
                .RowsDefaultCellStyle.Font = New Font("Open Sans", 8.25, FontStyle.Regular)
                .RowTemplate.DefaultCellStyle.Font = New Font("Open Sans", 8.25, FontStyle.Regular)


                If UseAlternativeRowDefaultCellStyle Then
                    .AlternatingRowsDefaultCellStyle.Font = New Font("Open Sans", 8.25, FontStyle.Regular)
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(10, 50, 50)
                    .AlternatingRowsDefaultCellStyle.ForeColor = ForeColor
                End If
            End With

            Return True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Shows the exception message together with the header text of the failing column.
    ''' </summary>
    Public Sub Dgv_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim columnName As String = "Column: " & dgv.Columns(e.ColumnIndex).HeaderText
        MessageBox.Show(e.Exception.Message.ToString() & vbCrLf & columnName, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Only for a ConstraintException are error marks set on the row and the cell and the
        ' rethrow switched off.
        If TypeOf e.Exception Is ConstraintException Then
            dgv.Rows(e.RowIndex).ErrorText = "an error"
            dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
            e.ThrowException = False
        End If

        ' Makes the failing cell current again and selects all of its text so the user can correct
        ' it. The DataGridView indexer takes the column first and then the row. If this fails, for
        ' example because the editing control is not a TextBox or the cell value is Nothing, the
        ' empty Catch ignores it.
        Try
            'Kick back into edit mode
            Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)
            dgv.CurrentCell = cell
            cell.Selected = True
            CType(dgv.EditingControl, TextBox).SelectionStart = 0
            CType(dgv.EditingControl, TextBox).SelectionLength = cell.Value.ToString().Length
        Catch exce As Exception
        End Try
    End Sub
End Module
