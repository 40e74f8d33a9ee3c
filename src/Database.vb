Imports System.Data
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net
Imports System.Xml

Imports System.Xml.XPath
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.Security.Principal

''' <summary>
''' Builds an in-memory DataSet of adware definitions, search locations and exceptions from an XML
''' feed, then flattens it into shared lists of names, existing folders and open registry keys. main
''' runs the steps in the order they depend on: Create_Local_Database defines the tables and their
''' column order, Start_connection downloads the feed and FetchKeywordsfromXML appends rows to those
''' tables by position, and Set_Arrays queries the filled tables through Filter_as_query,
''' Filter_for_Folder_Path and Filter_for_Registry_Path. Progress goes out through shared variables
''' such as p_CurrentLocation, Scan_Status and DB_Version. Most steps return early once
''' StatusOfCancel is True, and other code reads the module-level tables and lists after main
''' returns.
''' </summary>
Module Database

    ''' <summary>
    ''' Set to True only when the user chooses Cancel in the retry dialog after a failed download,
    ''' so that other code can close the main form.
    ''' </summary>
    Public Close_form1_immidiately As Boolean = False
    ''' <summary>
    ''' Single shared store for all downloaded data. It is cleared and rebuilt by
    ''' Create_Local_Database, and FetchKeywordsfromXML appends rows to it. Set_Arrays and the
    ''' filter functions read from it.
    ''' </summary>
    Public local_dataset As New DataSet
    Public Upate_Status As String = Nothing
    ''' <summary>
    ''' The definition, location and exception table names double as the names of the parent
    ''' elements whose "item" children FetchKeywordsfromXML imports. Changing a name here changes
    ''' which XML section fills the table.
    ''' </summary>
    Public Table_virus_table_name As String = "adw_definition"
    ''' <summary>
    ''' No table is created under this name. FetchKeywordsfromXML uses it only to find the "item"
    ''' elements that carry the "version" value stored in DB_Version.
    ''' </summary>
    Public Table_db_version_table_name As String = "adw_dbversion"
    Public Table_path_table_name As String = "adw_location"
    Public Table_exception_table_name As String = "adw_exception"
    Public Table_Scan_Result_Table_name As String = "adw_scanresult"
    Public Table_checked_list_table_name As String = "adw_checked_list"
    Public Table_Repair_Result_table_name As String = "adw_repair_result_list"
    ''' <summary>
    ''' Each name is both a column in the definition table and the XML child element name read into
    ''' that column. The mode columns hold text such as "0" or "1", which Set_Arrays filters on.
    ''' </summary>
    Public Column_vt_uid As String = "uid"
    Public Column_vt_adware_name As String = "adware_name"
    Public Column_vt_type1 As String = "type1"
    Public Column_vt_folder_name As String = "pro_folder_name"
    Public Column_vt_folder_mode As String = "pro_folder_mode"
    Public Column_vt_file_name As String = "pro_file_name"
    Public Column_vt_file_mode As String = "pro_file_mode"
    Public Column_vt_common_name As String = "common_name"
    Public Column_vt_url As String = "url"
    Public Column_vt_extension As String = "extension"
    Public Column_vt_task As String = "task"
    Public Column_vt_startup As String = "startup"
    Public Column_vt_uninstall As String = "uninstall"
    Public Column_vt_services As String = "service"

    ''' <summary>
    ''' The location values are stored as text with "--&gt;&gt;" between two parts.
    ''' Filter_for_Folder_Path and Filter_for_Registry_Path split each value there: the left part is
    ''' an environment variable name or a registry hive, and the right part is a subfolder or
    ''' subkey.
    ''' </summary>
    Public Column_pt_uid As String = "uid"
    Public Column_pt_program_path As String = "program_path"
    Public Column_pt_users_path As String = "users_path"
    Public Column_pt_registry_path As String = "registry_path"
    Public Column_pt_uninstall_path As String = "uninstall_path"
    Public Column_pt_extension_path As String = "extension_path"
    Public Column_pt_shortcut_path As String = "shortcut_path"
    Public Column_pt_startup_path As String = "startup_path"
    Public Column_pt_services_path As String = "services_path"
    Public Column_pt_junk_path As String = "junk_path"

    ''' <summary>
    ''' Column and XML element names for the exception table. Set_Arrays copies each column into its
    ''' own List_Name_exception_* list.
    ''' </summary>
    Public Column_et_uid As String = "uid"
    Public Column_et_exception_for_folder As String = "exception_name_for_system"
    Public Column_et_exception_for_registry As String = "exception_name_for_registry"
    Public Column_et_exception_for_process As String = "exception_name_for_process"

    ''' <summary>
    ''' The scan result, checked list and repair result tables get three columns each from these
    ''' names. They are created empty here and are filled by code outside this module.
    ''' </summary>
    Public clm_sr_name As String = "Name"
    Public clm_sr_type As String = "Type"
    Public clm_sr_path As String = "Path"

    Public clm_cl_name As String = "Name"
    Public clm_cl_type As String = "Type"
    Public clm_cl_path As String = "Path"

    ''' <summary>
    ''' The first repair result column is named "Action" where the other two result tables use
    ''' "Name".
    ''' </summary>
    Public clm_rr_name As String = "Action"
    Public clm_rr_type As String = "Type"
    Public clm_rr_path As String = "Path"


    ''' <summary>
    ''' Per-column name lists filled by Set_Arrays. A 0 or 1 suffix holds only the rows whose file
    ''' or folder mode equals that text, and the unsuffixed list holds every non-empty value.
    ''' </summary>
    Public List_Name_Folder As New List(Of String)
    Public List_Name_Folder0 As New List(Of String)
    Public List_Name_Folder1 As New List(Of String)
    Public List_Name_file As New List(Of String)
    Public List_Name_file0 As New List(Of String)
    Public List_Name_file1 As New List(Of String)
    Public List_Name_common_name As New List(Of String)
    Public List_Name_url As New List(Of String)
    Public List_Name_Extension As New List(Of String)
    Public List_Name_task As New List(Of String)
    Public List_Name_startup As New List(Of String)
    Public List_Name_uninstall As New List(Of String)
    Public List_Name_service As New List(Of String)
    Public List_Name_exception_for_system As New List(Of String)
    Public List_Name_exception_for_registry As New List(Of String)
    Public List_Name_exception_for_process As New List(Of String)
    ''' <summary>
    ''' Duplicate-free handling is not done anywhere: these lists and the combined lists below are
    ''' plain concatenations, so a name in two sources appears twice.
    ''' </summary>
    Public List_Name_file0_plus_url As New List(Of String)
    Public List_Name_folder0_plus_url As New List(Of String)

    ''' <summary>
    ''' Folder lists hold only directories that existed when Set_Arrays ran. Registry lists hold
    ''' subkeys opened then, which stay open for as long as the lists keep them.
    ''' </summary>
    Public List_Path_Program_Folder As New List(Of String)
    Public List_Path_Program_Registry As New List(Of RegistryKey)
    Public List_Path_user_Folder As New List(Of String)
    Public List_Path_user_Registry As New List(Of RegistryKey)
    Public List_Path_Registry_Path As New List(Of RegistryKey)
    Public List_Path_uninstall_Folder As New List(Of String)
    Public List_Path_uninstall_Registry As New List(Of RegistryKey)
    Public List_Path_Extension_Folder As New List(Of String)
    Public List_Path_Extension_Registry As New List(Of RegistryKey)
    Public List_Path_Shortcut_Folder As New List(Of String)
    Public List_Path_Shortcut_Registry As New List(Of RegistryKey)
    Public List_Path_Startup_Folder As New List(Of String)
    Public List_Path_Startup_Registry As New List(Of RegistryKey)
    Public List_Path_Service_Folder As New List(Of String)
    Public List_Path_Service_Registry As New List(Of RegistryKey)
    Public List_Path_Junk_Folder As New List(Of String)

    ''' <summary>
    ''' Combined lists built at the end of Set_Arrays from the per-column lists above. The
    ''' folder-for-files and folder-for-folders pairs hold the same entries as
    ''' List_Name_file0_plus_url and List_Name_folder0_plus_url.
    ''' </summary>
    Public List_Name_Common_for_folders As New List(Of String)
    Public List_Name_Common_for_files As New List(Of String)
    Public List_Name_all As New List(Of String)
    Public List_Name_all0 As New List(Of String)
    Public List_Name_All1 As New List(Of String)
    Public List_Path_allpath_for_registry As New List(Of RegistryKey)
    Public List_Path_allpath_for_folder As New List(Of String)

    ''' <summary>
    ''' The order matters: the tables must exist before the download adds rows to them by position,
    ''' and Set_Arrays only finds data once the download has filled the tables.
    ''' </summary>
    Sub main()
        Create_Local_Database()
        Start_connection()
        Set_Arrays()
        If StatusOfCancel = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Clears local_dataset and recreates six untyped (String) tables. Columns are added in a fixed
    ''' order because FetchKeywordsfromXML builds each row as a positional array. Moving or
    ''' inserting a column here without changing the array indices there would put values under the
    ''' wrong columns. Any exception is swallowed, leaving the tables partly built.
    ''' </summary>
    Sub Create_Local_Database()
        Try

            ' Now create the tables
            local_dataset.Tables.Clear()
            ' Only six tables are created. The version section of the feed has no table and goes
            ' to DB_Version instead.
            local_dataset.Tables.Add(Table_virus_table_name)
            local_dataset.Tables.Add(Table_path_table_name)
            local_dataset.Tables.Add(Table_exception_table_name)
            local_dataset.Tables.Add(Table_Scan_Result_Table_name)
            local_dataset.Tables.Add(Table_checked_list_table_name)
            local_dataset.Tables.Add(Table_Repair_Result_table_name)

            ' add columns to virus table and path table.
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_uid)
            ' The order must match indices 0 to 13 of the array in FetchKeywordsfromXML: uid,
            ' adware name, type1, folder name and mode, file name and mode, common name, url,
            ' extension, task, startup, uninstall and service.
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_adware_name)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_type1)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_folder_name)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_folder_mode)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_file_name)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_file_mode)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_common_name)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_url)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_extension)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_task)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_startup)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_uninstall)
            local_dataset.Tables(Table_virus_table_name).Columns.Add(Column_vt_services)

            ' The order must match indices 0 to 9 of the location array in FetchKeywordsfromXML.
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_uid)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_program_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_users_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_registry_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_uninstall_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_extension_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_shortcut_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_startup_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_services_path)
            local_dataset.Tables(Table_path_table_name).Columns.Add(Column_pt_junk_path)


            ' The order must match indices 0 to 3 of the exception array in FetchKeywordsfromXML.
            local_dataset.Tables(Table_exception_table_name).Columns.Add(Column_et_uid)
            local_dataset.Tables(Table_exception_table_name).Columns.Add(Column_et_exception_for_folder)
            local_dataset.Tables(Table_exception_table_name).Columns.Add(Column_et_exception_for_registry)
            local_dataset.Tables(Table_exception_table_name).Columns.Add(Column_et_exception_for_process)

            local_dataset.Tables(Table_Scan_Result_Table_name).Columns.Add(clm_sr_name)
            local_dataset.Tables(Table_Scan_Result_Table_name).Columns.Add(clm_sr_type)
            local_dataset.Tables(Table_Scan_Result_Table_name).Columns.Add(clm_sr_path)

            local_dataset.Tables(Table_checked_list_table_name).Columns.Add(clm_cl_name)
            local_dataset.Tables(Table_checked_list_table_name).Columns.Add(clm_cl_type)
            local_dataset.Tables(Table_checked_list_table_name).Columns.Add(clm_cl_path)

            local_dataset.Tables(Table_Repair_Result_table_name).Columns.Add(clm_rr_name)
            local_dataset.Tables(Table_Repair_Result_table_name).Columns.Add(clm_rr_type)
            local_dataset.Tables(Table_Repair_Result_table_name).Columns.Add(clm_rr_path)

        Catch ex As Exception

        End Try

        ' Cancellation is checked only after the schema is built, so the tables always exist even
        ' when the run is cancelled.
        If StatusOfCancel = True Then
            Exit Sub
        End If

        ' create_rows has an empty body, so after this step the tables hold no rows until the
        ' download fills them.
        create_rows()

    End Sub

    ''' <summary>
    ''' Downloads the definition feed from the Update_Server_Address setting and hands the response
    ''' to FetchKeywordsfromXML. It reports "Connecting", "Updating" and then "Updated" or "Failed"
    ''' through p_CurrentLocation, pausing through Delay between stages. Scan_Status is set to True
    ''' on entry and reset only if the user cancels the retry dialog.
    ''' </summary>
    Sub Start_connection()
        Scan_Status = True
        Dim http_req As HttpWebRequest = Nothing
        Dim http_response As HttpWebResponse = Nothing

        ' Checking before and after the blocking GetResponse call lets a cancel made during the
        ' pause or the request stop the run before parsing starts.
        If StatusOfCancel = True Then
            Exit Sub
        End If
        Try

            p_CurrentLocation = "Connecting"
            Delay(2)

            http_req = DirectCast(WebRequest.Create(My.Settings.Update_Server_Address), HttpWebRequest)

            ' A fixed Referer header value is sent with every request, including retries.
            http_req.Referer = "rzIUNmkmxyRYgaIc5fxPawQ5UDN1+yCMvhflSHGdRJzy1JxJolhWIrKNELfkgcDxoQvSEK2BslKunyZ/bPnvzA=="

            If StatusOfCancel = True Then
                Exit Sub
            End If
            ' GetResponse throws for connection failures and for HTTP error statuses, so both lead
            ' to the catch block and the retry dialog.
            http_response = DirectCast(http_req.GetResponse(), HttpWebResponse)
            If StatusOfCancel = True Then
                Exit Sub
            End If

            p_CurrentLocation = "Updating"
            Delay(3)

            ' The returned DataSet is discarded, because the function's only useful effect is
            ' adding rows to local_dataset. It catches its own exceptions, so a malformed feed
            ' sets "Failed." without reaching the retry dialog below.
            FetchKeywordsfromXML(http_response)

        Catch ex As Exception
            If Not http_response Is Nothing Then
                http_response.Close()
            End If
            p_CurrentLocation = "Failed"
            ' The dialog can call Start_connection again, so a retry runs inside this catch block
            ' and each retry adds one more level to the call stack.
            TryagainDisclaimer()

        Finally
            ' This runs on every path, including after the catch block and after a nested retry
            ' returns, so the response stream is released once parsing or the failure is done.
            If Not http_response Is Nothing Then
                http_response.Close()
            End If
        End Try


        If StatusOfCancel = True Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Offers Retry or Cancel after a failed download. Retry starts the whole connection sequence
    ''' again, with no limit on attempts. Cancel marks the scan as stopped and raises
    ''' Close_form1_immidiately.
    ''' </summary>
    Private Sub TryagainDisclaimer()

        Const message As String = "Couldn't found server connectivity to update the Adware definition - Please click on 'Retry' button to try again or click on 'Cancel' button to close"

        Dim res As MsgBoxResult = MsgBox(message, MsgBoxStyle.RetryCancel)

        If res = MsgBoxResult.Retry Then

            Start_connection()

        Else
            Scan_Status = False
            Close_form1_immidiately = True


        End If

    End Sub

    ''' <summary>
    ''' Fills every shared list from local_dataset. AddRange appends and nothing clears the lists
    ''' first, so running this twice doubles every entry. If any query throws, the exception is
    ''' swallowed and every list after that point stays as it was.
    ''' </summary>
    Public Sub Set_Arrays()

        If StatusOfCancel = True Then
            Exit Sub
        End If
        Try

            ' The mode columns are strings, so the filter compares against the text '1' or '0'. A
            ' row whose mode is empty or holds other text lands only in the unfiltered
            ' List_Name_file.
            List_Name_file1.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "pro_file_mode = '1'", Column_vt_file_name))
            List_Name_file0.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "pro_file_mode = '0'", Column_vt_file_name))
            ' An empty filter string lets every row through, so this list holds every non-empty
            ' file name regardless of mode.
            List_Name_file.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_file_name))
            List_Name_Folder1.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "pro_folder_mode = '1'", Column_vt_folder_name))
            List_Name_Folder0.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "pro_folder_mode = '0'", Column_vt_folder_name))
            List_Name_Folder.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_folder_name))
            List_Name_common_name.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_common_name))
            List_Name_url.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_url))
            List_Name_Extension.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_extension))
            List_Name_task.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_task))
            List_Name_startup.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_startup))
            List_Name_uninstall.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_uninstall))
            List_Name_service.AddRange(Filter_as_query(local_dataset, Table_virus_table_name, "", Column_vt_services))

            ' The exception lists are copied as stored, so any later matching against them uses
            ' the feed's raw text.
            List_Name_exception_for_system.AddRange(Filter_as_query(local_dataset, Table_exception_table_name, "", Column_et_exception_for_folder))
            List_Name_exception_for_registry.AddRange(Filter_as_query(local_dataset, Table_exception_table_name, "", Column_et_exception_for_registry))
            List_Name_exception_for_process.AddRange(Filter_as_query(local_dataset, Table_exception_table_name, "", Column_et_exception_for_process))

            ' Only the location columns listed here are resolved as folders. The registry_path
            ' column has no folder list, so only the registry pass below uses it.
            List_Path_Program_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_program_path))
            List_Path_user_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_users_path))
            List_Path_Extension_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_extension_path))
            List_Path_uninstall_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_uninstall_path))

            List_Path_Shortcut_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_shortcut_path))
            List_Path_Startup_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_startup_path))
            List_Path_Service_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_services_path))
            List_Path_Junk_Folder.AddRange(Filter_for_Folder_Path(local_dataset, Table_path_table_name, Column_pt_junk_path))

            ' Every location column except junk_path is also tried as a registry path. A value is
            ' kept in one list or the other depending on whether its left part is an environment
            ' variable or one of the five recognised hive names.
            List_Path_Program_Registry.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_program_path))
            List_Path_user_Registry.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_users_path))
            List_Path_Extension_Registry.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_extension_path))
            List_Path_Registry_Path.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_registry_path))
            List_Path_uninstall_Registry.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_uninstall_path))
            List_Path_Shortcut_Registry.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_shortcut_path))
            List_Path_Startup_Registry.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_startup_path))
            List_Path_Service_Registry.AddRange(Filter_for_Registry_Path(local_dataset, Table_path_table_name, Column_pt_services_path))

            ' List_Name_all combines the unfiltered file and folder names with all the other name
            ' columns. List_Name_all0 uses the mode "0" subsets instead, and List_Name_All1 holds
            ' only the mode "1" files and folders.
            List_Name_all.AddRange(List_Name_file)
            List_Name_all.AddRange(List_Name_Folder)
            List_Name_all.AddRange(List_Name_common_name)
            List_Name_all.AddRange(List_Name_url)
            List_Name_all.AddRange(List_Name_Extension)
            List_Name_all.AddRange(List_Name_task)
            List_Name_all.AddRange(List_Name_startup)
            List_Name_all.AddRange(List_Name_uninstall)
            List_Name_all.AddRange(List_Name_service)

            List_Name_all0.AddRange(List_Name_file0)
            List_Name_all0.AddRange(List_Name_Folder0)
            List_Name_all0.AddRange(List_Name_common_name)
            List_Name_all0.AddRange(List_Name_url)
            List_Name_all0.AddRange(List_Name_Extension)
            List_Name_all0.AddRange(List_Name_task)
            List_Name_all0.AddRange(List_Name_startup)
            List_Name_all0.AddRange(List_Name_uninstall)
            List_Name_all0.AddRange(List_Name_service)

            List_Name_All1.AddRange(List_Name_file1)
            List_Name_All1.AddRange(List_Name_Folder1)

            List_Name_file0_plus_url.AddRange(List_Name_file0)
            List_Name_file0_plus_url.AddRange(List_Name_url)

            List_Name_folder0_plus_url.AddRange(List_Name_Folder0)
            List_Name_folder0_plus_url.AddRange(List_Name_url)

            List_Name_Common_for_files.AddRange(List_Name_file0)
            List_Name_Common_for_files.AddRange(List_Name_url)

            List_Name_Common_for_folders.AddRange(List_Name_Folder0)
            List_Name_Common_for_folders.AddRange(List_Name_url)


            List_Path_allpath_for_registry.AddRange(List_Path_Program_Registry)
            List_Path_allpath_for_registry.AddRange(List_Path_user_Registry)
            List_Path_allpath_for_registry.AddRange(List_Path_Registry_Path)
            List_Path_allpath_for_registry.AddRange(List_Path_uninstall_Registry)
            List_Path_allpath_for_registry.AddRange(List_Path_Extension_Registry)
            List_Path_allpath_for_registry.AddRange(List_Path_Shortcut_Registry)
            List_Path_allpath_for_registry.AddRange(List_Path_Startup_Registry)
            List_Path_allpath_for_registry.AddRange(List_Path_Service_Registry)

            ' The junk folders are left out of this combined folder list and stay only in
            ' List_Path_Junk_Folder.
            List_Path_allpath_for_folder.AddRange(List_Path_Program_Folder)
            List_Path_allpath_for_folder.AddRange(List_Path_user_Folder)
            List_Path_allpath_for_folder.AddRange(List_Path_uninstall_Folder)
            List_Path_allpath_for_folder.AddRange(List_Path_Extension_Folder)
            List_Path_allpath_for_folder.AddRange(List_Path_Shortcut_Folder)
            List_Path_allpath_for_folder.AddRange(List_Path_Startup_Folder)
            List_Path_allpath_for_folder.AddRange(List_Path_Service_Folder)


        Catch ex As Exception

        End Try
        If StatusOfCancel = True Then
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Parses the XML response and routes every "item" element by the name of its parent element:
    ''' definition, version, location or exception. Child elements are matched by name, so their
    ''' order in the feed does not matter. A missing child leaves String.Empty, and a repeated child
    ''' keeps its last value. Rows are appended to local_dataset without clearing existing rows. The
    ''' DataSet returned is always empty, or Nothing when the run was cancelled.
    ''' </summary>
    Function FetchKeywordsfromXML(ByVal http_response As HttpWebResponse) As DataSet
        If StatusOfCancel = True Then
            Return Nothing
        End If

        Dim List_files As New DataSet

        Try

            Dim xmlDoc As New XmlDocument()
            ' Without a resolver, the XmlDocument loads no external DTDs or entities that the
            ' downloaded document refers to.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(http_response.GetResponseStream())

            ' GetElementsByTagName searches the whole document, so an "item" under any other
            ' parent is read but matches none of the four branches and is ignored.
            Dim xmlParent As XmlNodeList = xmlDoc.GetElementsByTagName("item")
            Dim i As Integer

            For i = 0 To xmlParent.Count - 1
                If xmlParent(i).ParentNode.Name = Table_virus_table_name Then
                    ' Elements are collected into named variables and then copied into fixed
                    ' indices that follow the column order set in Create_Local_Database. Rows.Add
                    ' with an object array fills columns by position.
                    Dim array(0 To 13) As String
                    Dim Item_uid As String = String.Empty
                    Dim Item_adware_name As String = String.Empty
                    Dim Item_type1 As String = String.Empty
                    Dim Item_folder_name As String = String.Empty
                    Dim Item_folder_mode As String = String.Empty
                    Dim Item_file_name As String = String.Empty
                    Dim Item_file_mode As String = String.Empty
                    Dim Item_common_name As String = String.Empty
                    Dim Item_url As String = String.Empty
                    Dim Item_extension As String = String.Empty
                    Dim Item_task As String = String.Empty
                    Dim Item_startup As String = String.Empty
                    Dim Item_uninstall As String = String.Empty
                    Dim Item_services As String = String.Empty

                    For j = 0 To xmlParent(i).ChildNodes.Count - 1
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_uid Then
                            Item_uid = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_adware_name Then
                            Item_adware_name = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_type1 Then
                            Item_type1 = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_folder_name Then
                            Item_folder_name = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_folder_mode Then
                            Item_folder_mode = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_file_name Then
                            Item_file_name = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_file_mode Then
                            Item_file_mode = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_common_name Then
                            Item_common_name = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_url Then
                            Item_url = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_extension Then
                            Item_extension = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_task Then
                            Item_task = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_startup Then
                            Item_startup = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_uninstall Then
                            Item_uninstall = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_vt_services Then
                            Item_services = xmlParent(i).ChildNodes(j).InnerText
                        End If

                    Next
                    array(0) = Item_uid
                    array(1) = Item_adware_name
                    array(2) = Item_type1
                    array(3) = Item_folder_name
                    array(4) = Item_folder_mode
                    array(5) = Item_file_name
                    array(6) = Item_file_mode
                    array(7) = Item_common_name
                    array(8) = Item_url
                    array(9) = Item_extension
                    array(10) = Item_task
                    array(11) = Item_startup
                    array(12) = Item_uninstall
                    array(13) = Item_services
                    local_dataset.Tables(Table_virus_table_name).Rows.Add(array)
                End If

                ' Only the "version" child is read. If several version items exist, the last one
                ' in document order sets DB_Version.
                If xmlParent(i).ParentNode.Name = Table_db_version_table_name Then

                    For j = 0 To xmlParent(i).ChildNodes.Count - 1
                        If xmlParent(i).ChildNodes(j).Name = "version" Then
                            DB_Version = xmlParent(i).ChildNodes(j).InnerText

                        End If

                    Next

                End If

                If xmlParent(i).ParentNode.Name = Table_path_table_name Then
                    Dim array(0 To 9) As String
                    Dim Item_uid As String = String.Empty
                    Dim Item_program_path As String = String.Empty
                    Dim Item_usersprofile_path As String = String.Empty
                    Dim Item_registry_path As String = String.Empty
                    Dim Item_uninstall_path As String = String.Empty
                    Dim Item_extension_path As String = String.Empty
                    Dim Item_shortcut_path As String = String.Empty
                    Dim Item_startup_path As String = String.Empty
                    Dim Item_services_path As String = String.Empty
                    Dim Item_junk_path As String = String.Empty

                    For j = 0 To xmlParent(i).ChildNodes.Count - 1

                        If xmlParent(i).ChildNodes(j).Name = Column_pt_uid Then
                            Item_uid = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_program_path Then
                            Item_program_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_users_path Then
                            Item_usersprofile_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_registry_path Then
                            Item_registry_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_uninstall_path Then
                            Item_uninstall_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_extension_path Then
                            Item_extension_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_shortcut_path Then
                            Item_shortcut_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_startup_path Then
                            Item_startup_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_services_path Then
                            Item_services_path = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_pt_junk_path Then
                            Item_junk_path = xmlParent(i).ChildNodes(j).InnerText
                        End If

                    Next
                    array(0) = Item_uid
                    array(1) = Item_program_path
                    array(2) = Item_usersprofile_path
                    array(3) = Item_registry_path
                    array(4) = Item_uninstall_path
                    array(5) = Item_extension_path
                    array(6) = Item_shortcut_path
                    array(7) = Item_startup_path
                    array(8) = Item_services_path
                    array(9) = Item_junk_path
                    ' For example, an item with only uid 7 and program_path "APPDATA-->>Foo"
                    ' becomes a row of "7", "APPDATA-->>Foo" and eight empty strings, which the
                    ' path filters later skip as empty.
                    local_dataset.Tables(Table_path_table_name).Rows.Add(array)
                End If

                If xmlParent(i).ParentNode.Name = Table_exception_table_name Then
                    Dim array(0 To 3) As String
                    Dim Item_uid As String = String.Empty
                    Dim Item_exception_name_for_system As String = String.Empty
                    Dim Item_exception_name_for_register As String = String.Empty
                    Dim Item_exception_name_for_process As String = String.Empty


                    For j = 0 To xmlParent(i).ChildNodes.Count - 1

                        If xmlParent(i).ChildNodes(j).Name = Column_et_uid Then
                            Item_uid = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_et_exception_for_folder Then
                            Item_exception_name_for_system = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_et_exception_for_registry Then
                            Item_exception_name_for_register = xmlParent(i).ChildNodes(j).InnerText
                        End If
                        If xmlParent(i).ChildNodes(j).Name = Column_et_exception_for_process Then
                            Item_exception_name_for_process = xmlParent(i).ChildNodes(j).InnerText
                        End If

                    Next
                    array(0) = Item_uid
                    array(1) = Item_exception_name_for_system
                    array(2) = Item_exception_name_for_register
                    array(3) = Item_exception_name_for_process
                    local_dataset.Tables(Table_exception_table_name).Rows.Add(array)

                End If

            Next

            p_CurrentLocation = "Updated"
        Catch ex As Exception
            ' A failure part-way through keeps the rows already added, so the tables can hold a
            ' partial feed. The trailing period tells this parse failure apart from the connection
            ' failure text in Start_connection.
            p_CurrentLocation = "Failed."
        End Try
        Return List_files
    End Function

    ''' <summary>
    ''' Returns the non-empty text values of one column for the rows matching a DataView RowFilter
    ''' expression. The filter is set on the table's DefaultView and is left in place after the
    ''' call, so the next call overwrites it. Every caller in this module passes local_dataset, so
    ''' the view filtered on ds is the one copied here.
    ''' </summary>
    Function Filter_as_query(ByVal ds As DataSet, ByVal table_name As String, ByVal qryString As String, ByVal get_clm_in_array As String) As List(Of String)
        'checking arry 
        Dim List_files As New List(Of String)

        Dim dylocal As New DataSet
        Dim dt As DataTable
        List_files.Clear()
        dylocal.Tables.Clear()

        ds.Tables(table_name).DefaultView.RowFilter = qryString     ' Query to get data.
        ' ToTable copies only the rows passing the filter into a new standalone table, which can
        ' then be added to the temporary DataSet.
        dt = local_dataset.Tables(table_name).DefaultView.ToTable()
        dylocal.Tables.Add(dt)

        For i = 0 To dylocal.Tables(0).Columns.Count - 1


            If dylocal.Tables(0).Columns(i).ColumnName = get_clm_in_array Then

                For j = 0 To dylocal.Tables(0).Rows.Count - 1

                    ' In Visual Basic, comparing a string with Nothing treats Nothing as an empty
                    ' string, and a DBNull cell converts to an empty string. Empty cells are
                    ' therefore skipped rather than added as blanks.
                    If dylocal.Tables(0).Rows(j).Item(i).ToString <> Nothing Then
                        List_files.Add(dylocal.Tables(0).Rows(j).Item(i).ToString)
                    End If

                Next
            End If

        Next

        Return List_files

    End Function

    ''' <summary>
    ''' Turns each "--&gt;&gt;"-separated location value in one column into a full folder path. The
    ''' LeftOf part is used as an environment variable name and the RightOf part as a subfolder. If
    ''' LeftOf gives "APPDATA" and RightOf gives "Foo", the candidate is that variable's value plus
    ''' "\Foo". The path is kept only if the directory exists at this moment.
    ''' </summary>
    Function Filter_for_Folder_Path(ByVal ds As DataSet, ByVal table_name As String, ByVal get_clm_in_array As String) As List(Of String)
        'checking arry 
        Dim List_files As New List(Of String)
        List_files.Clear()

        For i = 0 To ds.Tables(table_name).Columns.Count - 1
            If ds.Tables(table_name).Columns(i).ColumnName = get_clm_in_array Then

                For j = 0 To ds.Tables(table_name).Rows.Count - 1
                    If ds.Tables(table_name).Rows(j).Item(i).ToString <> Nothing Then

                        Dim variable_string As String = String.Empty
                        Dim subfolder_string As String = String.Empty

                        variable_string = LeftOf(ds.Tables(table_name).Rows(j).Item(i).ToString, "-->>")
                        subfolder_string = RightOf(ds.Tables(table_name).Rows(j).Item(i).ToString, "-->>")

                        ' Values whose left part is a hive name such as HKEY_CURRENT_USER normally
                        ' match no environment variable. They give no folder here and are handled
                        ' by Filter_for_Registry_Path.
                        Dim Folder_path As String = Environment.GetEnvironmentVariable(variable_string)
                        Dim Full_folder_path As String = Nothing

                        ' An unset or empty variable leaves Full_folder_path as Nothing, and
                        ' DirectoryExists then returns False, so the value is dropped.
                        If Folder_path <> Nothing Then
                            Full_folder_path = Folder_path & "\" & subfolder_string
                        End If

                        If My.Computer.FileSystem.DirectoryExists(Full_folder_path) = True Then

                            List_files.Add(Full_folder_path)

                        End If


                    End If

                Next
            End If

        Next

        Return List_files

    End Function

    ''' <summary>
    ''' Turns each "--&gt;&gt;"-separated location value into an open registry subkey. The LeftOf
    ''' part must equal one of five hive names exactly, and the RightOf part is the subkey path
    ''' under that hive. Keys are opened with OpenSubKey's read-only default and are returned open,
    ''' so whoever holds the list owns them.
    ''' </summary>
    Function Filter_for_Registry_Path(ByVal ds As DataSet, ByVal table_name As String, ByVal get_clm_in_array As String) As List(Of RegistryKey)
        'checking arry 
        Dim List_Registry_key_path As New List(Of RegistryKey)
        List_Registry_key_path.Clear()

        For i = 0 To ds.Tables(table_name).Columns.Count - 1
            If ds.Tables(table_name).Columns(i).ColumnName = get_clm_in_array Then

                For j = 0 To ds.Tables(table_name).Rows.Count - 1
                    If ds.Tables(table_name).Rows(j).Item(i).ToString <> Nothing Then

                        Dim hive_string As String = String.Empty
                        Dim key_string As String = String.Empty
                        Dim registry_key As RegistryKey = Nothing
                        hive_string = LeftOf(ds.Tables(table_name).Rows(j).Item(i).ToString, "-->>")
                        key_string = RightOf(ds.Tables(table_name).Rows(j).Item(i).ToString, "-->>")
                        ' Any other left part, including environment variable names meant for
                        ' Filter_for_Folder_Path and short forms such as HKCU, leaves registry_key
                        ' as Nothing, and the value is skipped.
                        Select Case hive_string
                            Case "HKEY_CLASSES_ROOT"
                                registry_key = Registry.ClassesRoot
                            Case "HKEY_CURRENT_USER"
                                registry_key = Registry.CurrentUser
                            Case "HKEY_LOCAL_MACHINE"
                                registry_key = Registry.LocalMachine
                            Case "HKEY_CURRENT_CONFIG"
                                registry_key = Registry.CurrentConfig
                            Case "HKEY_USERS"
                                registry_key = Registry.Users
                        End Select

                        If Not (registry_key Is Nothing) Then
                            ' OpenSubKey returns Nothing when the subkey does not exist, so
                            ' missing keys are dropped instead of raising an error.
                            Dim SubKey As RegistryKey = registry_key.OpenSubKey(key_string)

                            If Not (SubKey Is Nothing) Then
                                List_Registry_key_path.Add(SubKey)
                                registry_key.Close()
                            End If

                        End If


                    End If

                Next
            End If

        Next

        Return List_Registry_key_path

    End Function

    ''' <summary>
    ''' Called at the end of Create_Local_Database. Its body is empty, so it adds no rows.
    ''' </summary>
    Private Sub create_rows()

    End Sub

End Module
