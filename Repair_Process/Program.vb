''' <summary>
''' The next-boot remover. Form1 writes this program into the home folder beside cleansched.txt
''' and registers it under RunOnce; at the next logon it deletes each file and folder that the
''' schedule lists ("file ->> path", "folder ->> path"), then the schedule itself.
''' </summary>
Module Program

    Sub Main()
        Dim cleansched_file_fullname As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cleansched.txt")
        If IO.File.Exists(cleansched_file_fullname) = False Then Exit Sub

        For Each line As String In IO.File.ReadAllLines(cleansched_file_fullname)
            Dim scheduled() As String = line.Split(New String() {" ->> "}, 2, StringSplitOptions.None)
            Try
                If scheduled(0) = "file" Then
                    IO.File.Delete(scheduled(1))
                ElseIf scheduled(0) = "folder" Then
                    IO.Directory.Delete(scheduled(1), True)
                End If
            Catch ex As Exception
            End Try
        Next

        IO.File.Delete(cleansched_file_fullname)
    End Sub

End Module
