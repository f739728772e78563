Public Class FrmTcpDiag

    Private Const RowHeight As Integer = 32

#Region "Constructor and UI Initialization"

    ''' <summary>
    ''' Creates a new TCP/IP diagnostics form.
    ''' </summary>
    ''' <param name="ip">Optional default IP address for the connection test.</param>
    ''' <param name="port">Optional default port number.</param>
    ''' <param name="question">Optional default question to send to the CMM.</param>
    Public Sub New(Optional ByVal ip As String = Nothing,
                   Optional ByVal port As Integer? = Nothing,
                   Optional ByVal question As String = Nothing)
        ' Initialize form layout and controls.
        InitializeUi(ip, port, question)
    End Sub

    ''' <summary>
    ''' Sets up all UI controls: predefined configuration selector, IP address,
    ''' port, question text box, test button, and output console.
    ''' </summary>
    ''' <param name="defaultIp">Default IP address to pre-fill in the IP combo box.</param>
    ''' <param name="defaultPort">Default port number to pre-fill in the Port combo box.</param>
    ''' <param name="defaultQuestion">Default question text to pre-fill in the Question box.</param>
    Private Sub InitializeUi(ByVal defaultIp As String, ByVal defaultPort As Integer?, ByVal defaultQuestion As String)
        ' Basic form properties.
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.Text = "TCP/IP Connection Test (System.IO.Pipelines Diagnostics)"
        Me.ClientSize = New Size(700, 500)
        Me.MinimumSize = New Size(600, 380)
        Me.StartPosition = FormStartPosition.CenterScreen

        ' Preset configurations declared in MdlEnvironment.
        Dim presets = MdlEnvironment.GetPredefinedConnectionConfigs()

        ' Root layout for UI controls.
        Dim table As New TableLayoutPanel() With {
            .Dock = DockStyle.Fill,
            .ColumnCount = 5,
            .RowCount = 4,
            .Padding = New Padding(10)
        }
        ' With 700 px client width, 700 - 20 padding - 295 fixed = 385 px, split 55:25 into about
        ' 265 px for IP and 120 px for port.
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 90))   ' column captions
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55))    ' IP address
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 45))   ' port caption
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25))    ' port
        table.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 160))   ' test button
        table.RowStyles.Add(New RowStyle(SizeType.Absolute, RowHeight)) ' preset dropdown
        table.RowStyles.Add(New RowStyle(SizeType.Absolute, RowHeight)) ' IP/Port fields
        table.RowStyles.Add(New RowStyle(SizeType.Absolute, RowHeight)) ' question
        table.RowStyles.Add(New RowStyle(SizeType.Percent, 100))        ' output (fills remaining height)

        ' Row 0: predefined configurations dropdown.
        lblPreset = New Label() With {.Text = "Predefined:", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        ' DropDownList blocks typed text, so SelectedIndex always maps to a listed item or the
        ' manual entry.
        cboPreset = New ComboBox() With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList, .Margin = New Padding(3, 6, 3, 3)}
        cboPreset.Items.Add("-- manual --")
        For Each c In presets
            cboPreset.Items.Add($"{c.Name} ({c.Ip}:{c.Port})")
        Next
        ' Selected before the handler is attached, so the handler never runs while cboIp and
        ' cboPort are still unassigned.
        cboPreset.SelectedIndex = 0
        AddHandler cboPreset.SelectedIndexChanged,
            Sub(sender As Object, e As EventArgs)
                ' Item 0 is the manual entry, so presets are shifted by one; manual gives -1 and
                ' leaves the typed IP and port untouched.
                Dim idx = cboPreset.SelectedIndex - 1

                If idx >= 0 AndAlso idx < presets.Count Then
                    cboIp.Text = presets(idx).Ip
                    cboPort.Text = presets(idx).Port.ToString()
                End If
            End Sub
        table.Controls.Add(lblPreset, 0, 0)
        table.Controls.Add(cboPreset, 1, 0)
        ' Spans columns 1 to 4 so the dropdown covers the full width right of its caption.
        table.SetColumnSpan(cboPreset, 4)

        ' Row 1: IP address and port inputs.
        lblIp = New Label() With {.Text = "IP Address:", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        ' DropDown lets the user type an address that is not in the preset list.
        cboIp = New ComboBox() With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDown, .Margin = New Padding(3, 6, 3, 3)}
        For Each ip In presets.Select(Function(p) p.Ip).Distinct()
            cboIp.Items.Add(ip)
        Next
        ' With no presets and no default, this is Nothing and the field stays empty.
        cboIp.Text = If(String.IsNullOrWhiteSpace(defaultIp), presets.Select(Function(p) p.Ip).FirstOrDefault(), defaultIp)

        lblPort = New Label() With {.Text = "Port:", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        cboPort = New ComboBox() With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDown, .Margin = New Padding(3, 6, 3, 3)}
        For Each p In presets.Select(Function(pr) pr.Port).Distinct()
            cboPort.Items.Add(p.ToString())
        Next
        ' With no presets, FirstOrDefault yields 0, so the port field shows "0" rather than
        ' staying empty.
        cboPort.Text = If(defaultPort Is Nothing, presets.Select(Function(pr) pr.Port).FirstOrDefault().ToString(), defaultPort.Value.ToString())

        btnTest = New Button() With {.Text = "Test Connection", .Dock = DockStyle.Fill, .Margin = New Padding(10, 3, 3, 3)}
        AddHandler btnTest.Click, AddressOf BtnTest_Click
        table.Controls.Add(lblIp, 0, 1)
        table.Controls.Add(cboIp, 1, 1)
        table.Controls.Add(lblPort, 2, 1)
        table.Controls.Add(cboPort, 3, 1)
        table.Controls.Add(btnTest, 4, 1)

        ' Row 2: diagnostic question.
        lblQuestion = New Label() With {.Text = "Question:", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        txtQuestion = New TextBox() With {
            .Text = If(String.IsNullOrWhiteSpace(defaultQuestion), "CMMTYP", defaultQuestion),
            .Dock = DockStyle.Fill,
            .Margin = New Padding(3, 6, 3, 3)
        }
        table.Controls.Add(lblQuestion, 0, 2)
        table.Controls.Add(txtQuestion, 1, 2)
        table.SetColumnSpan(txtQuestion, 4)

        ' Row 3: log/answer output area spanning the full width.
        txtOutput = New TextBox() With {
            .Dock = DockStyle.Fill,
            .Multiline = True,
            .ScrollBars = ScrollBars.Vertical,
            .WordWrap = True,
            .ReadOnly = True,
            .Font = New Font("Consolas", 9),
            .Margin = New Padding(0, 8, 0, 0)
        }
        table.Controls.Add(txtOutput, 0, 3)
        table.SetColumnSpan(txtOutput, 5)

        Me.Controls.Add(table)
    End Sub

    ''' <summary>
    ''' Appends a timestamped message to the output log text box.
    ''' </summary>
    ''' <param name="msg">Message text to log.</param>
    Private Sub Log(ByVal msg As String)
        ' Millisecond timestamps, e.g. "[14:03:07.125]", let gaps between steps be read off the
        ' log.
        txtOutput.AppendText($"[{DateTime.Now:HH:mm:ss.fff}] {msg}{Environment.NewLine}")
        ' Moving the caret to the end keeps the newest line in view.
        txtOutput.SelectionStart = txtOutput.TextLength
        txtOutput.ScrollToCaret()
    End Sub

#End Region

#Region "Test Execution"

    ''' <summary>
    ''' Handles the Test Connection button click. Creates a TcpIpConnect instance
    ''' with the current IP, port, and question on a background task,
    ''' and logs the result or any error details.
    ''' </summary>
    ''' <param name="sender">The Test Connection button that was clicked.</param>
    ''' <param name="e">Event arguments.</param>
    Private Async Sub BtnTest_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim ip = cboIp.Text.Trim()
        Dim question = txtQuestion.Text.Trim()

        Dim port As Integer
        ' Returns before the button is disabled, so a bad port leaves the form ready for another
        ' try.
        If Not Integer.TryParse(cboPort.Text.Trim(), port) Then
            Log($"[ERROR] Invalid Port: '{cboPort.Text}'")
            Return
        End If

        ' Disabled to prevent overlapping tests; the Finally block re-enables it on every path.
        btnTest.Enabled = False
        Log($"--- Test started: ip={ip}, port={port}, question=""{question}"" ---")

        Dim sw As Stopwatch = Stopwatch.StartNew()

        Try
            Dim conn As TcpIpConnect = Nothing
            ' The constructor runs off the UI thread so the form stays responsive; conn is only
            ' read after the await completes.
            Await Task.Run(Sub() conn = New TcpIpConnect(ip, port, question))

            ' Stopped here so the time covers only the connection call, not the logging.
            sw.Stop()
            Log($"Total duration: {sw.ElapsedMilliseconds} ms")

            ' Error may be Nothing as well as empty, so both are checked.
            If conn.Error IsNot Nothing AndAlso conn.Error.Count > 0 Then
                For Each errorText In conn.Error
                    Log($"[ERROR] {errorText}")
                Next
            End If

            If Not String.IsNullOrEmpty(conn.Answer) Then
                Log($"Answer: ""{conn.Answer}""")
            Else
                Log("No answer received (Nothing/Empty).")
            End If

        Catch ex As Exception
            sw.Stop()
            ' The elapsed time shows how long the call ran before it threw.
            Log($"[EXCEPTION] after {sw.ElapsedMilliseconds} ms: {ex.Message}")
        Finally
            ' The extra line break separates consecutive runs in the log.
            Log("--- Test ended ---" & Environment.NewLine)
            btnTest.Enabled = True
        End Try
    End Sub

#End Region

End Class
