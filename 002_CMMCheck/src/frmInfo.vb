''' <summary>
''' Info dialog that fills its labels with assembly metadata, license details from LicenseValid and
''' localized texts from LngInfoAbout, and shows an image chosen by the gauge material. It opens at
''' FrmFirst's screen position, and on closing hands its own position back to FrmFirst and shows and
''' refreshes it, so the two forms share one on-screen location.
''' </summary>
Public Class FrmInfo

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Runs on Shown, after Load has filled every label, so recoloring covers the final
        ' captions.
        Call RecolorThemes(Me, My.Settings.ThemeLight)
    End Sub

Private Sub Frm_Info_Load(sender As Object, e As EventArgs) Handles Me.Load
    Try

        Dim ProductName As String

        ' Programmname ändern, Hinweis auf die Pilotbetaversion erzeugen bzw. aus dem Sub Programmversion ziehen
        ProductName = My.Application.Info.AssemblyName
        ' This caption is replaced further down by LngInfoAbout(0).
        Me.Text = "Info " & My.Application.Info.AssemblyName
        LabelProductName.Text = My.Application.Info.AssemblyName
        LabelVersion.Text = GetTitle(App.IsBeta) & " (" & App.UsedCPU & ")"
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName

        lbl_Kunde.Text = LicenseValid.CustomerName
        Lbl_Werk.Text = LicenseValid.Plant
        Lbl_DongleID.Text = LicenseValid.DongleID
        Lbl_Auftragsnummer.Text = LicenseValid.OrderNumber
        Lbl_Lizenzversion.Text = "Version " & LicenseValid.Version

        'Die Lizenzdauer, Variante und Art wird abhängig vdo der Softwaresprache angepasst
        Lbl_Datum.Text = SpracheLizenzDauer()
        lbl_LizenzUmfang.Text = SpracheLizenzVariante()
        Lbl_art.Text = SpracheLizenzArt()

        'Infotext abhängig von der Softwaresprache
        Dim lngInfo_About As String
            ' Builds three lines from entries 18–20, a blank line, then three lines from entries
            ' 21–23.
            lngInfo_About = LngInfoAbout(18) & vbCrLf & LngInfoAbout(19) & vbCrLf & LngInfoAbout(20) & vbCrLf & vbCrLf &
                            LngInfoAbout(21) & vbCrLf & LngInfoAbout(22) & vbCrLf & LngInfoAbout(23)

        lbl_InfosUeber.Text = lngInfo_About

        ' Opens exactly where FrmFirst currently sits.
        Left = FrmFirst.Left
        Top = FrmFirst.Top

        'Labels einem Wert aus dem Array zuweisen
        Me.Text = LngInfoAbout(0)
        OKButton.Text = LngInfoAbout(1)
        lblAllgemein.Text = LngInfoAbout(2)
        lblLizenzinformationen.Text = LngInfoAbout(3)
        Label1.Text = LngInfoAbout(4)
        Label5.Text = LngInfoAbout(5)
        Label2.Text = LngInfoAbout(6)
        Label3.Text = LngInfoAbout(7)
        Label4.Text = LngInfoAbout(8)
        Label7.Text = LngInfoAbout(9)
        Label8.Text = LngInfoAbout(10)
        Label10.Text = LngInfoAbout(11)

        'Kresil je nach Materialart dementsprechend anzeigen
        Select Case Artefact.Gauge.Material.ToUpper
            Case "NEXCERA"
                PictureBox2.Image = My.Resources.CerXZ
            Case Else 'StahlXZ
                PictureBox2.Image = My.Resources.SteelXZ
        End Select

        Refresh()
    Catch ex As Exception
        ' Any failure while loading is reported and the form still opens with whatever was set so
        ' far.
        Call WriteErrorMessage(ex, True)
    End Try
End Sub

Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
    Try
        Me.Close()
    Catch ex As Exception
        Call WriteErrorMessage(ex, True)
    End Try
End Sub

Private Sub FrmInfo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    Try
        ' Copies the dialog's final position back, so FrmFirst reappears wherever the user moved
        ' the dialog.
        With FrmFirst
            .Left = Me.Left
            .Top = Me.Top
            .Show()
            .Refresh()
        End With
    Catch ex As Exception
        Call WriteErrorMessage(ex, True)
    End Try
End Sub
End Class
