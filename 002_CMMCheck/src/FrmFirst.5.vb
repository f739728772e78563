' Declares the form's shared fields and a dispose override that releases designer components
' before the base form.
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.Resources
Imports System.Threading
Imports Newtonsoft.Json.Linq
Imports PCDLRN
Imports PcdmisSettings
Imports System.Windows

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmFirst
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Two lookups: one from a string key to its menu item, the other from a menu name to a string.
    ''' </summary>
    Private languageMenuMap As Dictionary(Of String, ToolStripMenuItem)
    Private languageByMenuName As Dictionary(Of String, String)
    Private tipComboBoxes As ComboBox()
    Private mpTipComboBoxes As ComboBox()
    Private nonRtCheckBoxes As CheckBox()
    Private modeCheckBoxes As CheckBox()
    Private testSelectionCheckBoxes As CheckBox()
    Private noGaugeSelectionCheckBoxes As CheckBox()
    Private lastPictureListKey As String
    Private lastPictureList As List(Of Bitmap)
    Private currentTipNicknames As String()
    Private PcdIsRunning As Boolean
    Private ClearRoutinesOnShown As Boolean
    Private ThZipRoutines As Thread

    Private updater As LORROTIX.Updater

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if releasing components throws.
        Try
            ' False disposing means finalization, so managed components are skipped; a Nothing
            ' container is skipped too.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
