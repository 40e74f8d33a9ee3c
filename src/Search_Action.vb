Imports Microsoft.Win32

''' <summary>
''' The four scan stages that Form1's worker runs, over the lists Database.Set_Arrays builds. Each
''' adds its findings to the scan result table as {Name, Type, Path}, in the forms Repair_Process
''' reads back, and stops on StatusOfCancel.
''' </summary>
Module Search_Action

    Public Sub Action_Shortcut_Find()
        For Each location As String In List_Path_Shortcut_Folder
            If StatusOfCancel = True Then Exit Sub
            SearchEngine_for_shortcut.start_shortcut_search(location, List_Name_url, List_Name_exception_for_system, True, False)
        Next
    End Sub

    ''' <summary>
    ''' A file is a finding when its name equals a mode-1 file name or holds a mode-0 name or url.
    ''' </summary>
    Public Sub Action_file_search()
        For Each location As String In List_Path_allpath_for_folder
            Find_Files.main(location, "*", List_Name_exception_for_system, True)

            For i = 0 To Find_Files.filefoundfullname.Count - 1
                If StatusOfCancel = True Then Exit Sub

                If Name_Matches(Find_Files.filefoundfilename(i), List_Name_file1, List_Name_Common_for_files) Then
                    local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Add(Find_Files.filefoundfilename(i), "File", Find_Files.filefoundfullname(i))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' As Action_file_search, with the folder names. The row's path is the parent folder.
    ''' </summary>
    Public Sub Action_folder_search()
        For Each location As String In List_Path_allpath_for_folder
            Find_Folders.Find_Folder_Now(location, "*", List_Name_exception_for_system, True, False)

            For Each folder As String In Find_Folders.folderfoundfullpath
                If StatusOfCancel = True Then Exit Sub

                Dim folderName As String = IO.Path.GetFileName(folder)
                If Name_Matches(folderName, List_Name_Folder1, List_Name_Common_for_folders) Then
                    local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Add(folderName, "Folder", IO.Path.GetDirectoryName(folder))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each registry location is searched twice: mode-1 names matched whole, then mode-0 names,
    ''' urls and the rest matched by part.
    ''' </summary>
    Public Sub Action_Registry_search()
        For Each location As RegistryKey In List_Path_allpath_for_registry
            If StatusOfCancel = True Then Exit Sub
            SearchEngine_for_registry.FastRegistrySearch(location, List_Name_All1, List_Name_exception_for_registry, True, True, True, True, True, True)
            SearchEngine_for_registry.FastRegistrySearch(location, List_Name_all0, List_Name_exception_for_registry, True, True, True, True, False, True)
        Next
    End Sub

    Private Function Name_Matches(ByVal name As String, ByVal wholeNames As List(Of String), ByVal partNames As List(Of String)) As Boolean
        For Each entry As String In wholeNames
            If Not String.IsNullOrEmpty(entry) AndAlso Not entry.Equals(" ") AndAlso name.ToLower.Equals(entry.ToLower) Then Return True
        Next
        For Each entry As String In partNames
            If Not String.IsNullOrEmpty(entry) AndAlso Not entry.Equals(" ") AndAlso name.ToLower.Contains(entry.ToLower) Then Return True
        Next
        Return False
    End Function

End Module
