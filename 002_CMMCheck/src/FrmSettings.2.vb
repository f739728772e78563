' Holds a settings form's fixed name lists (one top-level list of four entries and four sub-lists
' whose names echo them) and the designer-style construction and disposal.
Partial Public Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private ReadOnly CmmList As String() = {"PMM", "Reference", "Global", "Maestro"}
    Private ReadOnly PmmList As String() = {"C", "F", "G", "Xi", "Infinity", "Ultra"}
    Private ReadOnly RefList As String() = {"HP", "Xe", "Xi"}
    Private ReadOnly GloList As String() = {"S Blue", "S Chrome", "S Green"}
    Private ReadOnly MaeList As String() = {"Scan+", "Touch+", "Speed"}

    Private FrmLoaded As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, since it creates the designer's controls and components.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit dispose, and only if the
            ' designer created any.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes the base form release its handle even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
