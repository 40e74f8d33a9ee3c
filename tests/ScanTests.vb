Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Tests share the program's module state, so each one starts with Reset_Program_State before
''' filling the lists or running stages.
''' </summary>
Public Class ScanTests

    ''' <summary>
    ''' Parent folders are made first; with no lines the file is empty.
    ''' </summary>
    Private Shared Sub Make_File(ByVal path As String, ParamArray lines() As String)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        File.WriteAllLines(path, lines)
    End Sub

    Private Shared Function Findings() As List(Of String)
        ' Rows are lowercased and sorted, so the asserts ignore case and the order in which the
        ' stages added them.
        Return local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Cast(Of DataRow) _
            .Select(Function(row) (row(0).ToString & " | " & row(1).ToString).ToLower).OrderBy(Function(row) row).ToList
    End Function

    ''' <summary>
    ''' Startup.Main and the worker's stages, as Form1's Button_Scan_Click and
    ''' Worker_for_form1_DoWork run them, on the sample definitions that the stand-in update
    ''' server serves.
    ''' </summary>
    <Fact>
    Public Sub Scan_finds_the_served_definitions_in_shortcuts_files_folders_and_registry()
        Dim root As String = New_Folder()
        ' The standard folder variables point into root, so the scan walks the sample tree instead
        ' of the machine's folders.
        Environment.SetEnvironmentVariable("ProgramFiles", Path.Combine(root, "pf"))
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(root, "appdata"))
        Environment.SetEnvironmentVariable("USERPROFILE", Path.Combine(root, "home"))
        Environment.SetEnvironmentVariable("SystemRoot", Path.Combine(root, "windows"))
        ' System32 must exist because Startup.Main writes subinacl.exe there, as checked after the
        ' scan.
        Directory.CreateDirectory(Path.Combine(root, "windows", "System32"))
        Make_File(Path.Combine(root, "pf", "Vendor", "zqtoolbar.dll"))
        ' Only one zqtoolbar.dll is expected: a whole-name entry does not match the longer .bak
        ' name, and the SafeVendor copy is excluded.
        Make_File(Path.Combine(root, "pf", "Vendor", "zqtoolbar.dll.bak"))
        Make_File(Path.Combine(root, "pf", "Vendor", "PopKwix_helper.dat"))
        ' The ZqToolbar folder is found by its whole name; zq.bin inside it is not a finding.
        Make_File(Path.Combine(root, "pf", "ZqToolbar", "zq.bin"))
        Make_File(Path.Combine(root, "pf", "SafeVendor", "zqtoolbar.dll"))
        ' The popkwix folder under SafeVendor is excluded, while popkwix_data in app data is found
        ' by part of its name.
        Directory.CreateDirectory(Path.Combine(root, "pf", "SafeVendor", "popkwix"))
        Directory.CreateDirectory(Path.Combine(root, "appdata", "popkwix_data"))
        ' Browser.lnk matches on its arguments, Editor.lnk has none, and Kept.lnk sits under the
        ' excluded SafeVendor folder.
        Make_File(Path.Combine(root, "home", "Desktop", "Browser.lnk"), "TargetPath=/usr/bin/browser", "Arguments=http://zq-search.example/?home")
        Make_File(Path.Combine(root, "home", "Desktop", "Editor.lnk"), "TargetPath=/usr/bin/editor", "Arguments=")
        Make_File(Path.Combine(root, "home", "Desktop", "SafeVendor", "Kept.lnk"), "TargetPath=/usr/bin/browser", "Arguments=http://zq-search.example/")

        Registry.CurrentUser.DeleteSubKeyTree("Software\ScanSample", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\ScanSampleExtensions", False)
        Dim sample As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\ScanSample")
        sample.CreateSubKey("ZqToolbar")
        ' ZqToolbarHelper is not matched by the whole-name key entry, and SafeVendor\ZqToolbar is
        ' excluded, so only one key row is expected.
        sample.CreateSubKey("ZqToolbarHelper")
        sample.CreateSubKey("SafeVendor\ZqToolbar")
        Dim settings As RegistryKey = sample.CreateSubKey("Settings")
        ' The value name matches by part, HomePage matches on its data, and Editor matches on
        ' neither.
        settings.SetValue("PopKwixUpdate", "/opt/updater")
        settings.SetValue("HomePage", "http://zq-search.example/start")
        settings.SetValue("Editor", "plain")
        settings.Flush()
        Registry.CurrentUser.CreateSubKey("Software\ScanSampleExtensions\popkwix-ext")

        ' The definitions are served before the reset, so Database.main fetches the sample XML.
        Serve_Sample_Definitions()
        Reset_Program_State()
        ' Create_Log appends the file name directly to this path, so it needs the trailing
        ' separator.
        Report_Directory_Path = root & Path.DirectorySeparatorChar

        ' The order follows Button_Scan_Click and the worker: startup, definitions and path lists,
        ' the four stages, then the log.
        Startup.Main()
        Database.main()
        Search_Action.Action_Shortcut_Find()
        Search_Action.Action_file_search()
        Search_Action.Action_folder_search()
        Search_Action.Action_Registry_search()
        Reports.Create_Scan_Logs()

        Assert.True(File.Exists(Path.Combine(root, "windows", "System32", "subinacl.exe")))
        Assert.Equal("2026.12.16", DB_Version)
        Assert.Equal(New String() {
            "http://zq-search.example/start | registry value data",
            "popkwix_data | folder",
            "popkwix_helper.dat | file",
            "popkwix-ext | registry key",
            "popkwixupdate | registry value name",
            "zq-search.example | shortcut",
            "zqtoolbar | folder",
            "zqtoolbar | registry key",
            "zqtoolbar.dll | file"}, Findings())
        Dim shortcut As DataRow = local_dataset.Tables(Table_Scan_Result_Table_name).Select("Type = 'Shortcut'").Single
        ' Backslashes are replaced because the stored path may join the parts with "\".
        Assert.Equal(Path.Combine(root, "home", "Desktop", "Browser.lnk") & " : /usr/bin/browser", shortcut(2).ToString.Replace("\", "/"))
        ' The log holds one line for each of the nine findings.
        Assert.Equal(9, File.ReadAllLines(Path.Combine(root, "Scan_Log_" & date_n_time & ".txt")).Length)
    End Sub

    ''' <summary>
    ''' Mode-1 names match whole in any case, mode-0 names by part; a folder holding an exception
    ''' is left out with all below it; shortcut arguments match whole in exact mode; a cancelled
    ''' scan finds nothing more.
    ''' </summary>
    <Fact>
    Public Sub Names_match_whole_or_by_part_outside_the_exceptions_until_cancelled()
        Dim root As String = New_Folder()
        Make_File(Path.Combine(root, "zqtoolbar.dll"))
        ' The upper-case copy matches the whole name in any case, which gives the second
        ' zqtoolbar.dll row.
        Make_File(Path.Combine(root, "sub", "ZQTOOLBAR.DLL"))
        Make_File(Path.Combine(root, "zqtoolbar.dll.bak"))
        ' Found by the part "popkwix", even inside a subfolder.
        Make_File(Path.Combine(root, "sub", "my_PopKwix_setup.exe"))
        ' Excluded because "safevendor" is part of its path, which also leaves out everything
        ' below SafeVendor.
        Make_File(Path.Combine(root, "SafeVendor", "deep", "zqtoolbar.dll"))
        Directory.CreateDirectory(Path.Combine(root, "sub", "ZqToolbar"))
        ' ZqToolbar2 is not an exact match for the whole-name entry and holds no part entry, so it
        ' is not found.
        Directory.CreateDirectory(Path.Combine(root, "ZqToolbar2"))
        Directory.CreateDirectory(Path.Combine(root, "PopKwixData"))
        Directory.CreateDirectory(Path.Combine(root, "SafeVendor", "popkwix"))

        Reset_Program_State()
        List_Path_allpath_for_folder.Add(root)
        List_Name_file1.Add("zqtoolbar.dll")
        List_Name_Common_for_files.Add("popkwix")
        List_Name_Folder1.Add("ZqToolbar")
        List_Name_Common_for_folders.Add("popkwix")
        ' Empty and " " entries would be contained in every path; Is_Excluded skips them, so they
        ' exclude nothing.
        List_Name_exception_for_system.AddRange({"", " ", "safevendor"})

        Search_Action.Action_file_search()
        Search_Action.Action_folder_search()

        Assert.Equal(New String() {"my_popkwix_setup.exe | file", "popkwixdata | folder", "zqtoolbar | folder", "zqtoolbar.dll | file", "zqtoolbar.dll | file"}, Findings())

        ' The result table starts empty again before the shortcut part, as the Single below relies
        ' on.
        Database.Create_Local_Database()
        Make_File(Path.Combine(root, "Whole.lnk"), "TargetPath=/usr/bin/browser", "Arguments=zq-search.example")
        Make_File(Path.Combine(root, "Part.lnk"), "TargetPath=/usr/bin/browser", "Arguments=http://zq-search.example/?home")
        ' The final True selects exact mode, so only an argument equal to the name in any case
        ' matches: Whole.lnk and not Part.lnk.
        SearchEngine_for_shortcut.start_shortcut_search(root, New List(Of String) From {"ZQ-Search.example"}, List_Name_exception_for_system, True, True)
        Dim shortcut As DataRow = local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Cast(Of DataRow).Single
        Assert.Equal(Path.Combine(root, "Whole.lnk") & " : /usr/bin/browser", shortcut(2).ToString)

        Database.Create_Local_Database()
        ' With cancel set, Folders_to_search yields nothing and both stages return without
        ' findings.
        StatusOfCancel = True
        Try
            Search_Action.Action_file_search()
            Search_Action.Action_folder_search()
        Finally
            StatusOfCancel = False
        End Try
        Assert.Empty(Findings())
    End Sub

End Class
