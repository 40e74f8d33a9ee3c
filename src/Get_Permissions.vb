Imports Microsoft.Win32
Imports System.Security.AccessControl

''' <summary>
''' What Repair_Process tries when a plain delete fails: ending the processes that hold a file,
''' taking ownership and full control, and clearing attributes.
''' </summary>
Module Get_Permissions

    ''' <summary>
    ''' Ends every process whose name contains name, in any case, unless its name contains an
    ''' entry of List_Name_exception_for_process.
    ''' </summary>
    Public Sub Kill_Process_If_Contains(ByVal name As String)
        For Each oneProcess As Process In Process.GetProcesses
            Try
                Dim processName As String = oneProcess.ProcessName.ToLower
                If processName.Contains(name.ToLower) AndAlso Not List_Name_exception_for_process.Exists(Function(exception) processName.Contains(exception.ToLower)) Then
                    oneProcess.Kill()
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    Public Sub Get_file_Permission(ByVal path As String)
        Set_File_Security(path, Environment.UserDomainName, Environment.UserName)
    End Sub

    Public Sub Get_Folder_Permission(ByVal path As String)
        Set_Folder_Security(path, Environment.UserDomainName, Environment.UserName)
    End Sub

    ''' <summary>
    ''' keyPath is a full key path that starts with the hive's name.
    ''' </summary>
    Public Sub Get_Registry_Permission(ByVal keyPath As String)
        Dim hive As RegistryKey = Nothing
        Select Case SearchEngine_for_registry.LeftOf(keyPath, "\")
            Case "HKEY_CLASSES_ROOT" : hive = Registry.ClassesRoot
            Case "HKEY_CURRENT_USER" : hive = Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE" : hive = Registry.LocalMachine
            Case "HKEY_CURRENT_CONFIG" : hive = Registry.CurrentConfig
            Case "HKEY_USERS" : hive = Registry.Users
        End Select

        Try
            Using key As RegistryKey = hive.OpenSubKey(SearchEngine_for_registry.RightOf(keyPath, "\"), RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.TakeOwnership Or RegistryRights.ChangePermissions Or RegistryRights.ReadPermissions)
                Set_Registry_Security(key, Environment.UserDomainName, Environment.UserName)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the read-only, hidden and system attributes so that the next delete can succeed.
    ''' </summary>
    Public Sub set_file_attrib(ByVal path As String)
        Try
            IO.File.SetAttributes(path, IO.File.GetAttributes(path) And Not (IO.FileAttributes.ReadOnly Or IO.FileAttributes.Hidden Or IO.FileAttributes.System))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' File.SetAttributes serves folders as well.
    ''' </summary>
    Public Sub set_folder_attrib(ByVal path As String)
        set_file_attrib(path)
    End Sub

End Module
