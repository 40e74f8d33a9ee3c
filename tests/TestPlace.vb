Imports System.IO

' The tests share the program's module state (the local database, its lists, StatusOfCancel), so
' they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestPlace

    Public ReadOnly Repository As String = Find_Repository()

    Private Function Find_Repository() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(folder, "stubs"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    Public Function New_Folder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "adwtest_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Set_Arrays adds to the lists and never clears them, and only Form1's handlers clear
    ''' Scan_Status, as the program scans once a run.
    ''' </summary>
    Public Sub Reset_Program_State()
        For Each field In GetType(Database).GetFields()
            If TypeOf field.GetValue(Nothing) Is IList Then DirectCast(field.GetValue(Nothing), IList).Clear()
        Next
        StatusOfCancel = False
        Scan_Status = False
        Database.Create_Local_Database()
    End Sub

    Private update_address As String

    ''' <summary>
    ''' Starts the stand-in update server once, on a free port of 127.0.0.1, with the sample
    ''' definitions, and points the program's setting at it.
    ''' </summary>
    Public Sub Serve_Sample_Definitions()
        If update_address IsNot Nothing Then Return
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim server As New Threading.Thread(Sub() UpdateServer.UpdateServer.Serve(port, Path.Combine(Repository, "stubs", "UpdateServer", "definitions.xml")))
        server.IsBackground = True
        server.Start()
        update_address = "http://127.0.0.1:" & port & "/up_req"
        Global.Adware_Removal_Tool_by_DORMEVAN.My.MySettings.Default("Update_Server_Address") = update_address
    End Sub

    Public Sub Run(ByVal program As String, ByVal arguments As String)
        Process.Start(program, arguments).WaitForExit()
    End Sub

    ''' <summary>
    ''' Puts the host's stand-ins first on PATH, with a vendor page, as run.sh does, and returns
    ''' the log they record in.
    ''' </summary>
    Public Function Use_Standins() As String
        Dim links As String = New_Folder()
        Directory.CreateDirectory(Path.Combine(links, "http:", "www.vendor.example"))
        Run("ln", "-s """ & Path.Combine(Repository, "stubs", "bin", "open-page") & """ """ & Path.Combine(links, "http:", "www.vendor.example", "feedback") & """")
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Repository, "stubs", "bin") & ":" & links & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim log As String = Path.Combine(links, "standins.log")
        Environment.SetEnvironmentVariable("STANDIN_LOG", log)
        Return log
    End Function

    ''' <summary>
    ''' The stand-ins run apart from the program: waits up to ten seconds for their line.
    ''' </summary>
    Public Sub Assert_Logged(ByVal log As String, ByVal line As String)
        For i = 1 To 100
            If File.Exists(log) AndAlso File.ReadAllLines(log).Contains(line) Then Return
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains(line, If(File.Exists(log), File.ReadAllLines(log), New String() {}))
    End Sub

End Module
