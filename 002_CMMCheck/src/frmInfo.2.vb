''' <summary>
''' Shows an info dialog with assembly details, version, license fields and localized captions, all
''' filled in on load. The dialog opens over the main form's position. Closing it moves the main
''' form to wherever the dialog was left and shows it again. Each handler reports exceptions through
''' WriteErrorMessage instead of letting them propagate.
''' </summary>
Public Class frmInfo
    Private Sub frm_Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim StrAssembly As String = My.Application.Info.AssemblyName

            Me.Text = "Info " & My.Application.Info.AssemblyName

            LabelProductName.Text = My.Application.Info.AssemblyName

            ' The version text is the AktuellerTitel result for the beta flag, followed by the CPU
            ' setting in parentheses.
            LabelVersion.Text = AktuellerTitel(AppSettings.IsBETAVersion) & " (" & AppSettings.UsedCPU & ")"

            LabelCopyright.Text = My.Application.Info.Copyright
            LabelCompanyName.Text = My.Application.Info.CompanyName
            lbl_Kunde.Text = LicenseValid.CustomerName
            Lbl_Werk.Text = LicenseValid.Plant
            Lbl_DongleID.Text = LicenseValid.DongleID
            Lbl_Auftragsnummer.Text = LicenseValid.OrderNumber
            Lbl_Lizenzversion.Text = "Version " & LicenseValid.Version
            Lbl_Datum.Text = SpracheLizenzDauer()
            lbl_LizenzUmfang.Text = SpracheLizenzVariante()

            Lbl_art.Text = SpracheLizenzArt()

            ' Language strings 18–20 and 21–23 form two blocks, one per line, with a blank line
            ' between the blocks.
            Dim tempStr As String = LangStrForInfoAbout(18) & vbCrLf & LangStrForInfoAbout(19) & vbCrLf & LangStrForInfoAbout(20) & vbCrLf & vbCrLf & LangStrForInfoAbout(21) & vbCrLf & LangStrForInfoAbout(22) & vbCrLf & LangStrForInfoAbout(23)
            lbl_InfosUeber.Text = tempStr

            ' Aligns the dialog's top-left corner with the main form, so the closing handler can
            ' hand the position back.
            Me.Left = FrmHaupt.Left
            Me.Top = FrmHaupt.Top

            ' Replaces the assembly-name caption set earlier with the localized title.
            Me.Text = LangStrForInfoAbout(0)
            OKButton.Text = LangStrForInfoAbout(1)

            lblAllgemein.Text = LangStrForInfoAbout(2)
            lblLizenzinformationen.Text = LangStrForInfoAbout(3)
            Label1.Text = LangStrForInfoAbout(4)
            Label5.Text = LangStrForInfoAbout(5)
            Label2.Text = LangStrForInfoAbout(6)
            Label3.Text = LangStrForInfoAbout(7)
            Label4.Text = LangStrForInfoAbout(8)
            Label7.Text = LangStrForInfoAbout(9)
            Label8.Text = LangStrForInfoAbout(10)
            Label10.Text = LangStrForInfoAbout(11)

            ' ToUpper makes the match case-insensitive, so "nexcera" still selects the ceramic
            ' image. Any other material shows the steel image.
            Select Case AppSettings.GaugeMaterial.ToUpper
                Case "NEXCERA"
                    PictureBox2.Image = My.Resources.CerXZ
                Case Else
                    PictureBox2.Image = My.Resources.SteelXZ
            End Select

            Me.Refresh()

        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Try
            Me.Close()
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Private Sub frm_Info_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Copies the dialog's final position to the main form before showing it, so a moved
            ' dialog moves the main window too.
            With FrmHaupt
                .Left = Me.Left
                .Top = Me.Top
                .Show()
                .Refresh()
            End With
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub


End Class
