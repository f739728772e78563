' Extracts a single file for an artefact type from the password-protected Telerik zip archive
' "Routines.dll" in the startup folder. It writes the file into a folder named after the type
' under App.MRPath. The password comes from the PasswordRequired handler registered before the
' archive is read. ExtractFile returns True only once the file has been written and found on disk.
Imports System.IO
Imports System.Windows.Forms
Imports Telerik.Zip

Module MdlExtract
    Public Function ExtractFile(artType As String, fileName As String) As Boolean
        Try
            Dim sFile = Path.Combine(Application.StartupPath, "Routines.dll")
            ' Only the bare file name is kept, because it is compared with entry.Name, which has
            ' no folder part.
            If fileName.Contains("\"c) Then fileName = Path.GetFileName(fileName)
            If File.Exists(sFile) AndAlso Not String.IsNullOrEmpty(artType) Then
                ' clear type and remove space 
                Dim type = artType.Replace(" ", "")
                Using fs As FileStream = File.Open(sFile, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Dim decryptionSettings = EncryptionSettingsBase.CreateDecryptionSettings()
                    AddHandler decryptionSettings.PasswordRequired, AddressOf DecryptionSettings_PasswordRequired
                    Dim compresSett As CompressionSettings = Nothing
                    Dim encoding As Text.Encoding = Nothing
                    Using za As ZipArchive = ZipArchive.Read(fs, encoding, compresSett, decryptionSettings, True)
                        For Each entry As ZipArchiveEntry In za.Entries
                            ' Entries of zero length, such as folder entries, are skipped.
                            If entry.Length > 0 Then
                                Select Case True
                                    ' An entry matches when the first segment of its path equals
                                    ' the type and its file name equals fileName, ignoring case in
                                    ' both. For example, "GaugeBlock/Check.prg" matches type
                                    ' "Gauge Block" with fileName "C:\x\check.PRG".
                                    Case entry.FullName.Split("/"c)(0).Equals(type, StringComparison.InvariantCultureIgnoreCase) AndAlso
                                     entry.Name.Equals(fileName, StringComparison.InvariantCultureIgnoreCase)
                                        ' Transfer bytes from the compressed file to the output file
                                        Dim content = New Byte(CInt(entry.Length - 1)) {}
                                        Using stream As Stream = entry.Open()
                                            Dim reader As New BinaryReader(stream)
                                            reader.Read(content, 0, content.Length)
                                            Dim sFull As String() = entry.FullName.Split("/"c)
                                            ' Only entries inside a folder are written out. A
                                            ' matching entry at the archive root falls through
                                            ' without being saved.
                                            If sFull.Length > 1 Then
                                                ' file from subfolder
                                                Dim sPath As String = Path.Combine(App.MRPath, type)
                                                If Not Directory.Exists(sPath) Then
                                                    Directory.CreateDirectory(sPath)
                                                End If
                                                Dim fullFName As String = Path.Combine(sPath, entry.Name)
                                                ' OpenWrite opens an existing file without
                                                ' truncating it and writes from its start.
                                                Using fileStre As FileStream = File.OpenWrite(fullFName)
                                                    fileStre.Write(content, 0, content.Length)
                                                    ' The first written match ends the search. The Using
                                                    ' blocks still dispose the streams and the archive
                                                    ' on Return.
                                                    Return File.Exists(fullFName)
                                                End Using
                                            End If
                                        End Using
                                End Select
                            End If
                        Next
                    End Using
                End Using
            End If
        Catch ex1 As UnauthorizedAccessException
            mdlFunktionen.ShowErrorMessage(ex1, fileName, True)
        Catch ex As Exception
            mdlFunktionen.WriteErrorMessage(ex, False)
        End Try
        ' False covers a missing archive, an empty type, no matching entry and any caught
        ' exception.
        Return False
    End Function

    ''' <summary>
    ''' The password joins a fixed prefix with the running application's product version, so a
    ''' different product version produces a different password.
    ''' </summary>
    Private Sub DecryptionSettings_PasswordRequired(ByVal sender As Object, ByVal e As PasswordRequiredEventArgs)
        e.Password = String.Format("ZIP_PASSWORD_PLACEHOLDER{0}", Application.ProductVersion)
    End Sub
End Module
