' Drives a wizard-style form through agreement, scan, results, cleaning, browser reset and finish
' panels, each shown by bringing its panel to the front. Scanning and cleaning each run on their
' own BackgroundWorker, which writes progress into shared fields (p_Current_Status,
' p_CurrentLocation, P_Progressbar_Value). Timer1 or Timer2 copies those fields into the labels
' and progress bars on the UI thread. Cancellation goes through the shared StatusOfCancel flag,
' which the workers check between steps. Results come back through tables in local_dataset, which
' the completion handlers turn into ListView rows.
Imports System.IO
Imports System.Threading

Public Class Form1

    ''' <summary>
    ''' Runs on the worker thread and touches no controls; it only sets shared fields for
    ''' Timer1_Tick to show. The phases always run in this order, and the bar steps 20, 30, 40, 60,
    ''' 80 and then 100.
    ''' </summary>
    Private Sub Worker_for_form1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Worker_for_form1.DoWork

        ' Set before any phase, so the exit prompts in Button_Exit_Click_1 and Form1_FormClosing
        ' treat the scan as running from its first step.
        Scan_Status = True

        p_Current_Status = "Updating Database"
        P_Progressbar_Value = 20
        Database.main()
        ' A stop request only takes effect between phases; the phase already running is finished
        ' first.
        If (StatusOfCancel = True) Then
            Exit Sub
        End If

        p_Current_Status = "Searching in Shortcuts"
        P_Progressbar_Value = 30
        Search_Action.Action_Shortcut_Find()
        If (StatusOfCancel = True) Then
            Exit Sub
        End If

        p_Current_Status = "Searching in Files"
        P_Progressbar_Value = 40
        Search_Action.Action_file_search()
        If (StatusOfCancel = True) Then
            Exit Sub
        End If

        p_Current_Status = "Searching in Folders"
        P_Progressbar_Value = 60
        Search_Action.Action_folder_search()
        If (StatusOfCancel = True) Then
            Exit Sub
        End If

        p_Current_Status = "Searching in Registry"
        P_Progressbar_Value = 80
        Search_Action.Action_Registry_search()
        ' The bar reaches 100 only when the registry phase returns, so a scan stopped earlier
        ' leaves it at that phase's value.
        P_Progressbar_Value = 100

        If (StatusOfCancel = True) Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns, including an early return after a stop. It turns
    ''' every row of the scan result table into a checked ListView item.
    ''' </summary>
    Private Sub Worker_for_form1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Worker_for_form1.RunWorkerCompleted

        Try

            Dim total_column_count, i, j As Integer
            Dim str(), str2 As String
            Dim lvi As ListViewItem

            ' Every row gets one text cell per table column, in column order.
            total_column_count = local_dataset.Tables(Table_Scan_Result_Table_name).Columns.Count

            For i = 0 To local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Count - 1

                ' ReDim allocates total_column_count + 1 slots, so a 3-column table gives an array
                ' with indexes 0 to 3.
                ReDim str(total_column_count)
                For j = 0 To total_column_count - 1
                    str2 = local_dataset.Tables(Table_Scan_Result_Table_name).Rows(i).Item(j).ToString
                    str(j) = str2
                Next j

                lvi = New ListViewItem(str)
                ListResults.Items.Add(lvi)
                ' Indexing by i picks the item just added only while ListResults starts this loop
                ' empty.
                ListResults.Items(i).Checked = True
                ' Set inside the loop, so it becomes True only when the table holds at least one
                ' row.
                Scan_result_found = True

            Next i

        Catch ex As Exception

        End Try

        ' With nothing found, the Clean button becomes "Next" and the report and selection buttons
        ' are disabled.
        If (Scan_result_found = False) Then
            Button_Clean.Text = "Next"
            Button_Save_Scan_Report.Enabled = False
            Button_Select_All.Enabled = False
            Button_Deselect_All.Enabled = False
        Else
            Button_Exit.Visible = True

        End If

        ' A last tick shows the final status and object count before Timer1 stops, as a fast scan
        ' can end between two ticks. A normal finish still forces the bar to 100 below.
        Timer1_Tick(Timer1, EventArgs.Empty)
        Timer1.Stop()
        ' Cleared before the dialogs, so closing the form from here on prompts only if results
        ' were found.
        Scan_Status = False
        Reports.Create_Scan_Logs()
        Active_form1()

        ' StatusOfCancel is set by the Stop button or by Timer1_Tick when the worker reports a
        ' pending cancel.
        If (StatusOfCancel = True) Then
            MsgBox("The scan has been stopped by user. Click on 'OK' to get results then click on 'Clean/Next' button.", MsgBoxStyle.Exclamation)
        Else
            ' Maximum and Minimum are set before Value so that 100 is inside the range when it is
            ' assigned.
            ProgressBar1.Maximum = 100
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 100
            MsgBox("The scan has been successfully finished. Click on 'OK' to get results then click on 'Clean/Next' button  to start 'Repair Process'.", MsgBoxStyle.SystemModal)
        End If

        ' The results panel is shown whether the scan finished or was stopped.
        Panel_Scan_Result.BringToFront()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread and mirrors the shared progress fields into the controls. Each block
    ''' sits in its own Try, so a missing table or an out-of-range bar value skips that block
    ''' without stopping the timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If (Close_form1_immidiately = True) Then
            Get_Permissions.Kill_Process_If_Contains("Adware")
        End If

        'Timer Tick Events
        Try
            ' Labels turn red and bold once at least one object has been found; they are not set
            ' back when the count is zero.
            If (local_dataset.Tables(Database.Table_Scan_Result_Table_name).Rows.Count > 0) Then
                Label_Objects_Found1.ForeColor = Color.Red
                Label_objects_found2.ForeColor = Color.Red
                ' A bold font is made once; making one on every tick would pile up font handles.
                If Not Label_Objects_Found1.Font.Bold Then Label_Objects_Found1.Font = New Font(Label_Objects_Found1.Font, Label_Objects_Found1.Font.Style Or FontStyle.Bold)
                If Not Label_objects_found2.Font.Bold Then Label_objects_found2.Font = New Font(Label_objects_found2.Font, Label_objects_found2.Font.Style Or FontStyle.Bold)
            End If
        Catch ex As Exception
        End Try


        ' Turns the worker's pending-cancel state into the shared StatusOfCancel flag that DoWork
        ' checks between phases.
        If Worker_for_form1.CancellationPending Then
            StatusOfCancel = True
        End If

        Try
            Label_Current_Location.Text = p_CurrentLocation
            Label_Current_Status.Text = p_Current_Status
            ' P_Progressbar_Value must lie between the bar's Minimum and Maximum (0 to 100, set in
            ' Button_Scan_Click); otherwise the assignment throws and the lines after it in this
            ' Try are skipped.
            ProgressBar1.Value = P_Progressbar_Value
            ' FormatNumber with 0 decimals adds group separators, so 1234 rows shows as "1,234
            ' Object(s) Found" under a comma-grouping culture.
            Label_Objects_Found1.Text = FormatNumber(local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Count, 0) & " Object(s) Found"
            Label_objects_found2.Text = FormatNumber(local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Count, 0) & " Object(s) Found"
            Me.Text = "Adware Removal Tool by DORMEVAN - " & Art_Version & " - " & DB_Version

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs Repair_Process.main on the worker thread. Progress comes back only through the shared
    ''' fields that Timer2_Tick reads.
    ''' </summary>
    Private Sub Worker_for_Cleaning_Process_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Worker_for_Cleaning_Process.DoWork

        Repair_Status = True

        ' The pending-cancel state is checked before and after the repair, so a request made
        ' during it is recorded when it returns.
        If Worker_for_Cleaning_Process.CancellationPending = True Then
            StatusOfCancel = True
        End If

        Repair_Process.main()

        If Worker_for_Cleaning_Process.CancellationPending = True Then
            StatusOfCancel = True
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once cleaning ends. It fills the cleaning report, decides between the
    ''' reboot and finish outcomes, and registers the next-boot cleanup when a schedule file exists.
    ''' </summary>
    Private Sub Worker_for_Cleaning_Process_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Worker_for_Cleaning_Process.RunWorkerCompleted

        Dim repair_sucess As Boolean = False
        Dim total_column_count, i, j As Integer
        Dim str(), str2 As String
        Dim lvi As ListViewItem

        ' Brings the window to the front before the message box, so the dialog is not hidden
        ' behind other windows.
        Active_form1()

        If (StatusOfCancel = True) Then
            MsgBox("The cleaning process has been stopped by user. Click on 'OK' to get result.", MsgBoxStyle.Exclamation)
        Else
            MsgBox("The cleaning process has finished. Click on 'OK' to get result.", MsgBoxStyle.SystemModal)
        End If

        Try

            total_column_count = local_dataset.Tables(Table_Repair_Result_table_name).Columns.Count

            For i = 0 To local_dataset.Tables(Table_Repair_Result_table_name).Rows.Count - 1
                ReDim str(total_column_count)
                For j = 0 To total_column_count - 1
                    str2 = local_dataset.Tables(Table_Repair_Result_table_name).Rows(i).Item(j).ToString
                    str(j) = str2

                    ' Not binds more loosely than =, so this reads Not (Contains("fail") = False),
                    ' which is just Contains("fail"). A cell "Failed to delete" sets the flag;
                    ' "Removed" does not.
                    If Not str2.ToLower.Contains("fail") = False Then
                        Schedule_for_removal_found = True
                    End If

                Next

                lvi = New ListViewItem(str)
                ListView_Cleaning_Report.Items.Add(lvi)

                ' True once any repair row was listed, and it alone enables the Save Clean Report
                ' button below.
                repair_sucess = True
            Next
            ' Logs are written only when the loop finishes without an exception, since an error
            ' jumps straight to the empty Catch.
            Reports.Create_Repair_Logs()
        Catch ex As Exception

        End Try

        Active_form1()

        ' Any cell containing "fail" switches Button_Finish to "Reboot", and Button_Finish_Click_2
        ' then restarts the machine.
        If (Schedule_for_removal_found) Then
            Button_Finish.Text = "Reboot"
            Button_Reboot_Later.Visible = True
            Label_Final_Result.Text = "Reboot Require" & vbNewLine & vbNewLine & "There are some objects which counldn't removed properly and have scheduled for further removal on next boot." & vbNewLine & "Removal process need to reboot the computer." & vbNewLine & vbNewLine & "Click on 'Reboot' button (Recommended)."
        Else
            Button_Finish.Text = "Finish"
            Label_Final_Result.Text = "Successfully Finished" & vbNewLine & "All the operations have been finished successfully. Click on 'Finish' button"
        End If

        If (repair_sucess = True) Then
            Button_Save_Clean_Report.Enabled = True
        End If

        ' All run flags are cleared here, so a later close is no longer prompted.
        Timer2.Stop()
        Repair_Status = False
        Scan_Status = False
        Scan_result_found = False

        ' The embedded Repair_Process executable is written to Home_Directory and listed under
        ' RunOnce only if the schedule file exists. Windows runs a RunOnce entry once at the next
        ' logon and then deletes the value.
        If My.Computer.FileSystem.FileExists(cleansched_file_fullname) Then
            Try
                System.IO.File.WriteAllBytes(Home_Directory + "\Repair_Process.exe", My.Resources.Repair_Process)
            Catch ex As Exception

            End Try
            ' The registry entry is written even when writing the executable failed, because that
            ' failure is swallowed by the Catch above.
            make_reg_entry("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce", "Schedule_for_cleaning", Home_Directory + "\Repair_Process.exe")
        End If

        Active_form1()

        Label_Current_Status2.Text = "Finished"
        Label_Current_Location2.Text = "Click on finish button"

        ProgressBar2.Value = 100
        Button_Next_on_cleaning.Enabled = True

    End Sub

    ''' <summary>
    ''' Counterpart of Timer1_Tick for the cleaning panel, but with no Try: a P_Progressbar_Value
    ''' outside ProgressBar2's 0 to 100 range raises inside the tick handler.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        'Timer Tick Events

        If Worker_for_Cleaning_Process.CancellationPending = True Then
            StatusOfCancel = True
        End If

        Label_Current_Location2.Text = p_CurrentLocation
        Label_Current_Status2.Text = p_Current_Status
        ProgressBar2.Value = P_Progressbar_Value

    End Sub

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub


    ''' <summary>
    ''' Order matters: Startup.Main and Create_Local_Database run on the UI thread before the worker
    ''' starts, so the shared dataset exists when DoWork and Timer1_Tick read it.
    ''' </summary>
    Private Sub Button_Scan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Scan.Click

        '________Define Parameters____________
        ProgressBar1.Maximum = 100
        ProgressBar1.Minimum = 0
        Label_Objects_Found1.Visible = True
        Button_Scan.Enabled = False

        Startup.Main()
        Database.Create_Local_Database()
        '_____________________________________

        Timer1.Start()
        Label_Current_Location.Text = "Updating"

        ' The IsBusy check prevents a second RunWorkerAsync, which would throw while a scan is
        ' still running.
        If Worker_for_form1.IsBusy <> True Then
            Worker_for_form1.RunWorkerAsync()
        End If

        ' The Stop button sits over the Scan button and is raised so it covers it during the scan.
        Button_Stop_Scanning.BringToFront()

    End Sub

    ''' <summary>
    ''' The agreement panel is raised first, so the wizard always opens on it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel_Agreement.BringToFront()
        Me.Text = "Adware Removal Tool by DORMEVAN - " & Art_Version & " - " & DB_Version
    End Sub

    Private Sub Button_exit_on_scan_result_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Close()
    End Sub

    Private Sub Button_Finish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub Button_Next_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button_IAgree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IAgree.Click
        Panel_Setting.BringToFront()
    End Sub

    Private Sub Button_Idisagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Idisagree.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sets the shared flag directly rather than cancelling the worker, so DoWork exits at its next
    ''' check between phases.
    ''' </summary>
    Private Sub Button_Stop_Scanning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Stop_Scanning.Click
        StatusOfCancel = True
        Button_Scan.BringToFront()
        p_CurrentLocation = "Stopping Please wait"

    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/donate")
    End Sub

    ''' <summary>
    ''' Asks for confirmation whenever a scan, a repair or unrepaired results exist, and clears the
    ''' scan flags before closing so that Form1_FormClosing does not ask a second time.
    ''' </summary>
    Private Sub Button_Exit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click


        If (Scan_Status = True Or Scan_result_found = True Or Repair_Status = True) Then
            Dim i As MsgBoxResult = MsgBox("Are you sure you want close it without repair? Click 'clean' button to start the repair process", MsgBoxStyle.YesNo)
            If i = MsgBoxResult.Yes Then
                Scan_Status = False
                Scan_result_found = False
                Close()
            End If
        Else
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Builds the checked-list table, then starts Timer2 and the cleaning worker. The table must be
    ''' filled before RunWorkerAsync, since the worker runs concurrently from that call on.
    ''' </summary>
    Private Sub Button_Clean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clean.Click

        Dim i As Integer

        ' The warning appears only when at least one item is checked; with none checked, cleaning
        ' still starts.
        If (ListResults.CheckedItems.Count <> 0) Then
            MsgBox("Need to close the all browsers!!. All the browsers will be automatically closed ones you click on 'OK' button, so please save your work and then click on 'OK' button")
        End If

        Panel_Repairing.BringToFront()
        ' Cleared here, so a stop during the scan does not carry over and mark the cleaning as
        ' stopped.
        StatusOfCancel = False

        p_Current_Status = "Initializing"
        p_CurrentLocation = "Please Wait"
        P_Progressbar_Value = 10
        ProgressBar2.Maximum = 100
        ProgressBar2.Minimum = 0
        ProgressBar2.Value = 10
        P_Progressbar_Value = 10

        ' Each checked item adds one row made of its first three subitem texts, so the result list
        ' needs at least three columns.
        For i = 0 To ListResults.CheckedItems.Count - 1
            Dim str() As String = {ListResults.CheckedItems.Item(i).SubItems(0).Text, ListResults.CheckedItems.Item(i).SubItems(1).Text, ListResults.CheckedItems.Item(i).SubItems(2).Text}

            local_dataset.Tables(Table_checked_list_table_name).Rows.Add(str)
        Next

        Timer2.Start()

        If Worker_for_Cleaning_Process.IsBusy <> True Then
            Worker_for_Cleaning_Process.RunWorkerAsync()
        End If

    End Sub

    Private Sub Button_Next_on_cleaning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Next_on_cleaning.Click

        Panel_browser_reset.BringToFront()

    End Sub

    ''' <summary>
    ''' Writes one "col0 -&gt;&gt; col1 -&gt;&gt; col2" line per report item. Append mode is used,
    ''' so saving onto an existing file adds the lines to its end instead of replacing it.
    ''' </summary>
    Private Sub Button_Save_clean_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save_Clean_Report.Click
        Try
            Dim i As Integer
            Dim str As String
            Dim myreporter As New SaveFileDialog
            myreporter.Filter = "TXT Files (*.txt*)|*.txt"
            If myreporter.ShowDialog = DialogResult.OK Then

                For i = 0 To ListView_Cleaning_Report.Items.Count - 1
                    str = ListView_Cleaning_Report.Items.Item(i).SubItems(0).Text & " ->> " & ListView_Cleaning_Report.Items.Item(i).SubItems(1).Text & " ->> " & ListView_Cleaning_Report.Items.Item(i).SubItems(2).Text & vbNewLine
                    ' The file is opened, appended and closed once per item; 3 items means 3
                    ' separate writes.
                    My.Computer.FileSystem.WriteAllText(myreporter.FileName, str, True)
                Next

                If My.Computer.FileSystem.FileExists(myreporter.FileName) Then
                    MsgBox("Sucessfully Saved : " & myreporter.FileName)
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same format and append behaviour as the cleaning report, but taken from all scan results,
    ''' checked or not.
    ''' </summary>
    Private Sub Button_Save_Scan_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save_Scan_Report.Click

        Try
            Dim i As Integer
            Dim str As String
            Dim myreporter As New SaveFileDialog
            myreporter.Filter = "TXT Files (*.txt*)|*.txt"
            If myreporter.ShowDialog = DialogResult.OK Then

                For i = 0 To ListResults.Items.Count - 1
                    str = ListResults.Items.Item(i).SubItems(0).Text & " ->> " & ListResults.Items.Item(i).SubItems(1).Text & " ->> " & ListResults.Items.Item(i).SubItems(2).Text & vbNewLine
                    My.Computer.FileSystem.WriteAllText(myreporter.FileName, str, True)

                Next

            End If

            If My.Computer.FileSystem.FileExists(myreporter.FileName) Then
                MsgBox("Sucessfully Saved: " & myreporter.FileName)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets Checked on every result item; Button_Deselect_All_Click clears it the same way.
    ''' </summary>
    Private Sub Button_Select_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Select_All.Click
        Try
            Dim i As Integer
            For i = 0 To ListResults.Items.Count - 1
                ListResults.Items.Item(i).Checked = True
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button_Deselect_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Deselect_All.Click
        Try
            Dim i As Integer
            For i = 0 To ListResults.Items.Count - 1
                ListResults.Items.Item(i).Checked = False
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Home_Directory is removed first, then the self-delete script is started, then the form
    ''' closes. The script can only delete the executable once this process has exited.
    ''' </summary>
    Private Sub Button_Uninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Uninstall.Click
        Dim i As MsgBoxResult = MsgBox("Are you sure you want uninstall 'Adware Removal tool'?" & vbNewLine & "Note: All the Scan/Repair logs & Quarantine folder will be removed", MsgBoxStyle.YesNo)
        If i = MsgBoxResult.Yes Then
            Folder_Removal(Home_Directory)
            killitself()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes a batch file to the temp folder and runs it hidden. It keeps retrying the delete of
    ''' this executable until the file is gone, then deletes the batch file itself through %0.
    ''' </summary>
    Private Sub killitself()
        'Create the bat file
        Dim script As String = ""
        Dim nl As String = Chr(13) & Chr(10)
        script &= "echo off" & nl
        script &= ":Begin" & nl
        ' The goto loop repeats while the running process still locks the file. It ends only once
        ' the file is gone.
        script &= "del " & Chr(34) & Application.ExecutablePath & Chr(34) & nl
        script &= "if exist " & Chr(34) & Application.ExecutablePath & Chr(34) & " goto Begin" & nl
        script &= "del %0" & nl
        My.Computer.FileSystem.WriteAllText(Environment.GetEnvironmentVariable("temp") & "\delete.bat", script, False)
        Shell(Environment.GetEnvironmentVariable("temp") & "\delete.bat", AppWinStyle.Hide)
    End Sub

    ''' <summary>
    ''' Opens the report directory in Explorer.
    ''' </summary>
    Private Sub Button_Logs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Logs.Click

        Dim process, path As String
        process = "Explorer.exe"
        ' Quoted so a path with spaces reaches Explorer as one argument. The trailing backslash is
        ' left out, as before the closing quote it would escape it.
        path = Chr(34) & Report_Directory_Path.TrimEnd("\"c) & Chr(34)
        System.Diagnostics.Process.Start(process, path)

    End Sub

    Private Sub Button_FeedBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FeedBack.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/feedback")
    End Sub

    ''' <summary>
    ''' Starts Chrome from the Program Files path with its reset settings page as the argument; the
    ''' Catch swallows the failure when Chrome is not installed there.
    ''' </summary>
    Private Sub Button_Google_Chrome_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Google_Chrome_Reset.Click
        Try
            MsgBox("Google Chrome RESET - After click on 'OK' button you'll get next window. In that next window, click on 'Reset' button if you want to reset your Google Chrome to its default settings or click on 'Cancel' button if you don't want to reset.", MsgBoxStyle.Information)
            Shell(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Google\Chrome\Application\chrome.exe chrome://settings/resetProfileSettings", AppWinStyle.NormalFocus)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for Firefox, opening its about:support page.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Try
            MsgBox("Firefox RESET - After click on 'OK' button you'll get next window. In that next window, click on 'Refresh Firefox' button if you want to reset your Mozilla Firefox to its default settings or click on 'close' button if you don't want to reset.", MsgBoxStyle.Information)
            Shell(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Mozilla Firefox\Firefox.exe about:support", AppWinStyle.NormalFocus)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button_Next_onBrowser_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Next_onBrowser_Reset.Click
        Panel_Finish.BringToFront()
    End Sub

    Private Sub Button_Reboot_Later_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reboot_Later.Click
        Close()
    End Sub

    Private Sub Button_Finish_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Finish.Click
        ' The caption set in the cleaning completion handler decides the action: "Reboot"
        ' restarts, any other caption closes the form.
        If Button_Finish.Text.ToLower = "reboot" Then
            MsgBox("Computer will be rebooted ones you click on 'OK' button, so please save your work and then click on 'OK' button")
            ' shutdown -r -t 10 asks Windows to restart after a 10-second delay.
            Shell("Shutdown -r -t 10", AppWinStyle.MinimizedFocus)
        Else
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Only closes started by the user are prompted. Other reasons, such as a Windows shutdown from
    ''' the reboot path, are let through.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (e.CloseReason = CloseReason.UserClosing) Then
            If Scan_Status = True Or Scan_result_found = True Or Repair_Status = True Then
                Dim i As MsgBoxResult = MsgBox("Are you sure you want close it?", MsgBoxStyle.YesNo)
                If i = MsgBoxResult.Yes Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = False
            End If
        End If
    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/donate")
    End Sub

    ''' <summary>
    ''' Runs the ResetIEtoDefaults entry of InetCpl.cpl through RunDll32, which opens the Internet
    ''' Explorer reset dialog.
    ''' </summary>
    Private Sub Button_IE_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IE_Reset.Click

        Try
            MsgBox("Internet Explorer RESET - After click on 'OK' button you'll get next window. In that next window, click on 'Reset' button if you want to reset your Internet Explorer to its default settings or click on 'Cancel' button if you don't want to reset. Now click on 'OK'", MsgBoxStyle.Information)
            Shell("RunDll32.exe InetCpl.cpl, ResetIEtoDefaults", AppWinStyle.NormalFocus)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Setting TopMost and clearing it at once lifts the window above others without keeping it
    ''' pinned. Activate then gives it focus.
    ''' </summary>
    Sub Active_form1()
        TopMost = True
        TopMost = False
        Activate()
    End Sub

    Private Sub ExitToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem3.Click
        Close()
    End Sub

    Private Sub ContactusToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactusToolStripMenuItem4.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/Contactus")
    End Sub

    Private Sub FeedbackToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedbackToolStripMenuItem2.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/Feedback")
    End Sub

    Private Sub DonateToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonateToolStripMenuItem2.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/donate")
    End Sub

    Private Sub AboutAuthorToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutAuthorToolStripMenuItem2.Click
        AboutBox2.Show()
    End Sub

    Private Sub ResetBrowsersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetBrowsersToolStripMenuItem.Click
        Panel_browser_reset.BringToFront()
    End Sub

    ''' <summary>
    ''' Same uninstall sequence as Button_Uninstall_Click, reached from the menu.
    ''' </summary>
    Private Sub UninstallRemoveThisToolToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UninstallRemoveThisToolToolStripMenuItem1.Click
        Dim i As MsgBoxResult = MsgBox("Are you sure you want uninstall 'Adware Removal tool'?" & vbNewLine & "Note: All the Scan/Repair logs & Quarantine folder will be removed", MsgBoxStyle.YesNo)
        If i = MsgBoxResult.Yes Then
            Folder_Removal(Home_Directory)
            killitself()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Same Explorer call as Button_Logs_Click, reached from the menu.
    ''' </summary>
    Private Sub LogsReportsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogsReportsToolStripMenuItem1.Click

        Dim process, path As String
        process = "Explorer.exe"
        path = Chr(34) & Report_Directory_Path.TrimEnd("\"c) & Chr(34)
        System.Diagnostics.Process.Start(process, path)

    End Sub


End Class
