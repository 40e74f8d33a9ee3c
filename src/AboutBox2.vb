''' <summary>
''' Shows "Version " and Art_Version in Label_Version when the box loads; the OK button closes it.
''' </summary>
Public Class AboutBox2

    Private Sub AboutBox2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_Version.Text = "Version " & Art_Version
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Close()
    End Sub

End Class
