''' <summary>
''' Writes the scan and repair logs into Report_Directory_Path, one line a row, "Name ->> Type ->>
''' Path" as the Save buttons write, in a file named with date_n_time.
''' </summary>
Module Reports

    Public Sub Create_Scan_Logs()
        Create_Log(Table_Scan_Result_Table_name, "Scan_Log_")
    End Sub

    Public Sub Create_Repair_Logs()
        Create_Log(Table_Repair_Result_table_name, "Repair_Log_")
    End Sub

    Private Sub Create_Log(ByVal table_name As String, ByVal log_name As String)
        Try
            Dim log As New Text.StringBuilder
            For Each row As DataRow In local_dataset.Tables(table_name).Rows
                log.Append(row(0).ToString & " ->> " & row(1).ToString & " ->> " & row(2).ToString & vbNewLine)
            Next
            My.Computer.FileSystem.WriteAllText(Report_Directory_Path & log_name & date_n_time & ".txt", log.ToString, False)
        Catch ex As Exception
        End Try
    End Sub

End Module
