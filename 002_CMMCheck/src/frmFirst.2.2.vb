Imports CMM_Check.CustControl
Imports System.Threading
Imports TM = System.Windows.Forms.Timer
Imports Telerik.Windows.Zip
Imports System.Diagnostics.Eventing
Imports SWF = System.Windows.Forms
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports PCDLRN
Imports CMM_Check.Classes
Imports DM = CMM_Check.My.Resources.DefaultMaterial
Imports FM = CMM_Check.My.Resources.ScopeMaterial
Imports System.Runtime.CompilerServices

Partial Public Class FrmFirst
    Inherits Form

    Sub New()

        ' App is assigned first, before the startup check runs and before any thread is started.
        App = New ClsApplication With {
                    .IsBeta = False
                }


        ' ZipRoutines runs only when a debugger is attached. Otherwise ThZipRoutines stays
        ' Nothing.
        If Debugger.IsAttached Then
            ' The name shows up in the debugger's thread list. The thread is a foreground thread,
            ' so the process stays alive until ZipRoutines returns unless End stops it first.
            ThZipRoutines = New Thread(AddressOf ZipRoutines) With {.Name = NameOf(ThZipRoutines)}
            ThZipRoutines.Start()
        End If

        ' On a failed check, End ends the process at once, so InitializeComponent never runs and
        ' none of the controls are created.
        If Not CheckOnStart() Then
            Application.Exit()
            End
        End If


        InitializeComponent()


    End Sub



End Class
