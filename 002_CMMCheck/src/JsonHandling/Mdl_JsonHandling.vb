' Loads and saves the application's JSON data with Newtonsoft.Json and scans folders for artefact
' files. GetAppSettings either creates a default settings file or deserializes the existing one.
' ReadJsonFile and WriteJsonFile are the generic read and write helpers. AllArtefactNames and
' GetAllArtefacts walk every *.json file below a folder and pass each one through ReadJsonFile to
' collect artefact data. Every method reports its exceptions through mdlFunktionen and then
' returns a fallback value instead of rethrowing.
Imports System.ComponentModel
Imports System.IO
Imports Newtonsoft.Json

Namespace JsonHandling
Public Module Mdl_JsonHandling
    Public Function GetAppSettings(ByVal sFile As String, Optional ByVal getDefault As Boolean = False) As Root
        ' When the file is missing or getDefault is True, a freshly built default Root is written
        ' to sFile with indentation, replacing any existing content, and that same object is
        ' returned. Otherwise the file is deserialized as it stands. Callers must handle Nothing,
        ' which is returned after any caught exception.
        Try
            ' If no file was found then write it and the default values
            If Not File.Exists(sFile) Or getDefault Then
                ' Get Default values if there is no File or we get default values
                Dim defRoot = New Root(New ClsAppSettings(New ClsAppGeneral(), New ClsAppGlobal(), New CMM(New CmmAttributes, New CmmMeasParam(), New CmmSpecification())))
                Dim json As String = JsonConvert.SerializeObject(defRoot,
                                                                 Formatting.Indented)
                System.IO.File.WriteAllText(sFile, json)
                Return defRoot
            End If

            Return JsonConvert.DeserializeObject(Of Root)(File.ReadAllText(sFile))
        Catch ex1 As UnauthorizedAccessException
            ' Access problems are reported with the file name and the True flag, a missing file
            ' with False, and everything else goes to WriteErrorMessage.
            mdlFunktionen.ShowErrorMessage(ex1, sFile, True)
        Catch ex2 As FileNotFoundException
            mdlFunktionen.ShowErrorMessage(ex2, sFile, False)
        Catch ex As Exception
            mdlFunktionen.WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function

    ''' <summary> Method to read in a JSON-file </summary>
    ''' <typeparam name="T">    </typeparam>
    ''' <param name="filePath"> </param>
    ''' <returns></returns>
    Public Function ReadJsonFile(Of T As New)(ByVal filePath As String) As T
        ' A missing file and a file with no characters both yield a new T rather than Nothing, so
        ' callers get an empty object. Nothing comes back only after an exception.
        Try
            If File.Exists(filePath) Then
                Using sR = New StreamReader(filePath)
                    Dim content = sR.ReadToEnd

                    If content.ToString.Length = 0 Then
                        Return Activator.CreateInstance(Of T)
                    End If

                    Dim settings As New JsonSerializerSettings()
                    ' Every deserialization error is marked as handled, so the serializer carries
                    ' on past members it cannot read instead of throwing. A partly unreadable file
                    ' therefore gives a partly filled object.
                    settings.Error = Sub(se, ev)
                                         ev.ErrorContext.Handled = True
                                     End Sub
                    Return JsonConvert.DeserializeObject(Of T)(content, settings)
                End Using
            Else
                Return Activator.CreateInstance(Of T)
            End If
        Catch ex As UnauthorizedAccessException
            mdlFunktionen.ShowErrorMessage(ex, filePath, True)
        Catch ex As Exception
            mdlFunktionen.WriteErrorMessage(ex, True)
        End Try
        Return Nothing
    End Function


    ''' <summary> Function to write the given object to the given JSON-file </summary>
    ''' <typeparam name="T">   </typeparam>
    ''' <param name="filePath">    </param>
    ''' <param name="objToWrite">  </param>
    ''' <param name="append">   </param>
    Public Sub WriteJsonFile(Of T As New)(ByVal filePath As String, ByVal objToWrite As T, Optional ByVal append As Boolean = False)
        Try
            ' An empty path makes the call a silent no-op.
            If filePath <> "" Then
                ' With append True the new JSON is written after the existing content, which
                ' leaves the file holding more than one JSON document.
                Using sW = New StreamWriter(filePath, append)
                    ' StringEnumConverter writes enum values by name rather than number.
                    sW.Write(JsonConvert.SerializeObject(objToWrite, Formatting.Indented, New JsonConverter() {New Converters.StringEnumConverter()}))
                End Using
            End If
        Catch ex As UnauthorizedAccessException
            mdlFunktionen.ShowErrorMessage(ex, filePath)
        Catch ex As Exception
            mdlFunktionen.WriteErrorMessage(ex)
        End Try
    End Sub

    ''' <summary> Checks all existing artefact names </summary>
    Public Function AllArtefactNames(ByVal sPath As String, ByVal artType As String) As List(Of String)
        Try
            Dim aNames As New List(Of String)
            ' The search is recursive, so artefact files in any subfolder are included.
            Dim enumFiles = Directory.EnumerateFiles(sPath, "*.json", SearchOption.AllDirectories)
            For Each file In enumFiles
                ' Root_Artefact
                Dim art As ClsArtefact = ReadJsonFile(Of RootArtefact)(file).Artefact
                ' Artefact only
                If art Is Nothing Then
                    art = ReadJsonFile(Of ClsArtefact)(file)
                End If
                If art IsNot Nothing Then
                    If Not String.IsNullOrEmpty(art.Type) AndAlso Not String.IsNullOrEmpty(art.Name) Then
                        ' The type is matched without regard to case.
                        If art.Type.Equals(artType, StringComparison.OrdinalIgnoreCase) Then
                            ' Duplicate removal uses List.Contains and is case-sensitive, so
                            ' "Gauge1" and "gauge1" are both kept.
                            If aNames.Contains(art.Name) = False Then aNames.Add(art.Name)
                        End If
                    End If
                End If
            Next
            Return aNames
        Catch ex1 As UnauthorizedAccessException
            mdlFunktionen.ShowErrorMessage(ex1, sPath, True)
        Catch ex As Exception
            mdlFunktionen.WriteErrorMessage(ex, True)
        End Try
        Return New List(Of String)
    End Function

    ''' <summary> Get all Artefacts of the given type and below the given Path </summary>
    ''' <param name="path"> </param>
    ''' <returns> List of artefact Items </returns>
    Public Function GetAllArtefacts(path As String) As BindingList(Of ArtefactItem)
        Try
            Dim artefacts As New BindingList(Of ArtefactItem)

            ' ToList reads the whole file listing before the loop starts.
            Dim enumFiles = IO.Directory.EnumerateFiles(path, "*.json", SearchOption.AllDirectories).ToList
            For Each file In enumFiles
                ' Only the wrapped RootArtefact form is read here, so bare artefact files are
                ' skipped. Entries are not de-duplicated, and each one keeps the path of its
                ' source file.
                Dim art As ClsArtefact = ReadJsonFile(Of RootArtefact)(file).Artefact
                If art IsNot Nothing Then
                    If Not String.IsNullOrEmpty(art.Type) AndAlso Not String.IsNullOrEmpty(art.Name) Then
                        artefacts.Add(New ArtefactItem With {.Type = art.Type, .Name = art.Name, .SNo = art.SNo, .File = file})
                    End If
                End If
            Next
            Return artefacts
        Catch ex As Exception
            mdlFunktionen.WriteErrorMessage(ex, True)
        End Try
        ' Unlike AllArtefactNames, this method returns Nothing after an error rather than an empty
        ' list.
        Return Nothing
    End Function
End Module
End Namespace
