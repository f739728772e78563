<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmEinstellungen
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' SectionExists and EntryExists are instance fields that start False. Whatever a call leaves
    ''' in them carries over to later calls on the same form, so each check should set them before
    ''' they are read.
    ''' </summary>
    Private SectionExists As Boolean
    Private EntryExists As Boolean
End Class
