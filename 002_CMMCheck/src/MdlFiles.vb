' Helpers for line-based text files, opening the user manual, spotting locked files, checking file
' age and deleting files by extension or with retries. Most routines catch their own exceptions,
' showing a topmost message box for access errors and passing others to WriteErrorMessage. Callers
' therefore get an empty array, Nothing or a silent no-op instead of an exception. OpenManual uses
' IsFileOpen so a manual another process already holds is not launched again.
Imports System.IO
Imports System.Reflection
Imports System.Runtime
Imports System.Text

Module MdlFiles

    ' Read the File with UTF-8 encoding
    Public Function GetFileContent(ByVal prc As String, ByVal sFile As String, Optional ByVal encoding As Encoding = Nothing) As String()
        Try
            If File.Exists(sFile) Then
                If encoding Is Nothing Then encoding = Encoding.UTF8
                Dim content As String() = File.ReadAllLines(sFile, encoding)
                ' Blank lines are dropped, so array indices need not match file line numbers; a
                ' missing file or a caught error yields an empty array, not Nothing.
                Return content.Where(Function(x) Not String.IsNullOrEmpty(x)).ToArray
            End If
        Catch ex As UnauthorizedAccessException
            MessageBox.Show(New Form With {.TopMost = True}, ex.Message, prc, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
        Return {}
    End Function

    ' Writes the file with UTF-8 ecoding
    Public Sub WriteFileContent(ByVal prc As String, ByVal sFile As String, ByVal content As List(Of String), Optional ByVal encoding As Encoding = Nothing)
        Try
            If content.Count > 0 Then
                ' UTF8Encoding(False) writes no byte order mark; an empty list leaves any existing
                ' file untouched rather than truncating it.
                If encoding Is Nothing Then encoding = New UTF8Encoding(False)
                File.WriteAllLines(sFile, content, encoding)
            End If
        Catch ex As UnauthorizedAccessException
            MessageBox.Show(New Form With {.TopMost = True}, ex.Message, prc, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub OpenManual()
        Try
            Dim fileName As String = String.Empty
            Dim manualDirectory As String
            ' Only "German" or "Deutsch" select the German manual; any other name, including an
            ' empty one, falls back to the English file under the .Docs folder beside the
            ' executable.
            Select Case AppSettings.AppGeneral.LanguageName
                Case "German", "Deutsch"
                    fileName = "Benutzerhandbuch.pdf"
                Case Else
                    fileName = "User Manual.pdf"
            End Select
            manualDirectory = Path.Combine(Application.StartupPath, ".Docs", fileName)
            If IsFileOpen(manualDirectory) Then Exit Sub
            ' UseShellExecute lets the shell choose the associated viewer; the Process object is
            ' disposed at once because it is not tracked.
            Process.Start(New ProcessStartInfo(manualDirectory) With {
                .UseShellExecute = True}).Dispose()
        Catch ex As UnauthorizedAccessException
            ShowErrorMessage(ex, "UserManualFile", True)
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks if the specified file has started already to avoid opening it more than once
    ''' </summary>
    ''' <param name="FilePath"></param>
    ''' <returns></returns>
    Public Function IsFileOpen(ByVal FilePath As String) As Boolean
        Try
            If File.Exists(FilePath) Then
                Dim fNumber As Integer = FreeFile()
                ' LockRead sharing fails with an IOException while another process holds the file,
                ' which the catch turns into True; a missing file returns False.
                FileOpen(fNumber, FilePath, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
                FileClose(fNumber)
            End If
            Return False
        Catch ex As IO.IOException
            Return True
        End Try
    End Function

    Public Function FileTimeExpired(ByVal fName As String) As Boolean
        Try
            Dim lTime As Date = File.GetLastWriteTime(fName)
            ' The limit is in minutes; dividing by 60 and 24 converts it to days to match OLE
            ' Automation dates. With a limit of 90, 0.0625 days are added, so a file written at
            ' 10:00 expires after 11:30. Any failure reading the time counts as expired.
            Return Date.Now.ToOADate > lTime.ToOADate + (AppSettings.AppGeneral.WarnLimitExtAlign / 60 / 24)
        Catch
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Manual approach because the slow Directory.GetFiles
    ''' </summary>
    ''' <param name="sPath"></param>
    ''' <param name="ext"></param>
    ''' <param name="sOption"></param>
    ''' <returns></returns>
    Public Function GetFilesByExtension(ByVal sPath As String, ByVal ext As String,
                                        sOption As SearchOption) As IEnumerable(Of String)
        Try
            ' The wildcard pattern can also match longer extensions, so the Where keeps only exact
            ' case-insensitive matches. Enumeration is lazy, so errors raised while the caller
            ' iterates are not caught here.
            Return IO.Directory.EnumerateFiles(sPath, "*" & ext, sOption) _
        .Where(Function(x) String.Equals(System.IO.Path.GetExtension(x), ext, StringComparison.InvariantCultureIgnoreCase))
        Catch
        End Try
        Return Nothing
    End Function

#Region "Files delete funktions"

    ''' <summary>
    ''' Checks if the critical cmm files exists
    ''' </summary>
    ''' <param name="sFile"></param>
    Public Function CriticalFileExists(ByVal sFile As List(Of String)) As Boolean
        ' Stops at the first missing file and shows one message; names are relative to the startup
        ' folder, and an empty list returns True.
        For Each item As String In sFile
            If Not File.Exists(Path.Combine(Application.StartupPath, item)) Then
                MessageBox.Show(New Form With {.TopMost = True}, String.Format("File {0} not found.", item),
                                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next
        Return True
    End Function

    Public Sub DeleteFiles(ByVal sPath As String, ext() As String)
        Try
            If ext Is Nothing OrElse ext.Length <= 0 Then Exit Sub
            ' Contains uses default string equality, so matching is case-sensitive and entries
            ' need the leading dot.
            Dim allFiles As List(Of String) = Directory.GetFiles(sPath) _
            .Where(Function(x) ext.Contains(Path.GetExtension(x))).ToList

            For Each f In allFiles
                If ext.Contains(Path.GetExtension(f)) Then
                    Try
                        ' A failed delete is ignored so the remaining files are still attempted.
                        File.Delete(f)
                    Catch ex As Exception
                    End Try
                End If
            Next
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Sub

    Public Sub RemoveOldFiles()
        ' Extensions are upper-cased before comparison, so lowercase files match too.
        Dim oldFileExt As String() = {".PRG", ".PRG^", ".PRG~"}
        ' File to be deleted from MR Path
        Dim rFiles As List(Of String) = Directory.GetFiles(App.MRPath) _
            .Where(Function(x) oldFileExt.Contains(Path.GetExtension(x).ToUpper)).ToList

        Dim wkFiles As List(Of String) = Directory.GetFiles(App.WorkingPath) _
            .Where(Function(x) oldFileExt.Contains(Path.GetExtension(x).ToUpper)).ToList

        Dim lstFiles As New List(Of String) From {Path.Combine(App.WorkingPath, "MeasRoutines")}
        lstFiles.AddRange(rFiles)
        lstFiles.AddRange(wkFiles)

        For Each f In lstFiles
            Try
                If mdlFunktionen.IsDirectory(f) AndAlso Directory.Exists(f) Then
                    ' Without the recursive flag only an empty folder is removed; otherwise the
                    ' exception is swallowed and the folder stays.
                    IO.Directory.Delete(f)
                ElseIf File.Exists(f) Then
                    File.Delete(f)
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' MdlFiles.vb – Async ClearFolderAsync with retries
    ''' </summary>
    ''' <param name="sPath"></param>
    ''' <returns></returns>
    Public Async Function ClearFolderAsync(sPath As String, Optional excludeExtensions() As String = Nothing) As Task
        Try
            If String.IsNullOrWhiteSpace(sPath) OrElse Not Directory.Exists(sPath) Then
                Return
            End If

            ' Only files are deleted, including those in subfolders; the directories themselves
            ' remain.
            Dim allFiles As String() = Directory.GetFiles(sPath, "*", SearchOption.AllDirectories)

            For Each f As String In allFiles
                ' Extension filter
                If excludeExtensions IsNot Nothing AndAlso
                   excludeExtensions.Contains(Path.GetExtension(f),
                                              System.StringComparer.OrdinalIgnoreCase) Then
                    Continue For
                End If

                ' Retry loop for sharing violations (IOException) and NFS delays
                Dim wait As Integer = 150, maxRetries As Integer = 8
                ' Waits 150, 300, 600 ms and so on; eight attempts allow at most seven delays, up
                ' to 19050 ms per file.
                For i As Integer = 1 To maxRetries
                    Dim retry As Boolean = False
                    Try
                        If IO.File.Exists(f) Then
                            ' Clearing the read-only attribute first keeps Delete from failing on
                            ' read-only files.
                            IO.File.SetAttributes(f, FileAttributes.Normal)
                            IO.File.Delete(f)
                        End If
                        ' Success or a file already gone ends the retry loop.
                        Exit For
                    Catch ioEx As IOException
                        ' On the last attempt retry becomes False, so the file is left in place
                        ' and the next one is processed.
                        retry = i < maxRetries
                    Catch unauthorizedEx As UnauthorizedAccessException
                        retry = i < maxRetries
                    Catch
                        ' Errors other than IO or access errors abandon this file without
                        ' retrying.
                        Exit For
                    End Try

                    If retry Then
                        Await Task.Delay(wait)
                        wait *= 2
                    End If
                Next
            Next
        Catch ex As Exception
            WriteErrorMessage(ex, True)
        End Try
    End Function
#End Region

End Module
