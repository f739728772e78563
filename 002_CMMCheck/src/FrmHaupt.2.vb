Imports Engine_PCDLRN
Partial Public Class FrmHaupt
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    ''' <summary>
    ''' Pads to three digits, so 1 becomes "001"; values above 999 keep all their digits.
    ''' </summary>
    Private FileNumber As String = String.Format("{0:000}", 1)
    Private MyLicense As New Engine_PCDLRN.License
    Private MSGBOXCommentsApplicationInformations As New Engine_PCDLRN.License.MSGBoxComments_ApplicationInformations
#Region "Declares"
#End Region
#Region "Form"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form is still released when disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
