Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Each test calls Reset_Program_State and points cleansched_file_fullname into its own temporary
''' folder, because the modules keep lists, result tables and the schedule path in shared fields
''' that one test would otherwise leave behind for the next.
''' </summary>
Public Class CleanTests

    ''' <summary>
    ''' Reduces each repair row to "status | type" in table order, so one assert checks both each
    ''' outcome and the order in which main went through the checked list.
    ''' </summary>
    Private Shared Function Repair_Results() As List(Of String)
        Return local_dataset.Tables(Table_Repair_Result_table_name).Rows.Cast(Of DataRow) _
            .Select(Function(row) row(0).ToString & " | " & row(1).ToString).ToList
    End Function

    ''' <summary>
    ''' Repair_Process.main on a checked list holding each type of finding, in the forms the scan
    ''' writes them; rows whose key is missing (or went with a key removed before) fail alone.
    ''' </summary>
    <Fact>
    Public Sub Cleaning_removes_the_checked_findings_and_repairs_the_shortcut()
        Dim root As String = New_Folder()
        File.WriteAllText(Path.Combine(root, "adware.dll"), "")
        File.WriteAllText(Path.Combine(root, "kept.dll"), "")
        ' The folder holds a subfolder with a file, so its removal has to delete recursively.
        Directory.CreateDirectory(Path.Combine(root, "AdwFolder", "sub"))
        File.WriteAllText(Path.Combine(root, "AdwFolder", "sub", "data.txt"), "")
        Dim shortcut As String = Path.Combine(root, "Browser.lnk")
        ' The shortcut is written in the two-line text form that WScript_Shortcut reads, and its
        ' arguments hold the name of the checked Shortcut row, so the repair must empty them and
        ' keep the target.
        File.WriteAllLines(shortcut, {"TargetPath=/usr/bin/browser", "Arguments=http://zq-search.example"})
        ' With False the call throws nothing when the key is absent, so anything left from an
        ' earlier run is cleared before the keys are rebuilt.
        Registry.CurrentUser.DeleteSubKeyTree("Software\CleanSample", False)
        Registry.CurrentUser.CreateSubKey("Software\CleanSample\Bad\Deeper")
        Dim settings As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\CleanSample\Settings")
        ' Bad is to be deleted, HomePage has its data cleared, and Kept must survive untouched.
        settings.SetValue("Bad", "1")
        settings.SetValue("HomePage", "http://zq-search.example/start")
        settings.SetValue("Kept", "1")
        settings.Flush()

        Reset_Program_State()
        cleansched_file_fullname = Path.Combine(root, "cleansched.txt")
        ' Rows are {Name, Type, Path} as the scan writes them: a shortcut path is "file : target",
        ' a value-data path is "key\ ->> value name", and registry paths are lower case and end in
        ' "\".
        With local_dataset.Tables(Table_checked_list_table_name).Rows
            .Add("adware.dll", "File", Path.Combine(root, "adware.dll"))
            .Add("zq-search.example", "Shortcut", shortcut & " : /usr/bin/browser")
            .Add("AdwFolder", "Folder", root)
            .Add("http://zq-search.example/start", "Registry Value Data", "HKEY_CURRENT_USER\software\cleansample\settings\ ->> HomePage")
            .Add("Bad", "Registry Value Name", "HKEY_CURRENT_USER\software\cleansample\settings\")
            ' The key missing below cleansample gives "Removal Failed" for this row without
            ' stopping the rows after it.
            .Add("Gone", "Registry Value Name", "HKEY_CURRENT_USER\software\cleansample\missing\")
            .Add("bad", "Registry Key", "HKEY_CURRENT_USER\software\cleansample\")
            ' Deeper lies under Bad, which the row before deletes with its subtree, so this row
            ' finds no key and fails.
            .Add("deeper", "Registry Key", "HKEY_CURRENT_USER\software\cleansample\bad\")
        End With

        Repair_Process.main()

        ' The expected list follows the order in which the rows were added.
        Assert.Equal(New String() {"Deleted | File", "Repaired | Shortcut", "Deleted | Folder", "Deleted | Registry Value Data", "Deleted | Registry Value Name", "Removal Failed | Registry Value Name", "Deleted | Registry Key", "Removal Failed | Registry Key"}, Repair_Results())
        Assert.False(File.Exists(Path.Combine(root, "adware.dll")))
        Assert.True(File.Exists(Path.Combine(root, "kept.dll")))
        Assert.False(Directory.Exists(Path.Combine(root, "AdwFolder")))
        ' Only the arguments are emptied; the target line is written back unchanged.
        Assert.Equal(New String() {"TargetPath=/usr/bin/browser", "Arguments="}, File.ReadAllLines(shortcut))
        ' Mono's registry keeps one copy of a key for each form of its path: read the program's.
        settings = Registry.CurrentUser.OpenSubKey("software\cleansample\settings\")
        ' The value is kept with empty data, not deleted.
        Assert.Equal("", settings.GetValue("HomePage"))
        Assert.Null(settings.GetValue("Bad"))
        Assert.Equal("1", settings.GetValue("Kept"))
        ' Deleting Bad took Deeper with it.
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\CleanSample\Bad"))
        Assert.Equal("http://go.microsoft.com/fwlink/?LinkId=69157", Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main", "Start Page", Nothing))
        ' Nothing failed, so no schedule file remains.
        Assert.False(File.Exists(cleansched_file_fullname))
    End Sub

    ''' <summary>
    ''' What cannot be deleted (here made immutable) is reported and scheduled; the embedded
    ''' Repair_Process.exe removes it from beside the schedule once the block is gone.
    ''' </summary>
    <Fact>
    Public Sub What_resists_removal_is_scheduled_and_removed_by_the_next_boot_program()
        Dim home As String = New_Folder()
        Dim locked_file As String = Path.Combine(home, "locked.cfg")
        Dim locked_folder As String = Path.Combine(home, "LockedFolder")
        Directory.CreateDirectory(locked_folder)
        File.WriteAllText(locked_file, "")
        File.WriteAllText(Path.Combine(locked_folder, "inside.cfg"), "")

        Reset_Program_State()
        ' The schedule goes in home, where Repair_Process.exe is written later, because that
        ' program reads cleansched.txt from its own base folder.
        cleansched_file_fullname = Path.Combine(home, "cleansched.txt")
        ' With the immutable flag set, deletion still fails after the permission and attribute
        ' steps; the folder fails through the locked file inside it.
        Run("chattr", "+i """ & locked_file & """ """ & Path.Combine(locked_folder, "inside.cfg") & """")
        Try
            Repair_Process.File_Removal(locked_file)
            Repair_Process.Folder_Removal(locked_folder)
        Finally
            Run("chattr", "-i """ & locked_file & """ """ & Path.Combine(locked_folder, "inside.cfg") & """")
        End Try

        ' File and folder failures are reported with different wording, so both strings are
        ' checked exactly.
        Assert.Equal(New String() {"Failed - Scheduled for further removal | File", "Failed (Scheduled for further removal) | Folder"}, Repair_Results())
        ' One line per failure, "file ->> path" or "folder ->> path", in call order.
        Assert.Equal(New String() {"file ->> " & locked_file, "folder ->> " & locked_folder}, File.ReadAllLines(cleansched_file_fullname))

        File.WriteAllBytes(Path.Combine(home, "Repair_Process.exe"), Global.Adware_Removal_Tool_by_DORMEVAN.My.Resources.Repair_Process)
        ' The flags are cleared by now, so the program's deletes succeed, and it removes the
        ' schedule last.
        Run("mono", """" & Path.Combine(home, "Repair_Process.exe") & """")

        Assert.False(File.Exists(locked_file))
        Assert.False(Directory.Exists(locked_folder))
        Assert.False(File.Exists(cleansched_file_fullname))
    End Sub

    ''' <summary>
    ''' Kill_Process_If_Contains ends a process whose name holds the word in any case, unless the
    ''' name holds a process exception.
    ''' </summary>
    <Fact>
    Public Sub Processes_that_hold_the_name_end_unless_excepted()
        Dim folder As String = New_Folder()
        Dim sleepers As New List(Of Process)
        For Each name As String In {"adwtestsleeper", "adwtestspared"}
            ' Copies of sleep under two names give two processes whose names differ only in the
            ' part the exception matches.
            File.Copy("/bin/sleep", Path.Combine(folder, name))
            Run("chmod", "+x """ & Path.Combine(folder, name) & """")
            sleepers.Add(Process.Start(Path.Combine(folder, name), "60"))
        Next
        Reset_Program_State()
        ' "spared" is held by the second name only, so that process must survive.
        List_Name_exception_for_process.Add("spared")

        ' The word is given in upper case; the match lowercases both sides, so it still finds
        ' "adwtest" in both names.
        Get_Permissions.Kill_Process_If_Contains("ADWTEST")

        ' Finishing within five seconds shows the first process was killed.
        Assert.True(sleepers(0).WaitForExit(5000))
        Assert.False(sleepers(1).HasExited)
        ' The survivor is ended here so that it does not outlive the test.
        sleepers(1).Kill()
    End Sub

End Class
