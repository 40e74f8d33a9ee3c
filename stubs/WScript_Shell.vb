' Stand-in for Windows' WScript.Shell object, which belongs to the host and is not rebuilt here.
' It is compiled into the program: where no such COM class is registered (Mono), CreateObject
' ("WScript.Shell") makes this class. Its shortcuts keep TargetPath and Arguments in a plain text
' form of the .lnk file, a line "TargetPath=..." and a line "Arguments=...".

<Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WScript_Shell

    Public Function CreateShortcut(ByVal path As String) As WScript_Shortcut
        Return New WScript_Shortcut(path)
    End Function

End Class

Public Class WScript_Shortcut

    Private ReadOnly shortcut_file As String
    Public TargetPath As String = ""
    Public Arguments As String = ""

    ''' <summary>
    ''' Reads the shortcut file when it exists; else the shortcut starts empty.
    ''' </summary>
    Public Sub New(ByVal path As String)
        shortcut_file = path
        If IO.File.Exists(path) Then
            For Each line As String In IO.File.ReadAllLines(path)
                If line.StartsWith("TargetPath=") Then TargetPath = line.Substring("TargetPath=".Length)
                If line.StartsWith("Arguments=") Then Arguments = line.Substring("Arguments=".Length)
            Next
        End If
    End Sub

    Public Sub Save()
        IO.File.WriteAllLines(shortcut_file, New String() {"TargetPath=" & TargetPath, "Arguments=" & Arguments})
    End Sub

End Class
