Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Security.Principal
Imports System.Threading
Imports CMM_Check.CustControl
Imports CMM_Check.JsonHandling

''' <summary>
''' Module containing utility functions and properties used for various operations and custom controls.
''' </summary>
Friend Module mdlFunktionen
    ''' <summary>
    ''' Caches the reflected property per control type. Nothing is cached as well, so a type without
    ''' the property is not looked up again.
    ''' </summary>
    Private ReadOnly DoubleBufferedPropertyCache As New Dictionary(Of Type, PropertyInfo)

#Region "applic. Messages"
    ''' <summary>
    ''' Show Error Message
    ''' </summary>
    ''' <param name="ex">Exception which occured</param>
    ''' <param name="strFile">a filename which will be displayed with its path</param>
    ''' <param name="onlyPath">Display path only; TRUE or FALSE (default = TRUE)</param>
    <DebuggerStepThrough>
    Public Sub ShowErrorMessage(ex As Exception, strFile As String, Optional onlyPath As Boolean = True)
        Dim strMessage As String
        Dim filePosition As String = If(ex.StackTrace, String.Empty)
        Const onlyModuleName As Boolean = True

        ' Select Case on a True constant runs the first Case whose value is True. A trace
        ' containing a backslash takes the first branch. A trace without one matches neither case,
        ' so it stays whole. This block is the same one used in WriteErrorMessage.
        Select Case onlyModuleName
            Case filePosition.Contains("\"c)
                filePosition = (" (" & filePosition.Remove(0, filePosition.LastIndexOf("\"c) + 1) & ")").Replace(ControlChars.CrLf, "")
            Case False
                filePosition = ""
        End Select
        strMessage = (ex.Message & filePosition).Replace(ControlChars.CrLf, "; ")
        ' Shows the directory of strFile after a blank line, without the file name.
        If onlyPath Then strMessage &= ControlChars.CrLf & ControlChars.CrLf & Path.GetDirectoryName(strFile)

        ' A TopMost owner form keeps the box in front of other windows.
        MessageBox.Show(owner:=New Form With {.TopMost = True}, text:=strMessage, caption:=FormTitle(True), buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Error Message, gets product version from calling assembly, collapses stacktrace, errormessage and writes a log file
    ''' </summary>
    ''' <param name="ex">Exception which occured</param>
    ''' <param name="ShowMsg">TRUE = Show error message, FALSE = write into logfile only</param>
    <DebuggerStepThrough>
    Public Sub WriteErrorMessage(ex As Exception, Optional ShowMsg As Boolean = True)

        ' Get timestamp
        Dim datum = Format(Today, "dd.MM.yyyy").ToString & " " & Format(TimeOfDay, "HH:mm:ss").ToString

        Dim filePosition As String = If(ex.StackTrace, String.Empty)
        Const onlyModuleName As Boolean = True

        Select Case onlyModuleName
            Case filePosition.Contains("\"c)
                filePosition = (" (" & filePosition.Remove(0, filePosition.LastIndexOf("\"c) + 1) & ")").Replace(ControlChars.CrLf, "")
            Case False
                filePosition = ""
        End Select

        Dim currentAppVers As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        Dim CompileDate = String.Format("{0}.{1}.{2}", currentAppVers.FileMinorPart, currentAppVers.FileBuildPart, currentAppVers.FilePrivatePart)
        Dim errorMessage = (ex.Message & filePosition).Replace(ControlChars.CrLf, "; ")

        'Message Box Error
        If ShowMsg Then MessageBox.Show(owner:=New Form With {.TopMost = True}, text:=errorMessage, caption:=Application.ProductName & " " & CompileDate, buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Error)

        'Write error log file
        Dim LogFileTool As New FileInfo(Path.Combine(path1:=App.WorkingPath, path2:="Debug_CmmCheck.txt"))

        ' Delete log file, if log file size > 5MB
        If File.Exists(LogFileTool.FullName) Then
            Dim LogSize = LogFileTool.Length
            ' Length is in bytes. For example, 6,000,000 bytes / 1,048,576 = 5.72 MB, so the file
            ' is deleted. A file of exactly 5 MB is kept.
            If LogSize / (1024 * 1024) > 5 Then
                LogFileTool.Delete()
                Thread.Sleep(200) 'wait 200ms before proceeding
            End If
        End If

        ' A new or just deleted log starts with a header line before the first entry.
        If Not LogFileTool.Exists Then
            Using srLogFile = New StreamWriter(LogFileTool.FullName)
                srLogFile.Write("/// Debug for " & Application.ProductName & " ///" & ControlChars.CrLf)
            End Using
        End If

        ' Opened in append mode, so each call adds one line: timestamp; version; message.
        Using srLogFile = New StreamWriter(LogFileTool.FullName, True)
            srLogFile.WriteLine(datum & "; Version " & CompileDate & "; " & errorMessage)
        End Using

    End Sub

    ''' <summary>
    ''' Retrieves the file version of the applicaiton
    ''' </summary>
    ''' <param name="assembly">Use Assembly.GetExecutingAssembly()</param>
    Friend Function GetFileVersion(assembly As Assembly) As String
        ' GetCustomAttribute returns Nothing when the assembly has no file version attribute, and
        ' reading Version then throws.
        Return assembly.GetCustomAttribute(Of AssemblyFileVersionAttribute).Version
    End Function

#End Region

#Region "File, Folder & Processes"
    ''' <summary>
    ''' Checks if an app is already running; FileName without ".exe"; TRUE if running, else FALSE
    ''' </summary>
    ''' <param name="ProzesID">Filename without ".exe"</param>
    ''' <returns></returns>
    Public Function ProzesGestartet(ProzesID As String) As Boolean
        Try
            ' The name is given without ".exe". Any running instance with that name counts.
            Return Process.GetProcessesByName(ProzesID).Length > 0
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Check if folder exists; return TRUE if existing and not empty
    ''' </summary>
    ''' <param name="FolderPath">Path to folder</param>
    Public Function FolderExists(FolderPath As String) As Boolean
        Try
            ' An empty folder counts as not existing. If a check throws, the error is logged and
            ' True is returned.
            If Not Directory.Exists(FolderPath) OrElse IsFolderEmpty(FolderPath) Then
                Return False
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Check if folder is empty: FALSE = containsFiles/Folders
    ''' </summary>
    ''' <param name="Folder">Path to folder</param>
    Public Function IsFolderEmpty(Folder As String) As Boolean
        Try
            ' A missing or unreadable folder counts as empty.
            Return Not Directory.EnumerateFileSystemEntries(Folder).Any
        Catch
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Check if Path is a Directory
    ''' </summary>
    ''' <param name="sPath">Path to check</param>
    ''' <returns>TRUE = Is a Directory; FALSE = Is not a Directory</returns>
    <DebuggerStepThrough>
    Public Function IsDirectory(sPath As String) As Boolean
        ' A blank path or a path that does not exist returns False before the attributes are read.
        If String.IsNullOrWhiteSpace(sPath) Then Return False
        If Not File.Exists(sPath) AndAlso Not Directory.Exists(sPath) Then Return False
        Return (File.GetAttributes(sPath) And FileAttributes.Directory) = FileAttributes.Directory
    End Function

    ''' <summary>
    ''' Check if any instance of "processName" is active; if so, close and kill them all and wait for 100*10 max to kill all processes
    ''' </summary>
    ''' <param name="processName">Name of the process without ".exe"</param>
    ''' <returns>TRUE = processes closed; FALSE = error</returns>
    Private Function ProcesseGeschlossen(processName As String) As Boolean

        Try
            Dim processes() As Process = Process.GetProcessesByName(processName)

            If processes.Length > 0 Then
                ' Only the first matching process gets the close request by PID. A result above
                ' zero from CloseProcessByPID leads to KillProcess for every process with that
                ' name.
                Dim pPid As Integer = processes(0).Id

                Dim MyAPI As New Engine_PCDLRN.LORROTIX.WinAPI
                If MyAPI.CloseProcessByPID(CInt(pPid), 1) > 0 Then MyAPI.KillProcess(processName)

                Dim tstCount As Integer = 0
                ' Waits in 100 ms steps, at most 11 steps (1.1 s), testing the array fetched
                ' above.
                Do Until processes.Length = 0 Or tstCount > 10
                    Thread.Sleep(100)
                    tstCount += 1
                Loop
            End If

            ' True is returned whether or not the processes have ended; only an exception gives
            ' False.
            Return True
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Start a Windows program with UseShellExecute = TRUE
    ''' </summary>
    ''' <param name="name">Name of exe</param>
    ''' <param name="param">Additional parameters</param>
    Public Function StartCmmMonitoring(name As String, param As String) As Boolean
        Try
            Dim processes() As Process = Process.GetProcessesByName(name)
            Dim CmmMon As String = CmmMonitoring.ExePath

            ' An empty ExePath starts nothing.
            If Not String.IsNullOrEmpty(CmmMon) Then
                Dim ProgramInfo As New ProcessStartInfo(FileName:=CmmMon) With {.UseShellExecute = True}
                ' Running instances are closed before the start. True is returned without starting
                ' only when closing reports an error.
                If processes.Length > 0 AndAlso Not ProcesseGeschlossen(name) Then Return True
                ProgramInfo.Arguments = param
                Process.Start(ProgramInfo)
            End If
        Catch ex As UnauthorizedAccessException
            ' Access errors use AppVersion as caption. Other errors show the exe name.
            MessageBox.Show(owner:=New Form With {.TopMost = True}, text:=ex.Message, caption:=AppVersion, buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(New Form With {.TopMost = True}, ex.Message, String.Format("{0}.exe", name), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' False is also returned after a successful start and when ExePath is empty.
        Return False
    End Function

    ''' <summary>
    ''' Checks if current users has adminitrative rights
    ''' </summary>
    ''' <returns>IsChecked = True; IsNotChecked = False</returns>
    Public Function IsAdmin() As Boolean
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim principal As New WindowsPrincipal(identity)
        ' With UAC, the administrator role is only present while the process runs elevated.
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function
#End Region

#Region "Formatting"

    ''' <summary>
    ''' Create application title with app VersionNumber
    ''' </summary>
    ''' <param name="GetBuild">TRUE = replace Version Major.Minor with FileBuildNr; Else don't</param>
    ''' <returns></returns>
    Public Function FormTitle(Optional GetBuild As Boolean = False) As String
        Dim rm As New Resources.ResourceManager(GetType(FrmFirst))
        Dim v As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        Dim title As String = "Cmm Check"
        Dim AdminText As String = String.Empty

        If IsAdmin() Then AdminText = " (Administrator)"

        Select Case App.IsBeta
            Case True
                Select Case GetBuild
                    Case True : title &= " " & AppVersion & " BETA" & AdminText
                    Case Else : title &= $" {v.FileMinorPart}." & v.FileBuildPart & " BETA" & AdminText
                End Select
            Case Else
                Select Case GetBuild
                    Case True : title &= " " & AppVersion & AdminText
                    Case Else : title &= $" {v.FileMinorPart}." & v.FileBuildPart & AdminText
                End Select
        End Select

        Return title
    End Function

    ''' <summary>
    ''' Format Text: Numbers, comma, point and Backspace allowed only
    ''' </summary>
    Public Sub EingabeFilter(sender As Object, e As KeyPressEventArgs)
        Const Backspace = CInt(Keys.Back)
        Const PointKey2 = 46   'Char "."
        Const CommaKey2 = 44   'Char ","
        Const char0 = CInt(Keys.D0)  '48
        Const char9 = CInt(Keys.D9)  '57

        ' Allows only backspace (8), comma (44), point (46) and digits 48 to 57. Every other key
        ' is swallowed by Handled. A minus sign or a second separator is not blocked by range but
        ' by the Case Else only when it is outside this set.
        Select Case Asc(e.KeyChar)
            Case Backspace, CommaKey2, PointKey2
            Case char0 To char9
            Case Else : e.Handled = True
        End Select

        ' Changing KeyChar inserts a point instead of the comma, so the entry always uses "." as
        ' its separator.
        If e.KeyChar = "," Then e.KeyChar = "."

    End Sub

    ''' <summary>
    ''' Only allow numbers & backspace
    ''' </summary>
    Public Sub NumberOnly(sender As Object, e As KeyPressEventArgs)
        Const Backspace = CInt(Keys.Back)
        Const char0 = CInt(Keys.D0)  '48
        Const char9 = CInt(Keys.D9)  '57
        ' Keys.Space is 32, the space character, so spaces pass along with digits and backspace.
        Const Competing = CInt(Keys.Space)
        Select Case CInt(Asc(e.KeyChar))
            Case char0 To char9 'Nummerische Werte von - bis
            Case Backspace, Competing
            Case Else : e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Checks entry set to DefaulEntry, if field is empty or value cannot be read as double
    ''' </summary>
    ''' <param name="myVal">Existing field content as string</param>
    ''' <param name="DefaultEntry">Set to "myVal" if content cannot be evaluatet as double</param>
    ''' <returns>True if content can be read as double; else return DefaultEntry</returns>
    Public Function CheckEntry(myVal As String, DefaultEntry As Integer) As Double
        Try
            Select Case String.IsNullOrEmpty(myVal)
                Case True : Return DefaultEntry
                ' A VB string-to-Double conversion follows the current culture. Text that does not
                ' convert reaches the Catch and returns DefaultEntry widened to Double.
                Case Else : Return CType(myVal, Double)
            End Select
        Catch ex As Exception
            Return DefaultEntry
        End Try
        Return DefaultEntry
    End Function

    '''<summary>
    ''' Doublebuffer datagridview
    ''' </summary>
    Private Function GetDoubleBufferedProperty(controlType As Type) As PropertyInfo
        Dim propertyInfo As PropertyInfo = Nothing
        If DoubleBufferedPropertyCache.TryGetValue(controlType, propertyInfo) Then
            Return propertyInfo
        End If

        ' DoubleBuffered is a protected Control member, so it is reached through NonPublic
        ' instance binding.
        propertyInfo = controlType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        DoubleBufferedPropertyCache(controlType) = propertyInfo
        Return propertyInfo
    End Function

    Public Sub DoubleBuffered(c As Control, Optional setting As Boolean = True)
        Dim propertyInfo As PropertyInfo = GetDoubleBufferedProperty(c.[GetType]())
        ' Control types without the property are left unchanged.
        If propertyInfo IsNot Nothing Then
            propertyInfo.SetValue(c, setting, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Recolor controls and settings based on current control input
    ''' </summary>
    ''' <param name="frm">Formname</param>
    ''' <param name="themeLight">True: light ; False: dark</param>
    ''' <returns></returns>
    Public Function RecolorThemes(frm As Form, themeLight As Boolean) As Boolean
        Try
            ' Layout is suspended for the whole recolor and resumed in Finally, so it resumes even
            ' after an error.
            frm.SuspendLayout()

            ' Wenn Theme auf hell gesetzt ist
            Select Case themeLight
                Case True : frm.BackColor = Color.White
                Case Else : frm.BackColor = Color.FromArgb(19, 46, 53)
            End Select

            ' ListControls walks all nested containers, so controls inside group boxes and tab
            ' pages are recolored too.
            For Each ct As Control In ListControls(frm)

                ' Ignore PictureBox controls
                If TypeOf ct Is PictureBox Then Continue For

                ' Hell=True
                Select Case themeLight

                    Case True
                        ' Check to all datagridviews: Change background and border color, headers, rows and alternating rows
                        If TypeOf ct Is DataGridView Then
                            Dim myDGV As DataGridView = CType(ct, DataGridView)
                            DoubleBuffered(myDGV)
                            ' The first-row cells of DGVLENGTHS go back to Color.Empty so they
                            ' take the grid defaults. Row 0 must exist; otherwise the indexer
                            ' throws and the outer Catch returns False.
                            If myDGV.Name.Equals("DGVLENGTHS", StringComparison.OrdinalIgnoreCase) Then
                                For Each col As DataGridViewColumn In myDGV.Columns
                                    Dim cel As DataGridViewCell = myDGV(col.Index, 0)
                                    cel.Style.BackColor = Color.Empty
                                    cel.Style.SelectionBackColor = Color.Empty
                                Next
                            End If
                            AddHandler myDGV.DataError, AddressOf Dgv_DataError
                            DgvFormat(myDGV, Color.Black, Color.White, Color.White, Color.FromArgb(255, 240, 240, 240), Color.White, False)
                        Else
                            ct.BackColor = Color.White
                            ct.ForeColor = Color.Black
                        End If

                        ' Select Case True tests the cases in order and runs the first true one. A
                        ' CustomToggleButton is only handled here because it is also a CheckBox.
                        Select Case True
                            Case TypeOf ct Is CheckBox
                                If TypeOf ct Is CustomToggleButton Then
                                    Dim wb = CType(ct, CustomToggleButton)
                                    ' The theme toggle on FrmSettings keeps its own colors.
                                    If wb IsNot FrmSettings.TogButTheme Then
                                        wb.OffBackColor = Color.FromArgb(44, 109, 124)
                                        wb.OffToggleColor = Color.Black
                                        wb.OnBackColor = Color.FromArgb(0, 151, 186)
                                        wb.OnToggleColor = Color.Black
                                        wb.DisabledColor = Color.Gray
                                    End If
                                Else
                                    Dim chb = CType(ct, CheckBox)
                                    ' Only FrmFirst.ChManAlign gets red text while unchecked.
                                    ' ColorizeManCSYBox applies the same rule.
                                    If chb Is FrmFirst.ChManAlign Then
                                        Select Case chb.Checked
                                            Case True : chb.ForeColor = Color.Black
                                            Case Else : chb.ForeColor = Color.Red
                                        End Select
                                    End If
                                End If
                            Case TypeOf ct Is ComboBox
                                Dim cb = CType(ct, ComboBox)
                                DoubleBuffered(cb)
                                cb.FlatStyle = FlatStyle.Standard
                                cb.Invalidate()
                            Case TypeOf ct Is CustomDateTimePicker
                                Dim myDTP = CType(ct, CustomDateTimePicker)
                                myDTP.TextColor = Color.Black
                                myDTP.BorderColor = Color.Black
                            Case TypeOf ct Is MenuStrip
                                Dim ms = CType(ct, MenuStrip)

                                IterateMenuItems(ms.Items, themeLight)
                        End Select

                        ' Hell=False
                    Case Else
                        ' Check to all datagridviews: Change background and border color, headers, rows and alternating rows
                        If TypeOf ct Is DataGridView Then
                            Dim myDGV As DataGridView = CType(ct, DataGridView)
                            DoubleBuffered(myDGV)
                            AddHandler myDGV.DataError, AddressOf Dgv_DataError
                            DgvFormat(myDGV, Color.White, Color.FromArgb(19, 46, 53), Color.FromArgb(31, 56, 63), Color.FromArgb(63, 83, 90), Color.FromArgb(10, 50, 50), False)
                            If myDGV.Name.Equals("DGVLENGTHS", StringComparison.OrdinalIgnoreCase) Then
                                For Each col As DataGridViewColumn In myDGV.Columns
                                    Dim cel As DataGridViewCell = myDGV(col.Index, 0)
                                    ' Checked first-row cells are green and the rest use the dark
                                    ' base color, matching RecolorSelection. Selection color is
                                    ' set too, so selecting a cell does not hide its state.
                                    If cel.Value = True Then
                                        cel.Style.BackColor = Color.FromArgb(81, 158, 47)
                                        cel.Style.SelectionBackColor = Color.FromArgb(81, 158, 47)
                                    Else
                                        cel.Style.BackColor = Color.FromArgb(19, 46, 53)
                                        cel.Style.SelectionBackColor = Color.FromArgb(19, 46, 53)
                                    End If
                                Next
                            End If
                        Else
                            ct.BackColor = Color.FromArgb(19, 46, 53)
                            ct.ForeColor = Color.White
                        End If

                        Select Case True
                            ' TextBoxes get the lighter panel color after the generic dark
                            ' background set above.
                            Case TypeOf ct Is TextBox : CType(ct, TextBox).BackColor = Color.FromArgb(63, 83, 90)
                            Case TypeOf ct Is CheckBox
                                If TypeOf ct Is CustomToggleButton Then
                                    Dim wb = CType(ct, CustomToggleButton)
                                    If wb IsNot FrmSettings.TogButTheme Then
                                        wb.OffBackColor = Color.FromArgb(44, 109, 124)
                                        wb.OffToggleColor = Color.White
                                        wb.OnBackColor = Color.FromArgb(0, 151, 186)
                                        wb.OnToggleColor = Color.White
                                        wb.DisabledColor = Color.FromArgb(20, 35, 45)
                                    End If
                                Else
                                    Dim chb = CType(ct, CheckBox)
                                    If chb Is FrmFirst.ChManAlign Then
                                        Select Case chb.Checked
                                            Case True : chb.BackColor = Color.FromArgb(19, 46, 53)
                                            Case Else : chb.BackColor = Color.FromArgb(224, 0, 37)
                                        End Select
                                    End If
                                End If
                            Case TypeOf ct Is ComboBox
                                Dim cb = CType(ct, ComboBox)
                                DoubleBuffered(cb)
                                cb.FlatStyle = FlatStyle.Flat
                                cb.BackColor = Color.FromArgb(63, 83, 90)
                                cb.Invalidate()
                            Case TypeOf ct Is CustomDateTimePicker
                                Dim myDTP = CType(ct, CustomDateTimePicker)
                                myDTP.TextColor = Color.White
                                myDTP.BorderColor = Color.FromArgb(100, 100, 100)
                            Case TypeOf ct Is MenuStrip
                                ' The bar color matches the dark menu item color used in
                                ' IterateMenuItems.
                                ct.ForeColor = Color.White
                                ct.BackColor = Color.FromArgb(43, 109, 125)
                                Dim ms = CType(ct, MenuStrip)
                                IterateMenuItems(ms.Items, themeLight)
                        End Select

                End Select

            Next

            frm.Refresh()
            Return True
        Catch ex As Exception
            WriteErrorMessage(ex)
            Return False
        Finally
            frm.ResumeLayout()
        End Try
    End Function

    ''' <summary>
    ''' Iterate through menu items and if is dropdown menu item do it recursively
    ''' </summary>
    ''' <param name="items">ToolStripItemCollection</param>
    ''' <param name="themeLight">True/false; LightTheme = true</param>
    Private Sub IterateMenuItems(items As ToolStripItemCollection, themeLight As Boolean)
        Try
            Dim foreColor As Color = If(themeLight, Color.Black, Color.White)
            Dim backColor As Color = If(themeLight, Color.White, Color.FromArgb(43, 109, 125))

            For Each item As ToolStripItem In items
                item.ForeColor = foreColor
                item.BackColor = backColor

                ' Removing before adding keeps one subscription per item after repeated theme
                ' switches. RemoveHandler on a handler that is not attached does nothing.
                RemoveHandler item.MouseEnter, AddressOf Menu_MouseEnter
                RemoveHandler item.MouseLeave, AddressOf Menu_MouseLeave
                AddHandler item.MouseEnter, AddressOf Menu_MouseEnter
                AddHandler item.MouseLeave, AddressOf Menu_MouseLeave

                ' Wenn es sich um ein Dropdown-Menü-Element handelt, rekursiv aufrufen
                Dim DropMenuItem = TryCast(item, ToolStripMenuItem)
                ' Submenus are handled recursively, to any depth.
                If DropMenuItem IsNot Nothing AndAlso DropMenuItem.HasDropDownItems Then
                    IterateMenuItems(DropMenuItem.DropDownItems, themeLight)
                End If
            Next
        Catch ex As Exception
            Debugger.Break()
        End Try
    End Sub

    ''' <summary>
    ''' Get all controls from container by inkluding all groupboxes, tabpages and toolstrip items
    ''' </summary>
    ''' <typeparam name="T">Control type i.e. Combobox</typeparam>
    ''' <param name="container">Begin search from...</param>
    ''' <returns>Enumerable of all controls to dispose or adjust</returns>
    Public Function GetAllControls(Of T)(container As Control) As IEnumerable(Of Control)

        Dim controls = container.Controls.Cast(Of Control)()
        ' Matches the exact runtime type only, so derived controls are not returned. Nested
        ' results come before the container's direct children.
        Return controls.SelectMany(Function(ctl) GetAllControls(Of T)(ctl)).Concat(controls).Where(Function(ctl) ctl.[GetType]() Is GetType(T))
    End Function

    ''' <summary>
    ''' Recolor a datagrid cell based on its checked value
    ''' </summary>
    ''' <param name="dgv">DataGridView</param>
    ''' <param name="col">Column Index</param>
    ''' <param name="row">Row Index</param>
    Public Sub RecolorSelection(dgv As DataGridView, col As Integer, row As Integer)
        Dim dgvSelect As DataGridViewCell = dgv(col, row)
        ' Always uses the dark theme colors, whatever the current theme.
        If CBool(dgvSelect.Value) = True Then
            dgvSelect.Style.BackColor = Color.FromArgb(81, 158, 47)
            dgvSelect.Style.SelectionBackColor = Color.FromArgb(81, 158, 47)
        Else
            dgvSelect.Style.BackColor = Color.FromArgb(19, 46, 53)
            dgvSelect.Style.SelectionBackColor = Color.FromArgb(19, 46, 53)
        End If
    End Sub

#End Region

#Region "function"
    ''' <summary>
    ''' Get filetext or Createtime of last used artefact
    ''' </summary>
    Public Function GetLastUsedArtName() As String
        ' Creation default.json for last used artname file
        Dim DefaultArtefact As String = Path.Combine(My.Settings.ArtefactPath, "Default.json")
        Try
            ' An empty artefact folder setting is filled with "Artefacts" under the working path
            ' before the lookup.
            If String.IsNullOrEmpty(My.Settings.ArtefactPath) Then My.Settings.ArtefactPath = Path.Combine(App.WorkingPath, "Artefacts")
            Dim myItem = GetArtefactItem(AppSettings.AppGeneral.UsedArtefact.Type, AppSettings.AppGeneral.UsedArtefact.Name)
            ' An artefact without a file name falls through to Default.json.
            If Not String.IsNullOrEmpty(myItem.File) Then Return CStr(myItem.File)
        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try
        Return DefaultArtefact
    End Function

    ''' <summary>
    ''' Get last used artefact by name, stored in AppSettings.AppGeneral.UsedArtefact
    ''' </summary>
    ''' <param name="artType">AppSettings.AppGeneral.UsedArtefact.Type</param>
    ''' <returns>ArtefactItem</returns>
    Public Function GetArtefactItem(artType As String, artName As String) As ArtefactItem
        Try
            If Not String.IsNullOrEmpty(artType) AndAlso Not String.IsNullOrEmpty(artName) Then
                ' SingleOrDefault throws when two artefacts match both type and name, ignoring
                ' case. That error is logged and shown, and an empty ArtefactItem is returned.
                Dim index = App.Artefacts.SingleOrDefault(Function(x) Not String.IsNullOrEmpty(x.Type) AndAlso x.Type.Equals(artType, StringComparison.OrdinalIgnoreCase) AndAlso Not String.IsNullOrEmpty(x.Name) AndAlso x.Name.Equals(artName, StringComparison.OrdinalIgnoreCase))
                If index IsNot Nothing Then Return index
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        ' Never returns Nothing. A miss gives an empty ArtefactItem, so callers can read .File
        ' directly.
        Return New ArtefactItem()
    End Function

    ''' <summary>
    ''' Test if File fullname exists by comparing json file list
    ''' </summary>
    ''' <param name="artType"></param>
    ''' <param name="artName">File fullname with path</param>
    ''' <returns>True=exists; else false</returns>
    Public Function ArtefactNameExists(artType As String, artName As String) As Boolean
        Try
            Dim localList = Mdl_JsonHandling.GetAllArtefacts(My.Settings.ArtefactPath)
            ' The JSON list is read from the folder on every call instead of using App.Artefacts.
            ' An empty folder gives False.
            If localList.Count > 0 Then Return localList.Any(Function(x) Not String.IsNullOrEmpty(x.Type) AndAlso x.Type?.Equals(artType, StringComparison.InvariantCultureIgnoreCase) AndAlso Not String.IsNullOrEmpty(x.Name) AndAlso x.Name.Equals(artName, StringComparison.InvariantCultureIgnoreCase))
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Get position images based on artefact type and material (Steel or Nexcera)
    ''' </summary>
    ''' <param name="artType">All Options from App</param>
    ''' <returns>Images</returns>
    Public Function PositionPictureList(artType As String) As List(Of Bitmap)
        Dim defaultlist As List(Of Bitmap) = Nothing ' Provide a default value
        Try
            ' AllOptions indices 0, 1 and 2 select the image sets, so their order in AllOptions
            ' must stay fixed. An unknown type, or a first-type gauge that is neither Steel nor
            ' Nexcera, returns Nothing.
            If artType?.Equals(App.AllOptions(0), StringComparison.OrdinalIgnoreCase) Then
                Dim material As String = Artefact?.Gauge?.Material
                If material?.Equals("Steel", StringComparison.OrdinalIgnoreCase) Then
                    ' Every list holds six positions in the same order: X axis, Z axis, XY, XZ,
                    ' Space, RT.
                    defaultlist = New List(Of Bitmap) From {
                        My.Resources.SteelX_axis,
                        My.Resources.SteelZ_axis,
                        My.Resources.SteelXY,
                        My.Resources.SteelXZ,
                        My.Resources.SteelSpace,
                        My.Resources.SteelRT
                    }
                ElseIf material?.Equals("Nexcera", StringComparison.OrdinalIgnoreCase) Then
                    defaultlist = New List(Of Bitmap) From {
                        My.Resources.CerX_axis,
                        My.Resources.CerZ_axis,
                        My.Resources.CerXY,
                        My.Resources.CerXZ,
                        My.Resources.CerSpace,
                        My.Resources.CerRT
                    }
                End If
            ElseIf artType?.Equals(App.AllOptions(1), StringComparison.OrdinalIgnoreCase) Then
                defaultlist = New List(Of Bitmap) From {
                    My.Resources.IO360L_X_axis,
                    My.Resources.IO360L_Z_axis,
                    My.Resources.IO360L_XY,
                    My.Resources.IO360L_XZ,
                    My.Resources.IO360L_Space,
                    My.Resources.IO360L_RT
                }
            ElseIf artType?.Equals(App.AllOptions(2), StringComparison.OrdinalIgnoreCase) Then
                Select Case My.Settings.IOMSphRight
                    ' The right-hand sphere variant reuses the plain IO360M rotary table image.
                    Case True : defaultlist = New List(Of Bitmap) From {
                        My.Resources.IO360Mright_X_axis,
                        My.Resources.IO360Mright_Z_axis,
                        My.Resources.IO360Mright_XY,
                        My.Resources.IO360Mright_XZ,
                        My.Resources.IO360Mright_Space,
                        My.Resources.IO360M_RT
                    }
                    Case Else : defaultlist = New List(Of Bitmap) From {
                        My.Resources.IO360M_X_axis,
                        My.Resources.IO360M_Z_axis,
                        My.Resources.IO360M_XY,
                        My.Resources.IO360M_XZ,
                        My.Resources.IO360M_Space,
                        My.Resources.IO360M_RT
                    }
                End Select
            End If

            Return defaultlist
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Checks point to recalculate If point > screen w/h or point <= 0
    ''' </summary>
    ''' <param name="p">form position</param>
    ''' <param name="s">form size</param>
    ''' <returns>True = good location; False = check and recalculate location</returns>
    Public Function CanUseWindowSettings(p As Point, s As Size) As Boolean

        Try
            Dim screens As Screen() = Screen.AllScreens

            ' Point.Empty is (0,0), so a window saved exactly at the top-left corner is
            ' recalculated as well.
            If p.IsEmpty Then Return False

            ' With one screen, negative positions down to -8 are accepted. With several screens
            ' any negative position passes, because monitors can lie left of or above the primary
            ' one.
            If screens.Length <= 1 AndAlso
               (p.X < -8 OrElse p.Y < -8) Then
                Return False
            End If

            ' Size may exceed the primary screen by 16 pixels. For example, a 1920 wide screen
            ' accepts widths up to 1936. Math.Abs compares negative sizes by magnitude.
            If Math.Abs(CInt(s.Width)) > Screen.PrimaryScreen.Bounds.Width + 16 OrElse
               Math.Abs(CInt(s.Height)) > Screen.PrimaryScreen.Bounds.Height + 16 Then
                Return False
            End If

        Catch ex As Exception
            WriteErrorMessage(ex, ShowMsg:=False)
        End Try

        ' Also reached after an exception, which is only logged, so an error counts as a usable
        ' location.
        Return True
    End Function

    ''' <summary>
    ''' Generate an array from list of formcontrols and submenus
    ''' </summary>
    ''' <param name="control">ListControls(...)</param>
    ''' <returns>Array of Controls with elements to disposes and reinitialize</returns>
    Public Function ListControls(control As Control) As IEnumerable(Of Control)

        ' Gets all the controls in the form recursively
        Dim controls = control.Controls.Cast(Of Control)
        ' Yields direct children first, then every descendant. It is lazy, so the tree is read
        ' while the caller enumerates.
        Return controls.Concat(controls.SelectMany(AddressOf ListControls))
    End Function

    ''' <summary>
    ''' Get welcome title
    ''' </summary>
    ''' <param name="BetaVersion">With or without BETA title</param>
    ''' <returns>Title string</returns>
    Public Function GetTitle(Optional BetaVersion As Boolean = False) As String
        Try
            Select Case BetaVersion
                Case True : Return "Version " & AppVersion & " BETA"
                Case Else : Return "Version " & AppVersion
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Set menu item color to black when hovered, because of dark menu theme
    ''' </summary>
    Public Sub Menu_MouseEnter(sender As Object, e As EventArgs)
        Try
            ' Only in dark theme. The hovered item and up to two parent levels turn black so the
            ' path stays readable on the highlight. Deeper ancestors are unchanged.
            If Not My.Settings.ThemeLight Then
                Dim i = TryCast(sender, ToolStripMenuItem)
                If i IsNot Nothing Then
                    i.ForeColor = Color.Black
                    If i.OwnerItem IsNot Nothing Then
                        i.OwnerItem.ForeColor = Color.Black
                        If i.OwnerItem.OwnerItem IsNot Nothing Then
                            i.OwnerItem.OwnerItem.ForeColor = Color.Black
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Debugger.Break()
        End Try
    End Sub

    ''' <summary>
    ''' Set menu item color back to white when mouse leaves, because of dark menu theme
    ''' </summary>
    Public Sub Menu_MouseLeave(sender As Object, e As EventArgs)
        Try
            If Not My.Settings.ThemeLight Then
                Dim i = TryCast(sender, ToolStripMenuItem)
                If i IsNot Nothing Then
                    ' Restores white on the same three levels that Menu_MouseEnter changed.
                    i.ForeColor = Color.White
                    If i.OwnerItem IsNot Nothing Then
                        i.OwnerItem.ForeColor = Color.White
                        If i.OwnerItem.OwnerItem IsNot Nothing Then
                            i.OwnerItem.OwnerItem.ForeColor = Color.White
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Debugger.Break()
        End Try
    End Sub

    ''' <summary>
    ''' Check if the path in a textbox exists, with custom error message
    ''' </summary>
    Public Sub CheckPathExists(sender As Object, e As EventArgs)
        Try
            ' The sender must be a TextBox; any other sender causes a cast error, which is logged.
            Dim tb As TextBox = CType(sender, TextBox)
            Dim myPath As String = tb.Text
            If Not Directory.Exists(myPath) Then
                MsgPathMissing(myPath)
                ' Focus and selection return to the box so the path can be corrected at once.
                tb.Focus()
                tb.SelectAll()
            End If
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draw tab controll footer and text
    ''' </summary>
    Public Function TabControllFormat(sender As Object, e As DrawItemEventArgs) As Boolean
        Dim rect As Rectangle

        Try
            Dim TabBackColor As Color = Color.FromArgb(19, 46, 53)
            Dim TabForeBrush As SolidBrush = New SolidBrush(Color.White)

            'Bei heller Farbe:
            If FrmSettings.TogButTheme.Checked Then
                TabBackColor = Color.White
                TabForeBrush = New SolidBrush(Color.Black)
            End If

            Select Case e.Index
                ' Only tab indices 0 to 10 are drawn and return True. Higher indices return False.
                Case 0 To 10
                    rect = e.Bounds
                    rect = e.Bounds
                    rect.Height += 0
                    rect.Width += 0
                    rect.X -= 0
                    rect.Y -= 0
                    e.Graphics.FillRectangle(New SolidBrush(TabBackColor), rect)

                    rect = CType(e.Bounds, Rectangle)
                    rect.Inflate(0, 0)

                    Dim stringFormat As New StringFormat() With {
                    .Alignment = StringAlignment.Center,
                    .LineAlignment = StringAlignment.Center
                }

                    ' Late bound: the sender must expose TabPages and Font, as a TabControl does.
                    e.Graphics.DrawString(sender.TabPages(e.Index).Text, sender.Font, TabForeBrush, rect, stringFormat)
                    Return True
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Set checkbox text color
    ''' </summary>
    Public Sub SetCheckBoxFormat(ByRef ch As CheckBox, CheckedColor As Color, UnCheckedColor As Color)
        Try
            Select Case ch.Checked
                Case True : ch.ForeColor = CheckedColor
                Case Else : ch.ForeColor = UnCheckedColor
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Check if rotary table is (use Mode YES or NO AND Checkbox) active and rotary table name exists
    ''' </summary>
    ''' <returns>True or False</returns>
    Public Function CanUseRT() As Boolean
        Try
            ' Needs both a rotary mode above zero and a rotary table name.
            If Pcd_Settings.RotabMode > 0 AndAlso Not String.IsNullOrEmpty(AppSettings.CMM.CmmAttributes.RotaryTable) Then Return True
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Check, if file exists in path and age <2d
    ''' </summary>
    ''' <param name="sFile">Filepath</param>
    ''' <returns>True/False</returns>
    Public Function CanUseExtAlignment(sFile As String) As Boolean
        Try
            If Not MsgExtAligExists(sFile) Then Return False

            ' The age check runs only when a warning limit is set. An expired file is still
            ' accepted when the user answers OK; the prompt appears only for expired files.
            If Not String.IsNullOrEmpty(AppSettings.AppGeneral.WarnLimitExtAlign) AndAlso FileTimeExpired(sFile) AndAlso MsgManAligTimeExpired(Path.GetFileName(sFile)) <> DialogResult.OK Then
                Return False
            End If

            Return True
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
        Return False
    End Function

#End Region

#Region "Logfile"
    ''' <summary>
    ''' Write text into logfile, use with With End With Block
    ''' </summary>
    ''' <param name="logText">Use string array; Inidices
    ''' 0 - Headline - Use PrintFileNameToLog() "File: " & strFile
    ''' 1 - Line
    ''' 2 - Space Line SPACE
    ''' 3 - Use: LOGTEXT is negative, because linear value -1,0064 flatness: 0.0064
    ''' 4 - Line
    ''' 5 - Line
    ''' 6 - Linebreak
    ''' </param>
    ''' <param name="caller">Optional, leave blank. Indicates a calling sub</param>
    Public Sub WriteLogFile(logText() As String, <CallerMemberName> Optional caller As String = Nothing)
        ' ToList makes a new list, so the insert and stamp below never change the caller's array.
        WriteLogFile(logText.ToList, caller)
    End Sub

    ''' <summary>
    ''' Write text into logfile, use with With End With Block
    ''' </summary>
    ''' <param name="logText">Use string() array; Inidices
    ''' 0 - Headline(prepended with date) - Use PrintFileNameToLog() "File: " & strFile
    ''' 1 - Line
    ''' 2 - Space Line SPACE
    ''' 3 - Use: LOGTEXT is negative, because linear value -1,0064 flatness: 0.0064
    ''' 4 - Line
    ''' 5 - Line
    ''' 6 - Linebreak
    ''' </param>
    ''' <param name="caller">Optional, don't fill. Indicates a calling sub</param>
    Public Sub WriteLogFile(logText As List(Of String), <CallerMemberName> Optional caller As String = Nothing)
        'Hinweis With...End With Block anwenden!
        Try

            Dim datum = $"{Format(Today, "d.MMM.yyyy")} {Format(TimeOfDay, "HH:mm:ss")}"

            ' Check App LogFile; if no logfile is set, use the default one
            If String.IsNullOrEmpty(App.LogFile) Then App.LogFile = Path.Combine(App.WorkingPath, "CmmCheck.log")

            ' Check logfile
            If Not File.Exists(App.LogFile) Then
                ' Headline
                Using srLogFile = New StreamWriter(App.LogFile, True)
                    ' The header shows ProductVersion followed by the private file version part.
                    Dim CompileDate = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FilePrivatePart.ToString 'current build number of ex
                    Dim versStr = Application.ProductVersion & "." & CompileDate
                    srLogFile.WriteLine($"/// {Application.ProductName} {versStr} ///")
                End Using
            End If

            ' Add caller to the log message; only if not already set
            If Not logText(0).StartsWith("PRC:") Then logText.Insert(0, $"PRC: {caller}")
            ' Only the first line gets the "d.MMM.yyyy HH:mm:ss" stamp and the "// " prefix. This
            ' changes the list the caller passed in, not a copy.
            logText(0) = $"// {datum}; {logText(0)}"

            ' Write log entries to the file
            File.AppendAllLines(App.LogFile, logText)
        Catch ex As UnauthorizedAccessException
            ' Access errors show the log file's directory so the user can check permissions.
            ShowErrorMessage(ex, App.LogFile)
        Catch ex As Exception
            ' Handle any exceptions that occur while writing to the log file
            MessageBox.Show(ex.Message, "Error writing log file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Use Zip Routine: {cmmCheck}/ZipRoutines.lnk
    ''' </summary>
    ''' <returns>TRUE = lnk exists; FALSE = the link is missing</returns>
    Public Function ZipRoutines() As Boolean
        Try
            Dim cmd As String = Path.Combine(Application.StartupPath, "ZipRoutines.lnk")
            If File.Exists(cmd) Then
                ' A .lnk file can only be started through the shell, so UseShellExecute is
                ' required.
                Process.Start(New ProcessStartInfo(cmd) With {.UseShellExecute = True, .Arguments = "zip"})
                Return True
            End If
        Catch
        End Try
        ' A missing link and any start error both give False.
        Return False
    End Function

    ''' <summary>
    ''' Change the color of ManAlign based on its checked/unchecked state
    ''' </summary>
    ''' <param name="chb">CheckBox</param>
    Public Sub ColorizeManCSYBox(chb As CheckBox)
        Try
            ' Light theme marks the state with text color. Dark theme marks it with background
            ' color, matching RecolorThemes.
            Select Case My.Settings.ThemeLight
                Case True
                    Select Case chb.Checked
                        Case True : chb.ForeColor = Color.Black
                        Case Else : chb.ForeColor = Color.Red
                    End Select
                Case Else
                    Select Case chb.Checked
                        Case True : chb.BackColor = Color.FromArgb(19, 46, 53)
                        Case Else : chb.BackColor = Color.FromArgb(224, 0, 37)
                    End Select
            End Select
        Catch ex As Exception
            WriteErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Set a str. value by type
    ''' </summary>
    ''' <param name="s">str Value</param>
    ''' <param name="dType">Property Data type</param>
    ''' <param name="defValue">Optional default value or Nothing</param>
    ''' <returns>str</returns>
    Public Function GetValue(s As String, dType As Type, Optional defValue As Object = Nothing) As String
        Try
            If dType Is GetType(Integer) Then
                ' The parsed value is converted back to String for the return. For example, " 42 "
                ' returns "42" and "true" returns "True".
                If Integer.TryParse(s, 0) Then Return Convert.ToInt32(s)
            ElseIf dType Is GetType(Double) Then
                If Double.TryParse(s, Nothing) Then Return Convert.ToDouble(s)
            ElseIf dType Is GetType(Boolean) Then
                If Boolean.TryParse(s, Nothing) Then Return Convert.ToBoolean(s)
            Else : Return s
            End If
        Catch
        End Try
        ' Reached when parsing fails; defValue is returned as text.
        Return CStr(defValue)
    End Function

    ''' <summary>
    ''' Call the command to change culture
    ''' </summary>
    ''' <param name="toCulture">Culture name</param>
    ''' <returns>TRUE = culture changed; FALSE = error</returns>
    Public Function ChangeCulture(toCulture As String) As Boolean
        Try
            ' The culture names are compared ignoring case. An already active culture returns True
            ' without calling SetCulture.
            If Globalization.CultureInfo.CurrentCulture.Name.Equals(toCulture, StringComparison.OrdinalIgnoreCase) Then Return True
            Dim myCmd As New Engine.CultureInfo
            myCmd.SetCulture(App.WorkingPath, toCulture)
            Return True

        Catch ex As Exception
            WriteErrorMessage(ex, False)
        End Try
        Return False
    End Function


End Module
