''' <summary>
''' Sets up the program's shared state at start. It detects browser install folders, creates the
''' home, report and quarantine folders, writes an embedded resource to disk, and deletes files left
''' by an earlier repair run. Its public fields hold paths, a start timestamp and status flags used
''' by the rest of the program. The report and quarantine paths are built from the home path, so the
''' home folder is created before them.
''' </summary>
Module Startup

    Public Art_Version As String = "v4.1"

    Public DB_Version As String = "0"

#Region "paths"

    Public Home_Directory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Adware Removal Tool by DORMEVAN"


    ''' <summary>
    ''' Both folder paths end with a backslash, so callers append file names directly, as Main does
    ''' with the report folder.
    ''' </summary>
    Public Backup_Directory_Path As String = Home_Directory + "\Quarantine\"


    Public Report_Directory_Path As String = Home_Directory + "\Reports\"

    Public cleansched_file_fullname As String = Home_Directory + "\cleansched.txt"

#End Region


    ''' <summary>
    ''' Evaluated once when the module initialises, so every use in a run shares the same timestamp.
    ''' It holds only digits and underscores, so it can form part of a file name.
    ''' </summary>
    Public date_n_time As String = DateTime.Now.ToString("yyyy_MM_dd_HH_mm_ss")

    Public Firefox_programfile_path As String = Nothing
    Public chrome_programfile_path As String = Nothing
    Public IE_programfile_path As String = Nothing

    ''' <summary>
    ''' Shared status flags; this module leaves them at their initial False.
    ''' </summary>
    Public Scan_result_found As Boolean = False
    Public Schedule_for_removal_found As Boolean = False

    Public Scan_Status As Boolean = False
    Public Repair_Status As Boolean = False

    Public Sub Main()
        ' if any other variable need, then set it in top

        'which OS installed any related file's location also set here

        Set_variable_asper_OS()

        ' The home folder is created first, because the report and quarantine folders are inside
        ' it.
        Functions.make_dir_if_not_exist(Home_Directory)

        Functions.make_dir_if_not_exist(Report_Directory_Path)

        Functions.make_dir_if_not_exist(Backup_Directory_Path)

        Extract_files()

        ' Both leftover files are removed at every start, so a schedule file or repair executable
        ' from an earlier run is gone before new work begins.
        If My.Computer.FileSystem.FileExists(cleansched_file_fullname) Then

            Repair_Process.DeleteFile_try(cleansched_file_fullname)
        End If

        If My.Computer.FileSystem.FileExists(Report_Directory_Path + "repair_process.exe") Then

            Repair_Process.DeleteFile_try(Report_Directory_Path + "repair_process.exe")
        End If


    End Sub

    Private Sub Set_variable_asper_OS()
        ' by check os set ie, firefox, chrome path

        Try
            ' Paths are built from %SystemDrive% rather than the Program Files folder. The 64-bit
            ' folder is tried before x86, and the first hit wins. The stored path ends in a
            ' backslash. When not found, or on any exception, the path stays Nothing, so callers
            ' must check for it.
            If My.Computer.FileSystem.FileExists(Environment.GetEnvironmentVariable("SystemDrive") + "\Program Files\Google\Chrome\Application\chrome.exe") Then


                chrome_programfile_path = Environment.GetEnvironmentVariable("SystemDrive") + "\Program Files\Google\Chrome\Application\"

            ElseIf _
                My.Computer.FileSystem.FileExists(Environment.GetEnvironmentVariable("SystemDrive") +
                                                  "\Program Files (x86)\Google\Chrome\Application\chrome.exe") Then

                chrome_programfile_path = Environment.GetEnvironmentVariable("SystemDrive") +
                                          "\Program Files (x86)\Google\Chrome\Application\"
            Else

                chrome_programfile_path = Nothing

            End If
        Catch ex As Exception

            chrome_programfile_path = Nothing

        End Try


        Try
            If My.Computer.FileSystem.FileExists(Environment.GetEnvironmentVariable("SystemDrive") + "\Program Files\Mozilla Firefox\firefox.exe") Then


                Firefox_programfile_path = Environment.GetEnvironmentVariable("SystemDrive") + "\Program Files\Mozilla Firefox\"

            ElseIf _
                My.Computer.FileSystem.FileExists(Environment.GetEnvironmentVariable("SystemDrive") +
                                                  "\Program Files (x86)\Mozilla Firefox\firefox.exe") Then

                Firefox_programfile_path = Environment.GetEnvironmentVariable("SystemDrive") +
                                           "\Program Files (x86)\Mozilla Firefox\"
            Else

                Firefox_programfile_path = Nothing

            End If
        Catch ex As Exception

            Firefox_programfile_path = Nothing

        End Try

        Try
            If My.Computer.FileSystem.FileExists(Environment.GetEnvironmentVariable("SystemDrive") + "\Program Files\Internet Explorer\iexplore.exe") Then


                IE_programfile_path = Environment.GetEnvironmentVariable("SystemDrive") + "\Program Files\Internet Explorer\"

            ElseIf _
                My.Computer.FileSystem.FileExists(Environment.GetEnvironmentVariable("SystemDrive") +
                                                  "\Program Files (x86)\Internet Explorer\iexplore.exe") Then

                IE_programfile_path = Environment.GetEnvironmentVariable("SystemDrive") +
                                      "\Program Files (x86)\Internet Explorer\"
            Else

                IE_programfile_path = Nothing

            End If
        Catch ex As Exception

            IE_programfile_path = Nothing

        End Try
    End Sub

    Private Sub Extract_files()

        'extract subinacl.exe

        Try

            ' The file is written into System32 under %SystemRoot%, which needs write access
            ' there. WriteAllBytes replaces any existing copy, and failures are swallowed so
            ' start-up continues.
            Dim windows32part As String = Environment.GetEnvironmentVariable("SystemRoot") + "\System32\"
            System.IO.File.WriteAllBytes(windows32part + "subinacl.exe", My.Resources.subinacl)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Key_path must be a full path starting with a hive name such as HKEY_CURRENT_USER. SetValue
    ''' creates the key if it is missing and stores Value_Data as a string value. Any error is
    ''' ignored.
    ''' </summary>
    Public Sub make_reg_entry(ByVal Key_path As String, ByVal Value_Name As String, ByVal Value_Data As String)
        '
        ' put key and value
        '
        Try
            My.Computer.Registry.SetValue(Key_path, Value_Name, Value_Data)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Clean()

    End Sub

End Module
