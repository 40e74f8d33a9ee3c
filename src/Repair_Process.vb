''' <summary>
''' Runs a repair pass driven by the checked-list table in local_dataset. It first ends every
''' running process whose name contains one of the listed browser names. It then walks the table
''' five times, each pass handling certain row kinds in a fixed order (files and shortcuts, then
''' folders, registry value data, registry value names and registry keys) while stepping
''' P_Progressbar_Value. Each removal routine sets p_CurrentLocation and p_Current_Status, escalates
''' through several attempts with exceptions swallowed, then judges the outcome only by whether the
''' target still exists and appends a status, kind and path row to the repair-result table. Files
''' and folders that survive are appended to the schedule file as "type -&gt;&gt; path" lines, and
''' at the end the Internet Explorer start and search pages are rewritten through make_reg_entry
''' before progress is set to 100.
''' </summary>
Module Repair_Process

    Sub main()

        ' Browser names are matched as case-insensitive substrings of process names, so an entry
        ' also matches any process whose name merely contains it.
        Dim browser_list As New List(Of String) From {"iexplore", "Chrome", "firefox", "opera", "safari"}

        Dim AllProcessList As Process() = Process.GetProcesses

        ' This loop runs before any removal pass, so the passes below see these processes already
        ' told to end.
        For Each oneProcess In AllProcessList
            For Each browser_name As String In browser_list
                ' The Try sits inside the inner loop, so a process that has exited or denies
                ' access while its name is read only skips that one comparison, not the rest of
                ' the list.
                Try
                    If oneProcess.ProcessName.ToLower.Contains(browser_name.ToLower) Then
                        ' killtask looks processes up again by this name, so every process sharing
                        ' the name is ended, not just oneProcess; a later match on the same name
                        ' then finds nothing left to end.
                        killtask(oneProcess.ProcessName)
                    End If
                Catch ex As Exception

                End Try
            Next
        Next

        '==========================================================0
        Delay(1) '*******************************************************
        ' Row layout used by every pass: Item(0) holds a name, Item(1) the row kind compared
        ' case-insensitively, and Item(2) a path. The table is rescanned once per kind, so all
        ' values are handled before any key; if a key went first, the value passes could not open
        ' it and would record Removal Failed.
        For i = 0 To local_dataset.Tables(Table_checked_list_table_name).Rows.Count - 1
            ' The value is set on every row but is constant within a pass, so progress moves only
            ' in steps of 20, 30, 50, 70 and 90 between passes; with an empty table it stays
            ' unchanged until the final 100.
            P_Progressbar_Value = 20
            ' A row whose kind matches none of the five strings checked in these passes is never
            ' processed.
            If local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(1).ToString.ToLower = "File".ToLower Then
                Dim FullPath As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(2).ToString
                ' File rows use Item(2) directly as the full file path, unlike folder rows, which
                ' join Item(2) and Item(0).
                File_Removal(FullPath)
            End If

            If local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(1).ToString.ToLower = "Shortcut".ToLower Then
                Dim FullPath As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(2).ToString
                ' Shortcut rows pack the shortcut path and its target into Item(2), separated by "
                ' : ", and Shortcut_Recreator splits them apart.
                Shortcut_Recreator(FullPath)
            End If
        Next

        '=========================================================== 1
        Delay(1) '*******************************************************
        For i = 0 To local_dataset.Tables(Table_checked_list_table_name).Rows.Count - 1
            P_Progressbar_Value = 30
            If local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(1).ToString.ToLower = "Folder".ToLower Then
                ' For example, Item(2) "C:\Data" and Item(0) "Tool" give "C:\Data\Tool".
                Dim FullPath As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(2).ToString & "\" & local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(0).ToString
                Folder_Removal(FullPath)
            End If
        Next
        '============================================================2

        Delay(1) '*******************************************************
        For i = 0 To local_dataset.Tables(Table_checked_list_table_name).Rows.Count - 1
            P_Progressbar_Value = 50
            ' For value-data rows, Item(2) carries the key path and the value name joined by " ->>
            ' ", and Item(0) carries the data that must match before the value is blanked.
            If local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(1).ToString.ToLower = "Registry Value Data".ToLower Then
                Dim FullPath As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(2).ToString
                Dim valuedata As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(0).ToString
                Registry_Value_data_Removal(FullPath, valuedata)
            End If
        Next

        '============================================================3
        Delay(1) '*******************************************************
        For i = 0 To local_dataset.Tables(Table_checked_list_table_name).Rows.Count - 1
            P_Progressbar_Value = 70
            ' Item(2) is the hive-qualified key path and Item(0) is the name of the value to
            ' delete from that key.
            If local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(1).ToString.ToLower = "Registry Value Name".ToLower Then
                Dim FullPath As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(2).ToString
                Dim ValueName As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(0).ToString
                Registry_Value_Name_Removal(FullPath, ValueName)
            End If
        Next

        '============================================================4
        Delay(1) '*******************************************************
        For i = 0 To local_dataset.Tables(Table_checked_list_table_name).Rows.Count - 1
            P_Progressbar_Value = 90
            ' Item(2) is the parent key path and Item(0) is the subkey that is removed together
            ' with its whole tree.
            If local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(1).ToString.ToLower = "Registry Key".ToLower Then

                Dim FullPath As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(2).ToString
                Dim KeyName As String = local_dataset.Tables(Table_checked_list_table_name).Rows(i).Item(0).ToString

                Registry_Key_Removal(FullPath, KeyName)
            End If
        Next

        ' This runs after all passes, whatever their results were.
        IE_defult_valueset()

        P_Progressbar_Value = 100
    End Sub

#Region "File Removal"

    ''' <summary>
    ''' Tries up to four times, and each stage runs only if the file is still present: a plain
    ''' delete, then ending processes named after an executable before deleting, then taking
    ''' permission before deleting, then one last retry. Each stage has its own Try, so a throw in
    ''' one stage does not skip the later ones. The result row depends only on File.Exists at the
    ''' end.
    ''' </summary>
    Sub File_Removal(ByRef FullPath As String)

        p_CurrentLocation = FullPath
        p_Current_Status = "Removing Files"

        '==================================== 1
        Try
            If System.IO.File.Exists(FullPath) Then
                DeleteFile_try(FullPath)
            End If
        Catch ex As Exception
        End Try
        '==================================== 2
        Try
            If System.IO.File.Exists(FullPath) Then
                ' EndsWith("exe") has no dot, so any name ending in those letters qualifies.
                ' GetFileNameWithoutExtension then strips the extension, so "C:\x\app.exe" yields
                ' "app" for the process match.
                If FullPath.ToLower.EndsWith("exe") Then
                    Dim justfilename As String = System.IO.Path.GetFileNameWithoutExtension(FullPath)
                    Kill_Process_If_Contains(justfilename)
                End If

                DeleteFile_try(FullPath)
            End If
        Catch ex As Exception
        End Try

        '==================================== 3
        Try
            If System.IO.File.Exists(FullPath) Then
                ' Permission is requested only after two rounds of deletion have failed.
                Get_file_Permission(FullPath)
                DeleteFile_try(FullPath)
            End If
        Catch ex As Exception
        End Try

        '==================================== 4
        If System.IO.File.Exists(FullPath) Then
            Try
                DeleteFile_try(FullPath)
            Catch ex As Exception
            End Try
        End If
        '====================================  wrapup
        If System.IO.File.Exists(FullPath) Then
            ' Result rows always hold status, kind and path in that order. A surviving file is
            ' both reported and written to the schedule file as "file ->> path".
            Dim str() As String = {"Failed - Scheduled for further removal", "File", FullPath}
            local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
            Write_in_schedule_File("file", FullPath)
        Else
            Dim str() As String = {"Deleted", "File", FullPath}
            local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
        End If

    End Sub

    ''' <summary>
    ''' Escalates through six stages, each guarded by its own existence check and Try: plain
    ''' deletion, ending executables found inside, emptying files, emptying subfolders, changing
    ''' permission and attributes, and finally a delayed retry. Because the earlier stages remove
    ''' contents one item at a time, partial progress remains even when the folder itself survives
    ''' to be scheduled.
    ''' </summary>
    Sub Folder_Removal(ByRef FullPath As String)

        p_CurrentLocation = FullPath
        p_Current_Status = "Removing Folders"

        '==================================== 1
        Try
            If System.IO.Directory.Exists(FullPath) = True Then
                DeleteDirectory_try(FullPath)
            End If
        Catch ex As Exception
        End Try

        '==================================== 2
        Try
            If System.IO.Directory.Exists(FullPath) = True Then
                ' Running programs launched from executables inside the folder are ended before
                ' the retry, because their processes may still hold files in it.
                Kill_exe_Process_If_Found_in_Folder(FullPath)
                DeleteDirectory_try(FullPath)
            End If
        Catch ex As Exception
        End Try
        '==================================== 3
        Try
            If System.IO.Directory.Exists(FullPath) = True Then
                ' Files are removed one by one here, so a single locked file no longer blocks the
                ' rest of the contents from going.
                Delete_all_the_files_from_a_directory(FullPath)
                DeleteDirectory_try(FullPath)
            End If
        Catch ex As Exception
        End Try
        '==================================== 4

        Try
            If System.IO.Directory.Exists(FullPath) = True Then
                ' Subfolders go only after the loose files, so by this point each subfolder mostly
                ' holds what resisted the earlier stages.
                Delete_all_the_subfolders_from_a_directory(FullPath)
                DeleteDirectory_try(FullPath)
            End If
        Catch ex As Exception
        End Try
        '==================================== 5
        Try
            If System.IO.Directory.Exists(FullPath) = True Then
                Get_Folder_Permission(FullPath)
                ' Permission and attribute changes are reserved for stage 5, after four cheaper
                ' attempts have failed.
                set_folder_attrib(FullPath)
                DeleteDirectory_try(FullPath)
            End If
        Catch ex As Exception
        End Try

        '==================================== 6
        Try
            If System.IO.Directory.Exists(FullPath) = True Then
                ' The Delay gives processes ended in stage 2 a moment before the final attempt.
                Delay(1)
                DeleteDirectory_try(FullPath)
            End If
        Catch ex As Exception
        End Try
        '====================================  wrapup
        Try
            ' Unlike File_Removal, this wrapup sits inside a Try, so a failure while adding the
            ' result row or writing the schedule file is swallowed.
            If System.IO.Directory.Exists(FullPath) = True Then
                Dim str() As String = {"Failed (Scheduled for further removal)", "Folder", FullPath}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
                Write_in_schedule_File("folder", FullPath)
            Else
                Dim str() As String = {"Deleted", "Folder", FullPath}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Tries four different deletion APIs in turn and rechecks existence before each, so once one
    ''' succeeds the rest do nothing. The method never throws, so callers must test existence
    ''' afterwards.
    ''' </summary>
    Sub DeleteFile_try(ByVal fullfilename As String)
        If My.Computer.FileSystem.FileExists(fullfilename) = False Then Exit Sub

        '==================================== 1
        Try
            If My.Computer.FileSystem.FileExists(fullfilename) Then
                My.Computer.FileSystem.DeleteFile(fullfilename)
            End If
        Catch ex As Exception
        End Try
        '==================================== 2
        Try
            If My.Computer.FileSystem.FileExists(fullfilename) Then
                Dim myfile As New System.IO.FileInfo(fullfilename)
                myfile.Delete()
            End If
        Catch ex As Exception
        End Try
        '==================================== 3
        Try
            If My.Computer.FileSystem.FileExists(fullfilename) Then
                IO.File.Delete(fullfilename)
            End If
        Catch ex As Exception
        End Try
        '==================================== 4
        Try
            If My.Computer.FileSystem.FileExists(fullfilename) Then
                ' Kill is the Visual Basic statement that deletes files; it does not end
                ' processes.
                Kill(fullfilename)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Stages 1, 3 and 4 delete recursively, and stage 5 removes only an empty directory.
    ''' Exceptions are swallowed, so callers check existence afterwards.
    ''' </summary>
    Sub DeleteDirectory_try(ByVal dirPath As String)
        ' The directory is checked up front so a missing path returns without trying any stage.
        If IO.Directory.Exists(dirPath) = False Then Exit Sub

        '==================================== 1
        Try
            ' DeleteAllContents removes the whole tree, files and subfolders included, in one
            ' call.
            My.Computer.FileSystem.DeleteDirectory(dirPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception
        End Try
        '==================================== 2
        Try
            If IO.Directory.Exists(dirPath) = True Then
                Kill(dirPath)
            End If
        Catch ex As Exception
        End Try
        '==================================== 3
        Try
            If IO.Directory.Exists(dirPath) = True Then
                Dim objectofdirInfo As New IO.DirectoryInfo(dirPath)
                objectofdirInfo.Delete(True)
            End If
        Catch ex As Exception
        End Try
        '==================================== 4
        Try
            If IO.Directory.Exists(dirPath) = True Then
                IO.Directory.Delete(dirPath, True)
            End If
        Catch ex As Exception
        End Try

        '==================================== 5
        Try
            If IO.Directory.Exists(dirPath) = True Then
                Dim objectofdirInfo As New IO.DirectoryInfo(dirPath)
                objectofdirInfo.Delete()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Registry Removal"

    ''' <summary>
    ''' Splits FullPath around a backslash into a hive name and a subkey path, opens that path
    ''' writable and deletes the KeyName subtree beneath it. It asks for permission and makes a
    ''' second attempt if the first fails. The result is judged by trying to reopen the subkey
    ''' afterwards.
    ''' </summary>
    Sub Registry_Key_Removal(ByRef FullPath As String, ByRef KeyName As String)

        ' The two parts are joined with no separator. This string is also the path stored in this
        ' method's result rows.
        p_CurrentLocation = FullPath & KeyName
        p_Current_Status = "Removing Registry Keys"

        Dim RegEditOpen As Microsoft.Win32.RegistryKey = Nothing
        Dim RegPath As String = String.Empty
        Dim hive_name As String = String.Empty
        Dim RegEditGlobal As Microsoft.Win32.RegistryKey = Nothing

        '==================================== 1
        Try

            hive_name = String.Empty
            hive_name = SearchEngine_for_registry.LeftOf(FullPath, "\")
            RegPath = SearchEngine_for_registry.RightOf(FullPath, "\")

            ' A hive name outside these five leaves RegEditOpen as Nothing, so RegEditGlobal stays
            ' Nothing. The calls below then throw and are caught, and the wrapup records Removal
            ' Failed.
            Select Case hive_name
                Case "HKEY_CLASSES_ROOT" : RegEditOpen = Microsoft.Win32.Registry.ClassesRoot
                Case "HKEY_CURRENT_USER" : RegEditOpen = Microsoft.Win32.Registry.CurrentUser
                Case "HKEY_LOCAL_MACHINE" : RegEditOpen = Microsoft.Win32.Registry.LocalMachine
                Case "HKEY_CURRENT_CONFIG" : RegEditOpen = Microsoft.Win32.Registry.CurrentConfig
                Case "HKEY_USERS" : RegEditOpen = Microsoft.Win32.Registry.Users
            End Select

            If RegEditOpen Is Nothing = False Then
                ' The key is opened writable because deleting subkeys needs write access.
                ' OpenSubKey returns Nothing when the path does not exist.
                RegEditGlobal = RegEditOpen.OpenSubKey(RegPath, True)
            End If

        Catch ex As Exception
            Delay(1)
        End Try

        '==================================== 2
        Try
            ' DeleteSubKeyTree throws when the subkey is already absent. That case falls into the
            ' catch and stage 3 throws again, but the wrapup then fails to reopen the subkey and
            ' reports Deleted.
            RegEditGlobal.DeleteSubKeyTree(KeyName)
        Catch ex As Exception
            ' RegistryKey.ToString gives the hive-qualified key name, so the permission request
            ' gets the full path of the subkey. A parent that never opened has nothing to ask for.
            If RegEditGlobal Is Nothing = False Then Get_Registry_Permission(RegEditGlobal.ToString & "\" & KeyName)
            Delay(1)
        End Try

        '==================================== 3

        Try
            ' This is the second attempt, made after the permission request in the catch above.
            RegEditGlobal.DeleteSubKeyTree(KeyName)
        Catch ex As Exception
        End Try

        '==================================== wrapup

        Try

            ' Reopening is the only success test: Nothing means the subkey is gone. A key that
            ' does open is closed at once, so no handle is left behind.
            Dim remainingKey As Microsoft.Win32.RegistryKey = RegEditGlobal.OpenSubKey(KeyName, True)
            If remainingKey Is Nothing = False Then
                remainingKey.Close()

                Dim str() As String = {"Removal Failed", "Registry Key", p_CurrentLocation}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
            Else
                Dim str() As String = {"Deleted", "Registry Key", p_CurrentLocation}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)

            End If

        Catch ex As Exception
            Dim str() As String = {"Removal Failed", "Registry Key", p_CurrentLocation}
            local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
        End Try
        ' Only the opened parent is closed. The hive root held in RegEditOpen is left open.
        If RegEditGlobal Is Nothing = False Then RegEditGlobal.Close()

    End Sub

    ''' <summary>
    ''' Works like Registry_Key_Removal but deletes a single value. It acts only when GetValue finds
    ''' the value, so a value that is already absent raises no error and is reported Deleted.
    ''' </summary>
    Sub Registry_Value_Name_Removal(ByRef FullPath As String, ByRef valueName As String)
        p_CurrentLocation = FullPath & " ->> " & valueName
        p_Current_Status = "Removing Registry Value Names"
        Dim RegEditOpen As Microsoft.Win32.RegistryKey = Nothing
        Dim RegPath As String = String.Empty
        Dim hive_name As String = String.Empty
        Dim RegEditGlobal As Microsoft.Win32.RegistryKey = Nothing


        '==================================== 1
        Try

            hive_name = String.Empty
            hive_name = SearchEngine_for_registry.LeftOf(FullPath, "\")
            RegPath = SearchEngine_for_registry.RightOf(FullPath, "\")

            Select Case hive_name
                Case "HKEY_CLASSES_ROOT" : RegEditOpen = Microsoft.Win32.Registry.ClassesRoot
                Case "HKEY_CURRENT_USER" : RegEditOpen = Microsoft.Win32.Registry.CurrentUser
                Case "HKEY_LOCAL_MACHINE" : RegEditOpen = Microsoft.Win32.Registry.LocalMachine
                Case "HKEY_CURRENT_CONFIG" : RegEditOpen = Microsoft.Win32.Registry.CurrentConfig
                Case "HKEY_USERS" : RegEditOpen = Microsoft.Win32.Registry.Users
            End Select

            If RegEditOpen Is Nothing = False Then
                RegEditGlobal = RegEditOpen.OpenSubKey(RegPath, True)
            End If
        Catch ex As Exception
            Delay(1)
        End Try

        '==================================== 2
        Try
            ' GetValue with a default of Nothing returns Nothing for a missing value, so
            ' DeleteValue is called only when there is something to delete.
            If RegEditGlobal.GetValue(valueName, Nothing) Is Nothing = False Then RegEditGlobal.DeleteValue(valueName)
        Catch ex As Exception
            ' Permission is requested on the key itself, because registry values carry no access
            ' rules of their own.
            If RegEditGlobal Is Nothing = False Then Get_Registry_Permission(RegEditGlobal.ToString)
            Delay(1)
        End Try

        '==================================== 3
        Try
            If RegEditGlobal.GetValue(valueName, Nothing) Is Nothing = False Then RegEditGlobal.DeleteValue(valueName)
        Catch ex As Exception
        End Try

        '==================================== wrapup

        Try

            ' Any value still readable under this name counts as a failure. A throw here, for
            ' example when the key never opened, is also recorded as a failure.
            If RegEditGlobal.GetValue(valueName, Nothing) Is Nothing = False Then

                Dim str() As String = {"Removal Failed", "Registry Value Name", p_CurrentLocation}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
            Else
                Dim str() As String = {"Deleted", "Registry Value Name", p_CurrentLocation}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)

            End If

        Catch ex As Exception
            Dim str() As String = {"Removal Failed", "Registry Value Name", p_CurrentLocation}
            local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
        End Try
        If RegEditGlobal Is Nothing = False Then RegEditGlobal.Close()
    End Sub

    ''' <summary>
    ''' Blanks a value instead of deleting it. FullPath carries the key path and the value name
    ''' joined by " -&gt;&gt; ", and the value is overwritten with an empty string only when its
    ''' current data equals ValueData, so the value name itself remains.
    ''' </summary>
    Sub Registry_Value_data_Removal(ByRef FullPath As String, ByRef ValueData As String)
        p_CurrentLocation = FullPath & " : " & ValueData
        p_Current_Status = "Removing Registry Value Data"
        Dim RegEditOpen As Microsoft.Win32.RegistryKey = Nothing
        Dim RegPath As String = String.Empty
        Dim hive_name As String = String.Empty
        Dim RegEditGlobal As Microsoft.Win32.RegistryKey = Nothing


        Dim valuename_of_valuedata As String = String.Empty
        Dim RegPath_w_valuename As String = String.Empty
        ' Both parts are taken around " ->> " before the hive is split off, so the hive and the
        ' subkey path come from the key-path part only.
        valuename_of_valuedata = SearchEngine_for_registry.RightOf(FullPath, " ->> ")
        RegPath_w_valuename = SearchEngine_for_registry.LeftOf(FullPath, " ->> ")

        '==================================== 1
        Try

            hive_name = String.Empty
            hive_name = SearchEngine_for_registry.LeftOf(RegPath_w_valuename, "\")
            RegPath = SearchEngine_for_registry.RightOf(RegPath_w_valuename, "\")

            Select Case hive_name
                Case "HKEY_CLASSES_ROOT" : RegEditOpen = Microsoft.Win32.Registry.ClassesRoot
                Case "HKEY_CURRENT_USER" : RegEditOpen = Microsoft.Win32.Registry.CurrentUser
                Case "HKEY_LOCAL_MACHINE" : RegEditOpen = Microsoft.Win32.Registry.LocalMachine
                Case "HKEY_CURRENT_CONFIG" : RegEditOpen = Microsoft.Win32.Registry.CurrentConfig
                Case "HKEY_USERS" : RegEditOpen = Microsoft.Win32.Registry.Users
            End Select

            If RegEditOpen Is Nothing = False Then
                RegEditGlobal = RegEditOpen.OpenSubKey(RegPath, True)
            End If
        Catch ex As Exception
        End Try

        '==================================== 2
        Try
            ' This overload takes its registry type from the String argument. The comparison works
            ' on the late-bound result of GetValue.
            If RegEditGlobal.GetValue(valuename_of_valuedata) = ValueData Then RegEditGlobal.SetValue(valuename_of_valuedata, "")
        Catch
        End Try

        '==================================== 3
        Try
            If RegEditGlobal.GetValue(valuename_of_valuedata) = ValueData Then

                Get_Registry_Permission(RegEditGlobal.ToString)
                ' On the retry, permission is requested first and the type is given explicitly as
                ' String.
                RegEditGlobal.SetValue(valuename_of_valuedata, "", Microsoft.Win32.RegistryValueKind.String)
            End If
        Catch
        End Try

        '==================================== wrapup

        Try

            ' Success means only that the data no longer equals ValueData. A value that held other
            ' data from the start is therefore reported Deleted without any change.
            If RegEditGlobal.GetValue(valuename_of_valuedata) = ValueData Then

                Dim str() As String = {"Removal Failed", "Registry Value Data", p_CurrentLocation}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
            Else
                Dim str() As String = {"Deleted", "Registry Value Data", p_CurrentLocation}
                local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
            End If
        Catch ex As Exception
            Dim str() As String = {"Removal Failed", "Registry Value Data", p_CurrentLocation}
            local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
        End Try
        If RegEditGlobal Is Nothing = False Then RegEditGlobal.Close()
    End Sub

#End Region

#Region "Shortcut Repair"

    ''' <summary>
    ''' Splits FullPath at " : " into the shortcut file and its target. It then rewrites the
    ''' shortcut through the WScript.Shell COM object, which opens an existing link or creates a new
    ''' one, setting the target, clearing the arguments and saving. Any failure on the way records
    ''' Repair Failed instead of Repaired.
    ''' </summary>
    Sub Shortcut_Recreator(ByRef FullPath As String)

        Dim fileNameOfshortcut As String = String.Empty
        Dim FullpathOfTarget As String = String.Empty

        fileNameOfshortcut = SearchEngine_for_registry.LeftOf(FullPath, " : ")
        FullpathOfTarget = SearchEngine_for_registry.RightOf(FullPath, " : ")


        p_CurrentLocation = fileNameOfshortcut
        p_Current_Status = "Shortcut Cleaning"
        Try

            '*****************************************************************************
            Dim objShell As Object
            Dim objTestLink As Object
            objShell = CreateObject("WScript.Shell")
            objTestLink = objShell.CreateShortcut(fileNameOfshortcut)
            objTestLink.TargetPath = FullpathOfTarget
            ' Clearing the arguments drops any extra command line stored in the link, so it
            ' launches only the target.
            objTestLink.arguments = Nothing

            objTestLink.Save()
            '*****************************************************************************
            Dim str() As String = {"Repaired", "Shortcut", p_CurrentLocation}
            local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)


        Catch ex As Exception
            Dim str() As String = {"Repair Failed", "Shortcut", p_CurrentLocation}
            local_dataset.Tables(Table_Repair_Result_table_name).Rows.Add(str)
        End Try
    End Sub

#End Region

#Region "assisting functions"

    ''' <summary>
    ''' Find_Files.main fills Find_Files.filefoundfilename, which is read right after it, so this
    ''' call order must be kept. Each name is cut at "." before matching, so "app.exe" becomes
    ''' "app". Any failure ends the whole sweep quietly.
    ''' </summary>
    Private Sub Kill_exe_Process_If_Found_in_Folder(ByVal FolderPath As String)
        Try


            If My.Computer.FileSystem.DirectoryExists(FolderPath) = False Then Exit Sub

            Find_Files.main(FolderPath, "*.exe", List_Name_exception_for_system, True)

            For Each oneexename As String In Find_Files.filefoundfilename
                Kill_Process_If_Contains(SearchEngine_for_registry.LeftOf(oneexename, "."))

            Next
        Catch ex As Exception

        End Try
    End Sub

#Region "Rights releated"
    Public Sub Set_File_Security(ByVal fileName As String, ByVal domainName As String, ByVal userName As String)
        ' instantiate the Fileinfo object 
        Try

            Dim fInfo As New System.IO.FileInfo(fileName)
            Dim fSecurity As System.Security.AccessControl.FileSecurity = fInfo.GetAccessControl()

            ' change the security settings 
            fSecurity.SetAccessRuleProtection(True, False)

            ' Both explicit and inherited rules are requested, resolved as NTAccount names.
            Dim saRules As System.Security.AccessControl.AuthorizationRuleCollection = fSecurity.GetAccessRules(True, True, GetType(System.Security.Principal.NTAccount))
            Dim sar As System.Security.AccessControl.FileSystemAccessRule
            For Each sar In saRules
                fSecurity.RemoveAccessRule(sar)
            Next

            fSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(domainName + "\" + userName, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow))
            fSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule("Authenticated Users", System.Security.AccessControl.FileSystemRights.Delete, System.Security.AccessControl.AccessControlType.Allow))

            fSecurity.SetOwner(New System.Security.Principal.NTAccount(domainName, userName))

            System.IO.File.SetAccessControl(fileName, fSecurity)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Set_Folder_Security(ByVal path As String, ByVal domainName As String, ByVal userName As String)
        ' instantiate the Folderinfo object 
        Try

            Dim dirInfo As New System.IO.DirectoryInfo(path)
            Dim dirSecurity As System.Security.AccessControl.DirectorySecurity = dirInfo.GetAccessControl()

            ' change the security settings 
            dirSecurity.SetAccessRuleProtection(True, False)

            Dim saRules As System.Security.AccessControl.AuthorizationRuleCollection = dirSecurity.GetAccessRules(True, True, GetType(System.Security.Principal.NTAccount))
            Dim sar As System.Security.AccessControl.FileSystemAccessRule
            For Each sar In saRules
                dirSecurity.RemoveAccessRule(sar)
            Next

            dirSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(domainName + "\" + userName, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow))
            dirSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule("Authenticated Users", System.Security.AccessControl.FileSystemRights.Delete, System.Security.AccessControl.AccessControlType.Allow))

            dirSecurity.SetOwner(New System.Security.Principal.NTAccount(domainName, userName))

            System.IO.Directory.SetAccessControl(path, dirSecurity)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same rule rewrite to an open registry key. The key must have been opened with
    ''' enough rights to change its security, and it is not closed here, so the caller keeps
    ''' ownership of the handle.
    ''' </summary>
    Public Sub Set_Registry_Security(ByVal key As Microsoft.Win32.RegistryKey, ByVal domainName As String, ByVal userName As String)

        ' change the security settings 
        Try
            Dim keySecurity As System.Security.AccessControl.RegistrySecurity = key.GetAccessControl()
            keySecurity.SetAccessRuleProtection(True, False)

            ' remove all the current access rules 
            Dim saRules As System.Security.AccessControl.AuthorizationRuleCollection = keySecurity.GetAccessRules(True, True, GetType(System.Security.Principal.NTAccount))
            Dim sar As System.Security.AccessControl.RegistryAccessRule
            For Each sar In saRules
                keySecurity.RemoveAccessRule(sar)
            Next

            keySecurity.AddAccessRule(New System.Security.AccessControl.RegistryAccessRule(domainName + "\" + userName, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow))
            keySecurity.AddAccessRule(New System.Security.AccessControl.RegistryAccessRule("Authenticated Users", System.Security.AccessControl.RegistryRights.Delete, System.Security.AccessControl.AccessControlType.Allow))
            keySecurity.SetOwner(New System.Security.Principal.NTAccount(domainName, userName))


            key.SetAccessControl(keySecurity)

        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The guard skips paths shorter than 4 characters, such as "C:\" at 3, and any path containing
    ''' "\windows\". For example, "C:\Windows\Temp" is skipped, but "C:\Windows" without a trailing
    ''' backslash does not contain the pattern.
    ''' </summary>
    Private Sub Delete_all_the_files_from_a_directory(ByVal fullpath As String)

        If My.Computer.FileSystem.DirectoryExists(fullpath) = False Or fullpath.Length < 4 Or fullpath.ToLower.Contains("\windows\") Then Exit Sub

        Try
            If System.IO.Directory.Exists(fullpath) Then

                ' The search results are read from the shared Find_Files.filefoundfullname right
                ' after this call, with List_Name_exception_for_system passed along to it.
                Find_Files.main(fullpath, "*", List_Name_exception_for_system, True)

                For Each eachfileinfolder As String In Find_Files.filefoundfullname
                    Try
                        My.Computer.FileSystem.DeleteFile(eachfileinfolder)
                    Catch ex As Exception

                    End Try

                    ' Files that survive the plain delete get a permission request and an
                    ' attribute change before one retry.
                    If My.Computer.FileSystem.FileExists(eachfileinfolder) = True Then
                        Try
                            Get_file_Permission(eachfileinfolder)
                            set_file_attrib(eachfileinfolder)
                            My.Computer.FileSystem.DeleteFile(eachfileinfolder)
                        Catch ex As Exception

                        End Try
                    End If

                Next
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same guard as the file sweep. Find_Folders.Find_Folder_Now fills
    ''' Find_Folders.folderfoundfullpath, which is read immediately afterwards.
    ''' </summary>
    Private Sub Delete_all_the_subfolders_from_a_directory(ByVal fullpath As String)

        If My.Computer.FileSystem.DirectoryExists(fullpath) = False Or fullpath.Length < 4 Or fullpath.ToLower.Contains("\windows\") Then Exit Sub

        Try
            If System.IO.Directory.Exists(fullpath) Then


                Find_Folders.Find_Folder_Now(fullpath, "*", List_Name_exception_for_system, True, False)

                For Each eachsubfolderinfolder As String In Find_Folders.folderfoundfullpath
                    Try

                        Dim myfolder As New System.IO.DirectoryInfo(eachsubfolderinfolder)
                        ' The delete is recursive, so removing a parent that is listed before its
                        ' child also removes the child, and the child's later existence check then
                        ' skips it.
                        myfolder.Delete(True)
                    Catch ex As Exception

                    End Try

                    If System.IO.Directory.Exists(eachsubfolderinfolder) = True Then
                        Try
                            Get_Folder_Permission(eachsubfolderinfolder)
                            set_folder_attrib(eachsubfolderinfolder)
                            Dim myfolder As New System.IO.DirectoryInfo(eachsubfolderinfolder)
                            myfolder.Delete(True)
                        Catch ex As Exception

                        End Try
                    End If

                Next
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Appends one "type -&gt;&gt; path" line ending in CRLF. WriteAllText with append set creates
    ''' the file if it is missing. A write failure is swallowed, so a surviving item may go
    ''' unscheduled with no sign of it.
    ''' </summary>
    Sub Write_in_schedule_File(ByVal Type As String, ByVal Fullpath As String)
        Try
            Dim WaitforNextStartup As String = Type & " ->> " & Fullpath & vbCrLf
            My.Computer.FileSystem.WriteAllText(cleansched_file_fullname, WaitforNextStartup, True)
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Puts Internet Explorer's start page and search page back to its own defaults.
    ''' </summary>
    Sub IE_defult_valueset()
        make_reg_entry("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main", "Start Page", "http://go.microsoft.com/fwlink/?LinkId=69157")
        make_reg_entry("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main", "Search Page", "http://go.microsoft.com/fwlink/?LinkId=54896")
    End Sub

#Region "kill"
    ''' <summary>
    ''' GetProcessesByName expects a name without the ".exe" extension, which is the form
    ''' ProcessName already has. Kill does not wait for the process to exit.
    ''' </summary>
    Private Sub killtask(ByVal processname As String)
        Try
            Dim proc() As System.Diagnostics.Process
            proc = System.Diagnostics.Process.GetProcessesByName(processname)
            For Each oneProcess In proc
                ' A failing Kill leaves the loop through the outer Try, so any remaining processes
                ' with the same name keep running.
                oneProcess.Kill()
            Next
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Module
