' Form class that keeps fixed string arrays: three category names, and three option lists whose
' name prefixes match those categories; on disposal it releases the designer's component container
' before the base form.
Partial Public Class FrmEinstellungen
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    Private ReadOnly CmmList As String() = New String() {"PMM", "Reference", "Global"}
    Private FrmLoaded As Boolean = False
    Dim PmmList As String() = New String() {"C", "F", "G", "Xi", "Infinity", "Ultra"}
    Dim RefList As String() = New String() {"HP", "Xe", "Xi"}
    Dim GloList As String() = New String() {"S Blue", "S Chrome", "S Green"}

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit dispose and only when the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally, so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
