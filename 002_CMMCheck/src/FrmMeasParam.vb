''' <summary>
''' Form for editing the CMM measurement parameters and the scan point density. On load, every
''' TextBox and the scan filter combo get a shared key filter, captions are filled from the
''' LngMeasParam text list, and the fields are filled from AppSettings.CMM.CmmMeasParam and
''' Pcd_Settings. OK writes the fields back, saves the density separately, and then closes the form.
''' Cancel closes without writing. Closing the form in any way shows FrmFirst again.
''' </summary>
Public Class FrmMeasParam

    '====================================================================================================
    ' Formdeklarationen
    '====================================================================================================

#Region "Formdeklarationen"

    '----------------------------------------------------------------------------------------------------
    ' Formload/Close
    '----------------------------------------------------------------------------------------------------

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Call RecolorThemes(Me, My.Settings.ThemeLight)

        'ToggleFly
        ToggleFly.OffBackColor = Color.Silver
        ToggleFly.OffToggleColor = Color.DimGray
        ' The toggle's off colors are set after the theme pass, and Invalidate forces a repaint so
        ' they show at once.
        ToggleFly.Invalidate()

    End Sub
    Private Sub FrmMeasParam_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            'EingabeFilter
            For Each tb As TextBox In GetAllControls(Of TextBox)(Me)
                ' The combo box is not a TextBox, so GetAllControls does not return it and its
                ' handler is added separately below.
                AddHandler tb.KeyPress, AddressOf EingabeFilter
            Next
            AddHandler cbxScanFlt.KeyPress, AddressOf EingabeFilter

            'Controltexte
            Dim LngTxt As List(Of String) = LngMeasParam

            ' Index 7 serves all three speed units, 12 and 13 are the fly on/off states, and 14
            ' and 15 are the buttons, so the list needs at least 16 entries; a shorter list throws
            ' and is reported by the Catch.
            Me.Text       = LngTxt(0)
            lblMoveSpd.Text = LngTxt(1)
            lblMeasSpd.Text = LngTxt(2)
            lblPrehit.Text  = LngTxt(3)
            lblScanSpd.Text = LngTxt(4)
            lblDensity.Text = LngTxt(5)
            lblScanFlt.Text = LngTxt(6)

            unitMoveSpd.Text = LngTxt(7)
            unitMeasSpd.Text = LngTxt(7)
            unitPrehit.Text  = LngTxt(8)
            unitScanSpd.Text = LngTxt(7)
            unitDensity.Text = LngTxt(9)
            unitScanFlt.Text = LngTxt(10)

            LblFly.Text = LngTxt(11)

            butOK.Text = LngTxt(14)
            butCancel.Text = LngTxt(15)

            'CMM Messparameter darstellen
            With AppSettings.CMM.CmmMeasParam
                tboxMoveSpd.Text = .MoveSpeed
                tboxMeasSpd.Text = .MeasSpeed
                tboxPrehit.Text = .Prehit
                tboxScanSpd.Text = .ScanSpeed
                cbxScanFlt.Text = .ScanFilter
                ToggleFly.Checked = .UseFly
            End With

            LblFlyState.Text = If(AppSettings.CMM.CmmMeasParam.UseFly, LngMeasParam(12), LngMeasParam(13))
            ' Point density belongs to Pcd_Settings, not the CMM parameters, and is saved by its
            ' own path in ButOK_Click.
            tboxDensity.Text = Pcd_Settings.PointDensity

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try

    End Sub
    Private Sub ToggleFly_CheckedChanged(sender As Object, e As EventArgs) Handles ToggleFly.CheckedChanged
        ' The sender is cast to the toggle, so this local shadows the form field of the same name.
        Dim ToggleFly As CustControl.CustomToggleButton = sender
        LblFlyState.Text = If(ToggleFly.Checked, LngMeasParam(12), LngMeasParam(13))
    End Sub
    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles butOK.Click

        Try
            With AppSettings.CMM.CmmMeasParam
                .MoveSpeed = tboxMoveSpd.Text
                .MeasSpeed = tboxMeasSpd.Text
                .Prehit = tboxPrehit.Text
                .ScanSpeed = tboxScanSpd.Text
                .ScanFilter = cbxScanFlt.Text
                .UseFly = ToggleFly.Checked
            End With

            ' The registry write is skipped when the box text equals the current density, and the
            ' value SetPcdRegValue returns becomes the cached one.
            If tboxDensity.Text.Equals(Pcd_Settings.PointDensity) = False Then
                Pcd_Settings.PointDensity = SetPcdRegValue("USER_ANALOG_PROBING", "ScanPointDensity", tboxDensity.Text, GetType(Double))
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        Finally
            ' The form closes even when saving throws, and any parameters assigned before the
            ' failure stay changed.
            Me.Close()
        End Try

    End Sub
    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    Private Sub FrmMeasParam_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            With FrmFirst
                ' Any close, by OK, Cancel or the window itself, returns to FrmFirst centered on
                ' screen.
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub
    Private Sub FrmMeasParam_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then OpenManual()
    End Sub

#End Region

End Class
