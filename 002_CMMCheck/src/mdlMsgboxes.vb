''' <summary>
''' Shows the application's localized message boxes. Each method fetches a text by index from
''' MdlLanguage.LngCommentMsgBox, sometimes wraps an argument in angle brackets or puts it in place
''' of a "{0}" placeholder, and shows the result with a new TopMost form as owner so the dialog
''' comes up in front of other windows. Most methods log their own exceptions through
''' WriteErrorMessage(ex, True). Some return a value so the caller can branch: Booleans for
''' validation checks and Integer codes for Yes/No/Cancel questions. The module-level txt field is
''' scratch text that each call overwrites, and MsgTitle is built once when the module is first
''' used.
''' </summary>
Module MdlMsgBoxes

    ''' <summary>
    ''' Holds only the text of the message being built; every method that uses it assigns it before
    ''' showing, so an earlier value never leaks into a later message.
    ''' </summary>
    Private txt As String
    ''' <summary>
    ''' The title is the product name and product version joined by two spaces, and it is shared by
    ''' every dialog in this module.
    ''' </summary>
    Private ReadOnly MsgTitle As String = $"{Application.ProductName}  {Application.ProductVersion}"

    Public Sub MsgNoProbeSet()
        Try
            txt = MdlLanguage.LngCommentMsgBox(2)
            ' The owner form is created only so the box inherits TopMost; the form itself is never
            ' shown.
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgPcdNotFound()
        Try
            txt = MdlLanguage.LngCommentMsgBox(3)
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgDifUserRights()
        Try
            txt = MdlLanguage.LngCommentMsgBox(4)
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgLoPcdVersion()
        Try
            txt = MdlLanguage.LngCommentMsgBox(5)
            ' The supported version follows the localized text after a space and ends with "!", so
            ' the text for index 5 should read as a lead-in to a version number.
            MessageBox.Show(New Form() With {.TopMost = True}, $"{txt} {SupportedVersion}!", MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' No return type is declared, so the Boolean result comes back as Object. Unlike most methods
    ''' here, an exception gives False without being logged.
    ''' </summary>
    Public Function MsgExtAligExists(strExtAlignment As String)
        Try
            If My.Computer.FileSystem.FileExists(strExtAlignment.ToUpper) Then
                Return True
            Else
                ' Only the file name is shown, not the folder. For example, "C:\Align\part.aln" is
                ' shown as "<part.aln>" on the line above the localized text.
                Dim strShortAlignmentFile As String = $"<{IO.Path.GetFileName(strExtAlignment)}>"
                txt = MdlLanguage.LngCommentMsgBox(6)
                MessageBox.Show(New Form() With {.TopMost = True}, strShortAlignmentFile & vbNewLine & txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub MsgNoTestSet()
        Try
            txt = MdlLanguage.LngCommentMsgBox(7)
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgNoLenSelected()
        Try
            txt = MdlLanguage.LngCommentMsgBox(8)
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgPartProgramNotFound(TestPp As String)
        Try
            txt = MdlLanguage.LngCommentMsgBox(9)
            MessageBox.Show(New Form() With {.TopMost = True}, $"{txt} <{TestPp}>", MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Function MsgManAligTimeExpired(s As String) As Integer
        Try
            txt = $"<{s}>{vbNewLine}{MdlLanguage.LngCommentMsgBox(10)}"
            ' The "{0}" placeholder in text 10 is replaced with the configured warning limit,
            ' which is added after the bracketed name and line break have already been prepended.
            txt = txt.Replace("{0}", CStr(AppSettings.AppGeneral.WarnLimitExtAlign))
            ' Yes maps to 1 and No to 2. Cancel, closing the box, or an exception (through the
            ' final Return) all give 3.
            Dim msgBoxResult As DialogResult = MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If msgBoxResult = DialogResult.Yes Then
                Return 1
            ElseIf msgBoxResult = DialogResult.No Then
                Return 2
            Else
                Return 3
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return 3
    End Function

    Public Sub MsgArtFileSaved(strFile As String)
        Try
            Dim msg1 As String = MdlLanguage.LngCommentMsgBox(11)
            Dim msg2 As String = MdlLanguage.LngCommentMsgBox(12)

            ' The three parts are joined with no separator, so any spaces or line breaks around
            ' the file name must already be in texts 11 and 12.
            MessageBox.Show(New Form() With {.TopMost = True}, msg1 & strFile & msg2, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Checks the five fixture combo boxes on FrmFirst in order: blanks, then duplicates, then the
    ''' unload setting. Only the first failing check shows its message, and True means all three
    ''' passed.
    ''' </summary>
    Public Function MsgCheckMP() As Boolean
        Try
            Dim msg1 As String = MdlLanguage.LngCommentMsgBox(13)
            Dim msg2 As String = MdlLanguage.LngCommentMsgBox(14)
            Dim msg3 As String = MdlLanguage.LngCommentMsgBox(15)

            'Prüfen ob leere Werkstückaufnahmen vorhanden sind
            Dim cbx_Tips = New List(Of ComboBox) From {FrmFirst.cbxTip1, FrmFirst.cbxTip2, FrmFirst.cbxTip3, FrmFirst.cbxTip4, FrmFirst.cbxTip5}
            ' Text that is empty or only whitespace counts as blank, and any one blank box stops
            ' the check with an error.
            If cbx_Tips.Where(Function(x) String.IsNullOrWhiteSpace(x.Text)).Count > 0 Then
                MessageBox.Show(New Form() With {.TopMost = True}, msg1, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            'Suchen nach doppelten Einträgen
            If cbx_Tips.GroupBy(Function(x) x.Text).Where(Function(g) g.Count > 1).Count > 0 Then
                MessageBox.Show(New Form() With {.TopMost = True}, msg2, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            'Soll Tisch entladen werden wenn Werkstückaufnahmen falsch.
            If AppSettings.AppGeneral.UsePart.TCh AndAlso String.IsNullOrEmpty(Pcd_Settings.UnloadProbe) Then
                MessageBox.Show(New Form() With {.TopMost = True}, msg3, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Return True
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        ' Reached only after an exception, so a failed check counts as not passed.
        Return False
    End Function

    ''' <summary>
    ''' Returns False with an error message when the artefact type or name is empty, or when no
    ''' orientation is chosen.
    ''' </summary>
    Public Function ArtSet(cb_ArtType As ComboBox, cb_ArtName As ComboBox, cb_Orientation As ComboBox) As Boolean
        Try
            'Prüfen ob ein Artefakt-Typ ausgewählt ist
            If String.IsNullOrEmpty(cb_ArtType.Text) Or String.IsNullOrEmpty(cb_ArtName.Text) Then
                Dim msg As String = MdlLanguage.LngCommentMsgBox(16)
                MessageBox.Show(New Form() With {.TopMost = True}, msg, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            ElseIf Not Len(cb_Orientation.Text) > 0 Then
                Dim msg As String = MdlLanguage.LngCommentMsgBox(17)
                MessageBox.Show(New Form() With {.TopMost = True}, msg, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The orientation list is opened right after the message so the user can pick an
                ' orientation at once.
                cb_Orientation.DroppedDown = True
                Return False
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return True
    End Function


    ''' <summary>
    ''' True means the configured sphere diameter is exactly 0 and the caller should stop. An
    ''' exception also gives True, so a value that cannot be read is treated the same way; False
    ''' means a non-zero diameter.
    ''' </summary>
    Public Function SphDiaZero() As Boolean
        Try
            If AppSettings.AppGeneral.MpSphereDiam = 0 Then
                txt = MdlLanguage.LngCommentMsgBox(18)
                MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try
        Return False
    End Function

    Public Sub MsgUnexpError()
        Try
            txt = MdlLanguage.LngCommentMsgBox(19)
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgArtefactNameEmpty()
        Try
            txt = MdlLanguage.LngCommentMsgBox(20)
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgArtefactNameExists(s As String)
        Try
            ' For s = "Ball1", "{0}" in text 21 becomes "<Ball1>".
            txt = MdlLanguage.LngCommentMsgBox(21).Replace("{0}", $"<{s}>")
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Yes is the default button, and only Yes returns 1. No, Cancel, closing the box, or an
    ''' exception all give 0.
    ''' </summary>
    Public Function MsgImportedArtefactNameExists(s As String) As Integer
        Try
            txt = MdlLanguage.LngCommentMsgBox(28).Replace("{0}", $"<{s}>")
            Dim msgBoxResult As DialogResult = MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If msgBoxResult = DialogResult.Yes Then
                Return 1 'Info für den Aufrufer die Message war mit "Ja" bestätigt
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return 0
    End Function

    Public Sub MsgArtefactCreated(s As String)
        Try
            txt = MdlLanguage.LngCommentMsgBox(22).Replace("{0}", $"<{s}>")
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgWrongArtType(s As String)
        Try
            ' The caller's detail text is added on its own line below the localized message,
            ' without brackets.
            txt = MdlLanguage.LngCommentMsgBox(23) & vbNewLine & s
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgArtTypeLicMissing(s As String)
        Try
            ' The licence warning uses a warning icon rather than an error icon, with the artefact
            ' type in brackets at "{0}".
            txt = MdlLanguage.LngCommentMsgBox(24).Replace("{0}", $"<{s}>")
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgExtractError()
        Try
            txt = MdlLanguage.LngCommentMsgBox(25)
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub MsgPathMissing(s As String)
        Try
            ' The missing path is placed in brackets at the "{0}" placeholder of text 26.
            txt = MdlLanguage.LngCommentMsgBox(26).Replace("{0}", $"<{s}>")
            MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' No is the default button here. Yes returns 1 and No returns 2, while Cancel, closing the
    ''' box, or an exception give 0, so callers must tell 0 apart from 2.
    ''' </summary>
    Public Function MsgArtefactNotSaved(s As String) As Integer
        Try
            txt = MdlLanguage.LngCommentMsgBox(27).Replace("{0}", $"<{s}>")
            Dim msgBoxResult As DialogResult = MessageBox.Show(New Form() With {.TopMost = True}, txt, MsgTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If msgBoxResult = DialogResult.Yes Then
                Return 1
            ElseIf msgBoxResult = DialogResult.No Then
                Return 2
            End If
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return 0
    End Function

End Module
