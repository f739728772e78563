' Declares the settings form's controls and class-level state: artefact type and path labels, a
' CMM-type checkbox, working ClsArtefact and ClsAppGeneral instances, import and save flags, and
' gauge material lists.
Imports System.Runtime.InteropServices
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSettings      'deklarieren Klassenlevelvariablen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LblArtType As Label
    Friend WithEvents TbArtType As TextBox
    Friend WithEvents LblArtFullPath As Label
    Friend WithEvents LblArtFileName As Label
    Friend WithEvents ChGetCmmType As CheckBox

    ''' <summary>
    ''' Looked up once for the whole type because DoubleBuffered is a non-public instance member of
    ''' Control, reachable from outside the control only through reflection.
    ''' </summary>
    Private Shared ReadOnly DoubleBufferedProperty As System.Reflection.PropertyInfo = GetType(Control).GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)

    Private SectionExists As Boolean
    Private EntryExists As Boolean

    Private import As ClsArtefact
    Private tempArtefact As ClsArtefact
    Private tempGeneral As ClsAppGeneral

    Private newArtefactImport As Boolean
    Private newArtefactSaved As Boolean

    ''' <summary>
    ''' Shared ReadOnly fixes the array reference, but its elements stay writable.
    ''' </summary>
    Private Shared ReadOnly GaugeMaterialsAll As String() = {"Steel", "Nexcera"}
    Private Shared ReadOnly GaugeMaterialsSteel As String() = {"Steel"}

End Class
