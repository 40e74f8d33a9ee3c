Module Functions

    ''' <summary>
    ''' Status shared between the worker threads and Form1. The workers write these fields and
    ''' Timer1_Tick / Timer2_Tick copy them onto the form; StatusOfCancel asks a running stage to
    ''' stop.
    ''' </summary>
    Public StatusOfCancel As Boolean = False
    Public p_CurrentLocation As String = Nothing
    Public p_Current_Status As String = Nothing
    Public P_Progressbar_Value As Integer = 0

    ''' <summary>
    ''' Waits the given number of seconds. Called on the worker threads only.
    ''' </summary>
    Public Sub Delay(ByVal seconds As Integer)
        Threading.Thread.Sleep(seconds * 1000)
    End Sub

    Public Sub make_dir_if_not_exist(ByVal path As String)
        If My.Computer.FileSystem.DirectoryExists(path) = False Then
            My.Computer.FileSystem.CreateDirectory(path)
        End If
    End Sub

End Module
