' Replacement for the commercial zip library Telerik.Zip: the members MdlExtract calls, reading
' (password) zip archives through SharpZipLib.
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' Reads zip archives through SharpZipLib: Read raises PasswordRequired once, only when some entry
''' is encrypted, and applies that one password to the whole archive; each entry opens its stream
''' from the shared ZipFile that Dispose closes.
''' </summary>
Public Class CompressionSettings
End Class

Public Class PasswordRequiredEventArgs
    Inherits EventArgs
    Public Property Password As String
End Class

Public MustInherit Class EncryptionSettingsBase
    Public Shared Function CreateDecryptionSettings() As DecryptionSettings
        Return New DecryptionSettings
    End Function
End Class

''' <summary>Asks its PasswordRequired handlers for the password of an encrypted archive.</summary>
Public Class DecryptionSettings
    Inherits EncryptionSettingsBase
    Public Event PasswordRequired As EventHandler(Of PasswordRequiredEventArgs)

    Friend Function AskPassword() As String
        Dim args As New PasswordRequiredEventArgs
        RaiseEvent PasswordRequired(Me, args)
        Return args.Password
    End Function
End Class

Public Class ZipArchive
    Implements IDisposable

    Private ReadOnly zip As ZipFile
    Public ReadOnly Property Entries As List(Of ZipArchiveEntry)

    Private Sub New(file As ZipFile)
        zip = file
        Entries = zip.Cast(Of ZipEntry).Select(Function(e) New ZipArchiveEntry(zip, e)).ToList()
    End Sub

    Public Shared Function Read(stream As Stream, encoding As Text.Encoding, compression As CompressionSettings, decryption As DecryptionSettings, leaveOpen As Boolean) As ZipArchive
        Dim file As New ZipFile(stream, leaveOpen)
        If decryption IsNot Nothing AndAlso file.Cast(Of ZipEntry).Any(Function(e) e.IsCrypted) Then file.Password = decryption.AskPassword()
        Return New ZipArchive(file)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        zip.Close()
    End Sub
End Class

Public Class ZipArchiveEntry
    Private ReadOnly zip As ZipFile
    Private ReadOnly entry As ZipEntry

    Friend Sub New(file As ZipFile, item As ZipEntry)
        zip = file
        entry = item
    End Sub

    Public ReadOnly Property FullName As String
        Get
            Return entry.Name
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return entry.Name.TrimEnd("/"c).Split("/"c).Last()
        End Get
    End Property

    Public ReadOnly Property Length As Long
        Get
            Return If(entry.IsDirectory, 0, entry.Size)
        End Get
    End Property

    Public Function Open() As Stream
        Return zip.GetInputStream(entry)
    End Function
End Class
