''' <summary>
''' Walks a folder tree breadth-first from one start folder, reads each shortcut file through the
''' WScript.Shell COM object, and adds a result row when a shortcut's arguments match a filter. Each
''' folder is taken from a queue and its shortcuts are checked; with includeSubFolders, its
''' non-excluded subfolders are then queued. Progress goes into the shared current-location variable
''' and hits go into the shared scan-result table. The shared cancel flag is checked between
''' shortcuts, filters and subfolders.
''' </summary>
Module SearchEngine_for_shortcut

    Public Sub start_shortcut_search(ByVal searchLocation As String, ByVal searchFilters As List(Of String), _
                                       ByVal excludeFolders As List(Of String), ByVal includeSubFolders As Boolean, _
                                       ByVal matchExactString As Boolean)

        Dim exclude As Boolean = False

        Dim directoryQueue As New Queue(Of String)


        ' Nothing is searched when the start folder does not exist or the filter list is empty.
        If Not My.Computer.FileSystem.DirectoryExists(searchLocation) Or searchFilters.Count = 0 Then

            Return

        End If

        For Each searchExcludevar As String In excludeFolders

            If Not String.IsNullOrEmpty(searchExcludevar) Then

                If searchExcludevar.Equals(" ") Then

                    Continue For

                End If

                ' Exclusion is a substring test on the full path that ignores case. When the start
                ' folder is excluded, the queue stays empty and the sub ends with no results.
                If searchLocation.ToLower.Contains(searchExcludevar.ToLower) Then

                    exclude = True

                    Exit For

                End If
            End If
        Next

        If Not exclude Then

            directoryQueue.Enqueue(searchLocation)

        End If


        ' start search from specific location
        While directoryQueue.Count > 0

            searchLocation = directoryQueue.Dequeue

            p_CurrentLocation = searchLocation

            ' Search for all Shortcut(*.lnk) that contain strings of searchFilters

            Try

                ' If listing a folder's shortcuts fails, for example with access denied, the outer
                ' Catch skips them all, but the folder's subfolders are still queued below.
                For Each shortcut_file As String In IO.Directory.GetFiles(searchLocation, "*.lnk")

                    exclude = False

                    If StatusOfCancel = True Then 'this help to stop search

                        Exit Sub

                    End If

                    Try


                        Dim shell_object As Object = Nothing

                        Dim link_object As Object = Nothing

                        Dim link_argument As String = Nothing

                        Dim link_TargetPath As String = Nothing

                        Dim shortcut_Name As String = Nothing

                        ' A shell object is created for each shortcut, and its members are
                        ' late-bound. A shortcut that cannot be read throws into the inner Catch,
                        ' and only that file is skipped.
                        shell_object = CreateObject("WScript.Shell")

                        link_object = shell_object.CreateShortcut(shortcut_file)

                        link_TargetPath = link_object.TargetPath

                        link_argument = link_object.arguments

                        shortcut_Name = shortcut_file

                        ' In VB, comparing a String with Nothing treats Nothing as empty, so
                        ' shortcuts without arguments are skipped. The target path is reported but
                        ' never matched.
                        If link_argument <> Nothing Then

                            For Each entry As String In searchFilters

                                If Not String.IsNullOrEmpty(entry) Then

                                    If entry.Equals(" ") Then

                                        Continue For

                                    End If

                                    ' A case-insensitive substring test, or the whole arguments in
                                    ' exact mode. The row records the filter that matched, and the
                                    ' first match ends the loop.
                                    If If(matchExactString, link_argument.ToLower.Equals(entry.ToLower), link_argument.ToLower.Contains(entry.ToLower)) Then

                                        '
                                        ' add to search result table
                                        '
                                        Dim details(2) As String

                                        details(0) = entry

                                        details(1) = "Shortcut"

                                        ' The location column holds the shortcut's own path and
                                        ' its target, joined by " : ".
                                        details(2) = shortcut_Name & " : " & link_TargetPath

                                        local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Add(details)

                                        Exit For

                                    Else

                                        ' Cancel is also polled after each filter that fails to
                                        ' match, so a long filter list can be interrupted partway
                                        ' through one shortcut.
                                        If StatusOfCancel = True Then 'this help to stop search

                                            Exit Sub


                                        End If
                                    End If
                                End If
                            Next

                        End If

                        link_object = Nothing
                        shell_object = Nothing
                        link_argument = Nothing
                        link_TargetPath = Nothing
                        shortcut_Name = Nothing


                    Catch ex As Exception

                    End Try
                Next

            Catch ex As Exception

            End Try


            '----------------------------------------------------------------

            '
            ' Queue all Sub-Directories that are not excluded
            ' 

            If includeSubFolders Then

                Try


                    ' Only immediate subfolders are listed here. Deeper ones are reached as each
                    ' queued folder is dequeued, which gives level-by-level order.
                    For Each subDirectory As String In IO.Directory.GetDirectories(searchLocation)

                        exclude = False


                        If StatusOfCancel = True Then 'this help to stop search

                            Exit Sub

                        End If

                        For Each excludeFolder As String In excludeFolders

                            If Not String.IsNullOrEmpty(excludeFolder) Then

                                If excludeFolder.Equals(" ") Then

                                    Continue For

                                End If

                                ' The same substring rule as for the start folder is applied to
                                ' each subfolder's full path, so an excluded folder and everything
                                ' below it are never queued.
                                If subDirectory.ToLower().Contains(excludeFolder.ToLower) Then

                                    exclude = True

                                    Exit For
                                End If
                            End If
                        Next

                        If Not exclude Then

                            directoryQueue.Enqueue(subDirectory)

                        End If

                    Next
                Catch ex As Exception

                End Try

            End If
        End While

    End Sub

End Module
