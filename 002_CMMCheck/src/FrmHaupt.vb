' Declares one part of a Windows form class, holding the designer's component container and
' private state fields: a window state, a flag, an index, a counter, four strings and an untyped
' object.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmHaupt
    Inherits System.Windows.Forms.Form

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    Private WinStatus As System.Windows.Forms.FormWindowState
    Private FirstFormLoaded As Boolean
    Private lastIndex As Integer
    Private OutputFolder As String
    Private OutFileNameSingle As String
    Private TempFolder As String
    Private RemainRun As Integer
    Private ArtOriPicList As Object
    Private CopyPrg As String

End Class
