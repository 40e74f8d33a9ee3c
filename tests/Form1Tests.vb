Imports System.Windows.Forms

''' <summary>
''' Each test shows a fresh Form1 inside Using, so the form is disposed even when an assert fails.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' A scan left running would make closing the form ask first.
    ''' </summary>
    Public Sub New()
        Reset_Program_State()
    End Sub

    <Fact>
    Public Sub Starts_on_the_agreement_and_agreeing_shows_the_actions()
        Using form As New Form1
            form.Show()
            Assert.Equal("Adware Removal Tool by DORMEVAN - v4.1 - " & DB_Version, form.Text)
            ' Child index 0 is the front-most control, so the agreement panel is the one on top.
            Assert.Equal(0, form.Controls.GetChildIndex(form.Panel_Agreement))

            form.Button_IAgree.PerformClick()
            ' Agreeing brings the settings panel to the front.
            Assert.Equal(0, form.Controls.GetChildIndex(form.Panel_Setting))

            form.Button_Idisagree.PerformClick()
            ' Disagreeing closes the form, which disposes it.
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub About_Author_opens_the_about_box_and_its_button_closes_it()
        Using form As New Form1
            form.Show()
            form.AboutAuthorToolStripMenuItem2.PerformClick()
            ' Single also asserts that exactly one about box opened.
            Dim about As AboutBox2 = Application.OpenForms.OfType(Of AboutBox2).Single
            Assert.Equal("Version v4.1", about.Label_Version.Text)

            about.Button_OK.PerformClick()
            Assert.True(about.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Logs_and_the_vendor_pages_start_their_programs()
        ' Use_Standins returns the log that Assert_Logged searches for each expected command line.
        Dim log As String = Use_Standins()
        Using form As New Form1
            form.Show()
            form.Button_Logs.PerformClick()
            form.Button_FeedBack.PerformClick()
        End Using
        ' TrimEnd drops the trailing backslash of Report_Directory_Path from the expected command.
        Assert_Logged(log, "Explorer.exe " & Report_Directory_Path.TrimEnd("\"c))
        Assert_Logged(log, "open http://www.vendor.example/feedback")
    End Sub

End Class
