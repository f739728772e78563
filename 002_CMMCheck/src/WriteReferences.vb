' Writes, in debug builds only, a plain-text table of the DLLs beside the executable that have a
' publisher outside an exclusion list, giving each one's name, file version and publisher.
' UpdateReferencesFile builds a lazy query over the DLLs, gets a .Docs folder from
' GetProjectDocsPath, then runs the query while overwriting References.txt there.
' ReferenceAssemblyInfo carries each row from the scan to the writer. Any exception is caught and
' discarded.
Imports System.IO
Imports System.Runtime.InteropServices

Public Class ReferenceAssemblyInfo
    Public ReadOnly Property Name As String
    Public ReadOnly Property Version As String
    Public ReadOnly Property Publisher As String

    ''' <summary>
    ''' Version and publisher may be left as Nothing; the writer then prints them as empty text.
    ''' </summary>
    Public Sub New(name As String, Optional version As String = Nothing, Optional publisher As String = Nothing)
        Me.Name = name
        Me.Version = version
        Me.Publisher = publisher
    End Sub
End Class

Module WriteReferences

    ''' <summary>
    ''' Calls from code compiled without DEBUG are removed entirely, so release builds never scan or
    ''' write.
    ''' </summary>
    <Diagnostics.Conditional("DEBUG")>
    Public Sub UpdateReferencesFile()
        ' --- 1. Define Excluded Publishers ---
        Dim excludedPublishers As String() = {"Hexagon", "Microsoft"}

        Try
            ' --- 2. Scan DLLs & Filter ---
            Dim validAssemblies = Directory.GetFiles(Application.StartupPath, "*.dll") _
                                       .Select(Function(dllPath)
                                                   Try
                                                       Dim versionInfo = FileVersionInfo.GetVersionInfo(dllPath)
                                                       Dim publisher = versionInfo.CompanyName

                                                       Dim fileVer = versionInfo.FileVersion
                                                       ' A native DLL makes GetAssemblyName throw, so one
                                                       ' with no file version falls into the Catch and is
                                                       ' dropped even if it has a publisher.
                                                       If String.IsNullOrEmpty(fileVer) Then
                                                           Dim an = System.Reflection.AssemblyName.GetAssemblyName(dllPath)
                                                           fileVer = an.Version?.ToString()
                                                       End If

                                                       ' Filter: Must have a publisher AND it must not start with an excluded name
                                                       If String.IsNullOrWhiteSpace(publisher) OrElse
                                                          excludedPublishers.Any(Function(item) publisher.StartsWith(item, StringComparison.OrdinalIgnoreCase)) Then
                                                           Return Nothing
                                                       End If

                                                       Dim dllName = Path.GetFileNameWithoutExtension(dllPath)
                                                       Return New ReferenceAssemblyInfo(dllName, fileVer, publisher)
                                                   Catch
                                                       Return Nothing
                                                   End Try
                                               End Function) _
                                       .Where(Function(r) r IsNot Nothing) _
                                       .OrderBy(Function(r) r.Name)

            ' --- 3. Define Path Logic ---
            Dim docsPath = GetProjectDocsPath()

            ' Returning here means the DLL scan never runs.
            If docsPath Is Nothing Then Exit Sub ' Safety check if path calculation failed

            Dim filePath = Path.Combine(docsPath, "References.txt")
            Dim productName = Application.ProductName
            Dim frameworkName = RuntimeInformation.FrameworkDescription

            ' --- 4. Write File ---
            Using writer As New StreamWriter(filePath, False)
                writer.WriteLine($"Reference Assemblies for {productName} {AppVersion} ({frameworkName})")
                writer.WriteLine(New String("-"c, 95))
                ' Names are left-padded to 40 characters and versions to 15; longer values are not
                ' cut, so that row's columns shift right.
                writer.WriteLine($"{"Name",-40} | {"File Version",-15} | Publisher")
                writer.WriteLine(New String("-"c, 95))

                For Each refAsm In validAssemblies
                    writer.WriteLine($"{refAsm.Name,-40} | {refAsm.Version,-15} | {refAsm.Publisher}")
                Next
            End Using

        Catch ex As Exception
        End Try
    End Sub

    ' Helper function to keep the main logic clean
    Private Function GetProjectDocsPath() As String
        ' The base directory usually ends with a separator, so GetParent returns that folder
        ' itself, not its parent.
        Dim debugFolder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim dir As DirectoryInfo = Directory.GetParent(debugFolder)

        ' Navigate up to the project root (net10.0-windows -> Debug -> bin -> ProjectRoot)
        Dim projectRoot = dir?.Parent?.Parent?.Parent?.FullName

        ' Nothing arises when there are fewer than three ancestors. Example: base
        ' C:\Proj\bin\Debug\net10.0-windows\ gives C:\Proj.
        If projectRoot IsNot Nothing Then
            Dim targetDir As String = Path.Combine(projectRoot, ".Docs")

            If Not Directory.Exists(targetDir) Then
                Directory.CreateDirectory(targetDir)
            End If

            Return targetDir
        End If

        Return Nothing
    End Function

End Module
