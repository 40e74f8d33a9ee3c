Module Find_Files

    Public filefoundfullname As New List(Of String)
    Public filefoundfilename As New List(Of String)

    ''' <summary>
    ''' Lists the files that fit pattern in searchLocation, and in its subfolders when
    ''' includeSubFolders, into filefoundfullname (full paths) and filefoundfilename (names). Each
    ''' call replaces the last results.
    ''' </summary>
    Public Sub main(ByVal searchLocation As String, ByVal pattern As String, ByVal excludeFolders As List(Of String), ByVal includeSubFolders As Boolean)

        filefoundfullname = New List(Of String)
        filefoundfilename = New List(Of String)

        For Each folder As String In Find_Folders.Folders_to_search(searchLocation, excludeFolders, includeSubFolders)
            Try
                For Each file As String In IO.Directory.GetFiles(folder, pattern)
                    filefoundfullname.Add(file)
                    filefoundfilename.Add(IO.Path.GetFileName(file))
                Next
            Catch ex As Exception
            End Try
        Next

    End Sub

End Module

Module Find_Folders

    Public folderfoundfullpath As New List(Of String)

    ''' <summary>
    ''' Lists the folders below searchLocation whose names fit pattern into folderfoundfullpath:
    ''' equal to it in any case when matchExactString, else matching it as a wildcard pattern ("*"
    ''' fits every name). Each call replaces the last results.
    ''' </summary>
    Public Sub Find_Folder_Now(ByVal searchLocation As String, ByVal pattern As String, ByVal excludeFolders As List(Of String), ByVal includeSubFolders As Boolean, ByVal matchExactString As Boolean)

        folderfoundfullpath = New List(Of String)

        For Each folder As String In Folders_to_search(searchLocation, excludeFolders, includeSubFolders)
            Try
                For Each subDirectory As String In IO.Directory.GetDirectories(folder)
                    Dim folderName As String = IO.Path.GetFileName(subDirectory).ToLower

                    If Is_Excluded(subDirectory, excludeFolders) = False AndAlso _
                       (folderName = pattern.ToLower OrElse (Not matchExactString AndAlso folderName Like pattern.ToLower)) Then

                        folderfoundfullpath.Add(subDirectory)
                    End If
                Next
            Catch ex As Exception
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Walks breadth-first from searchLocation, as SearchEngine_for_shortcut does: an excluded
    ''' folder is left out with everything below it, an unreadable one is skipped, and the walk ends
    ''' on StatusOfCancel. Each folder is handed on before its subfolders are listed.
    ''' </summary>
    Public Iterator Function Folders_to_search(ByVal searchLocation As String, ByVal excludeFolders As List(Of String), ByVal includeSubFolders As Boolean) As IEnumerable(Of String)

        Dim directoryQueue As New Queue(Of String)

        If My.Computer.FileSystem.DirectoryExists(searchLocation) AndAlso Is_Excluded(searchLocation, excludeFolders) = False Then
            directoryQueue.Enqueue(searchLocation)
        End If

        While directoryQueue.Count > 0 AndAlso StatusOfCancel = False

            searchLocation = directoryQueue.Dequeue
            p_CurrentLocation = searchLocation

            Yield searchLocation

            If includeSubFolders Then
                Try
                    For Each subDirectory As String In IO.Directory.GetDirectories(searchLocation)
                        If Is_Excluded(subDirectory, excludeFolders) = False Then
                            directoryQueue.Enqueue(subDirectory)
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        End While

    End Function

    ''' <summary>
    ''' True when an entry of excludeFolders is part of path, in any case. Empty and " " entries
    ''' are ignored.
    ''' </summary>
    Public Function Is_Excluded(ByVal path As String, ByVal excludeFolders As List(Of String)) As Boolean
        For Each excludeFolder As String In excludeFolders
            If Not String.IsNullOrEmpty(excludeFolder) AndAlso Not excludeFolder.Equals(" ") AndAlso path.ToLower.Contains(excludeFolder.ToLower) Then
                Return True
            End If
        Next
        Return False
    End Function

End Module
