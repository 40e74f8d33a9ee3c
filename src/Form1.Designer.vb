<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel_Setting = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_Logs = New System.Windows.Forms.Button()
        Me.Button_Uninstall = New System.Windows.Forms.Button()
        Me.Button_FeedBack = New System.Windows.Forms.Button()
        Me.Button_Scan = New System.Windows.Forms.Button()
        Me.Button_Stop_Scanning = New System.Windows.Forms.Button()
        Me.Actions = New System.Windows.Forms.GroupBox()
        Me.Label_Objects_Found1 = New System.Windows.Forms.Label()
        Me.Label_Current_Status = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label_Current_Location = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Worker_for_form1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel_Agreement = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Button_Idisagree = New System.Windows.Forms.Button()
        Me.Button_IAgree = New System.Windows.Forms.Button()
        Me.Panel_Scan_Result = New System.Windows.Forms.Panel()
        Me.Button_Deselect_All = New System.Windows.Forms.Button()
        Me.Button_Select_All = New System.Windows.Forms.Button()
        Me.Button_Save_Scan_Report = New System.Windows.Forms.Button()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListResults = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_objects_found2 = New System.Windows.Forms.Label()
        Me.Button_Clean = New System.Windows.Forms.Button()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallRemoveThisToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogsReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetBrowsersToDefaultSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactUsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactusToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutAuthorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeADonationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Repairing = New System.Windows.Forms.Panel()
        Me.Button_Save_Clean_Report = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label_Current_Location2 = New System.Windows.Forms.Label()
        Me.Label_Current_Status2 = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ListView_Cleaning_Report = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_Next_on_cleaning = New System.Windows.Forms.Button()
        Me.Worker_for_Cleaning_Process = New System.ComponentModel.BackgroundWorker()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_browser_reset = New System.Windows.Forms.Panel()
        Me.Button_Next_onBrowser_Reset = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button_Google_Chrome_Reset = New System.Windows.Forms.Button()
        Me.Button_IE_Reset = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel_Finish = New System.Windows.Forms.Panel()
        Me.Button_Donate = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label_Final_Result = New System.Windows.Forms.Label()
        Me.Button_Reboot_Later = New System.Windows.Forms.Button()
        Me.Button_Finish = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallRemovalThisToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogsReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutAuthorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedbackToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactusToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetBroswersToItsDefaultSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallRemoveThisToolToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogsReportsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetBrowsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutAuthorToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedbackToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactusToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Setting.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Actions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Agreement.SuspendLayout()
        Me.Panel_Scan_Result.SuspendLayout()
        Me.Panel_Repairing.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel_browser_reset.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel_Finish.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Setting
        '
        Me.Panel_Setting.Controls.Add(Me.GroupBox2)
        Me.Panel_Setting.Controls.Add(Me.Actions)
        Me.Panel_Setting.Controls.Add(Me.GroupBox1)
        Me.Panel_Setting.Location = New System.Drawing.Point(4, 158)
        Me.Panel_Setting.MaximumSize = New System.Drawing.Size(580, 460)
        Me.Panel_Setting.Name = "Panel_Setting"
        Me.Panel_Setting.Size = New System.Drawing.Size(560, 380)
        Me.Panel_Setting.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_Logs)
        Me.GroupBox2.Controls.Add(Me.Button_Uninstall)
        Me.GroupBox2.Controls.Add(Me.Button_FeedBack)
        Me.GroupBox2.Controls.Add(Me.Button_Scan)
        Me.GroupBox2.Controls.Add(Me.Button_Stop_Scanning)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(541, 84)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Actions"
        '
        'Button_Logs
        '
        Me.Button_Logs.Location = New System.Drawing.Point(148, 29)
        Me.Button_Logs.Name = "Button_Logs"
        Me.Button_Logs.Size = New System.Drawing.Size(101, 35)
        Me.Button_Logs.TabIndex = 17
        Me.Button_Logs.Text = "Logs (Reports)"
        Me.Button_Logs.UseVisualStyleBackColor = True
        '
        'Button_Uninstall
        '
        Me.Button_Uninstall.Location = New System.Drawing.Point(420, 29)
        Me.Button_Uninstall.Name = "Button_Uninstall"
        Me.Button_Uninstall.Size = New System.Drawing.Size(108, 35)
        Me.Button_Uninstall.TabIndex = 3
        Me.Button_Uninstall.Text = "Uninstall this Tool"
        Me.Button_Uninstall.UseVisualStyleBackColor = True
        '
        'Button_FeedBack
        '
        Me.Button_FeedBack.Location = New System.Drawing.Point(288, 29)
        Me.Button_FeedBack.Name = "Button_FeedBack"
        Me.Button_FeedBack.Size = New System.Drawing.Size(100, 35)
        Me.Button_FeedBack.TabIndex = 15
        Me.Button_FeedBack.Text = "Feedback"
        Me.Button_FeedBack.UseVisualStyleBackColor = True
        '
        'Button_Scan
        '
        Me.Button_Scan.Location = New System.Drawing.Point(21, 29)
        Me.Button_Scan.Name = "Button_Scan"
        Me.Button_Scan.Size = New System.Drawing.Size(91, 35)
        Me.Button_Scan.TabIndex = 0
        Me.Button_Scan.Text = "Scan"
        Me.Button_Scan.UseVisualStyleBackColor = True
        '
        'Button_Stop_Scanning
        '
        Me.Button_Stop_Scanning.Location = New System.Drawing.Point(21, 29)
        Me.Button_Stop_Scanning.Name = "Button_Stop_Scanning"
        Me.Button_Stop_Scanning.Size = New System.Drawing.Size(91, 35)
        Me.Button_Stop_Scanning.TabIndex = 18
        Me.Button_Stop_Scanning.Text = "Stop Scanning"
        Me.Button_Stop_Scanning.UseVisualStyleBackColor = True
        '
        'Actions
        '
        Me.Actions.Controls.Add(Me.Label_Objects_Found1)
        Me.Actions.Controls.Add(Me.Label_Current_Status)
        Me.Actions.Controls.Add(Me.ProgressBar1)
        Me.Actions.Controls.Add(Me.Label_Current_Location)
        Me.Actions.Location = New System.Drawing.Point(10, 2)
        Me.Actions.Name = "Actions"
        Me.Actions.Size = New System.Drawing.Size(540, 117)
        Me.Actions.TabIndex = 16
        Me.Actions.TabStop = False
        Me.Actions.Text = "Status"
        '
        'Label_Objects_Found1
        '
        Me.Label_Objects_Found1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Objects_Found1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Objects_Found1.Location = New System.Drawing.Point(355, 21)
        Me.Label_Objects_Found1.Name = "Label_Objects_Found1"
        Me.Label_Objects_Found1.Size = New System.Drawing.Size(173, 17)
        Me.Label_Objects_Found1.TabIndex = 4
        Me.Label_Objects_Found1.Text = "0 Object(s) Found"
        Me.Label_Objects_Found1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_Objects_Found1.Visible = False
        '
        'Label_Current_Status
        '
        Me.Label_Current_Status.AutoSize = True
        Me.Label_Current_Status.Location = New System.Drawing.Point(6, 21)
        Me.Label_Current_Status.Name = "Label_Current_Status"
        Me.Label_Current_Status.Size = New System.Drawing.Size(91, 13)
        Me.Label_Current_Status.TabIndex = 2
        Me.Label_Current_Status.Text = "Waiting for Action"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.SystemColors.HotTrack
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 41)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProgressBar1.Size = New System.Drawing.Size(522, 20)
        Me.ProgressBar1.TabIndex = 8
        '
        'Label_Current_Location
        '
        Me.Label_Current_Location.ForeColor = System.Drawing.Color.Silver
        Me.Label_Current_Location.Location = New System.Drawing.Point(7, 64)
        Me.Label_Current_Location.MaximumSize = New System.Drawing.Size(520, 50)
        Me.Label_Current_Location.Name = "Label_Current_Location"
        Me.Label_Current_Location.Size = New System.Drawing.Size(520, 50)
        Me.Label_Current_Location.TabIndex = 3
        Me.Label_Current_Location.Text = "Current Location"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.PictureBox8)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 218)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(541, 156)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Request for Donation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(146, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(253, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Click on donate button to make a donation."
        '
        'Label8
        '
        Me.Label8.AllowDrop = True
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(6, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(498, 39)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.Info
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.ErrorImage = Nothing
        Me.PictureBox8.Image = My.Resources.Resources.PayPal
        Me.PictureBox8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox8.InitialImage = Nothing
        Me.PictureBox8.Location = New System.Drawing.Point(228, 106)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(80, 37)
        Me.PictureBox8.TabIndex = 14
        Me.PictureBox8.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2
        '
        'Worker_for_form1
        '
        '
        'Panel_Agreement
        '
        Me.Panel_Agreement.Controls.Add(Me.Label16)
        Me.Panel_Agreement.Controls.Add(Me.Label17)
        Me.Panel_Agreement.Controls.Add(Me.RichTextBox1)
        Me.Panel_Agreement.Controls.Add(Me.Button_Idisagree)
        Me.Panel_Agreement.Controls.Add(Me.Button_IAgree)
        Me.Panel_Agreement.Location = New System.Drawing.Point(1, 159)
        Me.Panel_Agreement.Name = "Panel_Agreement"
        Me.Panel_Agreement.Size = New System.Drawing.Size(560, 380)
        Me.Panel_Agreement.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label16.Location = New System.Drawing.Point(13, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "User Agreement"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(234, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Read cafrefully and choose the following option."
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RichTextBox1.Location = New System.Drawing.Point(13, 42)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(538, 282)
        Me.RichTextBox1.TabIndex = 5
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'Button_Idisagree
        '
        Me.Button_Idisagree.Location = New System.Drawing.Point(12, 334)
        Me.Button_Idisagree.Name = "Button_Idisagree"
        Me.Button_Idisagree.Size = New System.Drawing.Size(100, 33)
        Me.Button_Idisagree.TabIndex = 1
        Me.Button_Idisagree.Text = "No, I disagree"
        Me.Button_Idisagree.UseVisualStyleBackColor = True
        '
        'Button_IAgree
        '
        Me.Button_IAgree.Location = New System.Drawing.Point(451, 334)
        Me.Button_IAgree.Name = "Button_IAgree"
        Me.Button_IAgree.Size = New System.Drawing.Size(100, 33)
        Me.Button_IAgree.TabIndex = 0
        Me.Button_IAgree.Text = "Yes, I agree"
        Me.Button_IAgree.UseVisualStyleBackColor = True
        '
        'Panel_Scan_Result
        '
        Me.Panel_Scan_Result.Controls.Add(Me.Button_Deselect_All)
        Me.Panel_Scan_Result.Controls.Add(Me.Button_Select_All)
        Me.Panel_Scan_Result.Controls.Add(Me.Button_Save_Scan_Report)
        Me.Panel_Scan_Result.Controls.Add(Me.Button_Exit)
        Me.Panel_Scan_Result.Controls.Add(Me.Label4)
        Me.Panel_Scan_Result.Controls.Add(Me.ListResults)
        Me.Panel_Scan_Result.Controls.Add(Me.Label1)
        Me.Panel_Scan_Result.Controls.Add(Me.Label_objects_found2)
        Me.Panel_Scan_Result.Controls.Add(Me.Button_Clean)
        Me.Panel_Scan_Result.Location = New System.Drawing.Point(2, 160)
        Me.Panel_Scan_Result.MaximumSize = New System.Drawing.Size(560, 380)
        Me.Panel_Scan_Result.Name = "Panel_Scan_Result"
        Me.Panel_Scan_Result.Size = New System.Drawing.Size(560, 380)
        Me.Panel_Scan_Result.TabIndex = 15
        '
        'Button_Deselect_All
        '
        Me.Button_Deselect_All.Location = New System.Drawing.Point(474, 22)
        Me.Button_Deselect_All.Name = "Button_Deselect_All"
        Me.Button_Deselect_All.Size = New System.Drawing.Size(81, 29)
        Me.Button_Deselect_All.TabIndex = 19
        Me.Button_Deselect_All.Text = "De-select All"
        Me.Button_Deselect_All.UseVisualStyleBackColor = True
        '
        'Button_Select_All
        '
        Me.Button_Select_All.Location = New System.Drawing.Point(390, 22)
        Me.Button_Select_All.Name = "Button_Select_All"
        Me.Button_Select_All.Size = New System.Drawing.Size(80, 29)
        Me.Button_Select_All.TabIndex = 18
        Me.Button_Select_All.Text = "Select All"
        Me.Button_Select_All.UseVisualStyleBackColor = True
        '
        'Button_Save_Scan_Report
        '
        Me.Button_Save_Scan_Report.Location = New System.Drawing.Point(10, 334)
        Me.Button_Save_Scan_Report.Name = "Button_Save_Scan_Report"
        Me.Button_Save_Scan_Report.Size = New System.Drawing.Size(100, 40)
        Me.Button_Save_Scan_Report.TabIndex = 17
        Me.Button_Save_Scan_Report.Text = "Save this Result"
        Me.Button_Save_Scan_Report.UseVisualStyleBackColor = True
        '
        'Button_Exit
        '
        Me.Button_Exit.Location = New System.Drawing.Point(349, 334)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(100, 38)
        Me.Button_Exit.TabIndex = 15
        Me.Button_Exit.Text = "Exit"
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(237, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Deselect the objects if you don't want to remove."
        '
        'ListResults
        '
        Me.ListResults.CheckBoxes = True
        Me.ListResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListResults.FullRowSelect = True
        Me.ListResults.GridLines = True
        Me.ListResults.HideSelection = False
        Me.ListResults.Location = New System.Drawing.Point(10, 56)
        Me.ListResults.Name = "ListResults"
        Me.ListResults.Size = New System.Drawing.Size(545, 268)
        Me.ListResults.TabIndex = 12
        Me.ListResults.UseCompatibleStateImageBehavior = False
        Me.ListResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Name"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Type"
        Me.ColumnHeader5.Width = 72
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Path"
        Me.ColumnHeader6.Width = 1000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Result:"
        '
        'Label_objects_found2
        '
        Me.Label_objects_found2.AutoSize = True
        Me.Label_objects_found2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_objects_found2.Location = New System.Drawing.Point(47, 16)
        Me.Label_objects_found2.Name = "Label_objects_found2"
        Me.Label_objects_found2.Size = New System.Drawing.Size(91, 13)
        Me.Label_objects_found2.TabIndex = 4
        Me.Label_objects_found2.Text = "0 Object(s) Found"
        '
        'Button_Clean
        '
        Me.Button_Clean.Location = New System.Drawing.Point(454, 334)
        Me.Button_Clean.Name = "Button_Clean"
        Me.Button_Clean.Size = New System.Drawing.Size(100, 38)
        Me.Button_Clean.TabIndex = 13
        Me.Button_Clean.Text = "Clean"
        Me.Button_Clean.UseVisualStyleBackColor = True
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UninstallRemoveThisToolToolStripMenuItem, Me.LogsReportToolStripMenuItem, Me.ResetBrowsersToDefaultSettingToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'UninstallRemoveThisToolToolStripMenuItem
        '
        Me.UninstallRemoveThisToolToolStripMenuItem.Name = "UninstallRemoveThisToolToolStripMenuItem"
        Me.UninstallRemoveThisToolToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.UninstallRemoveThisToolToolStripMenuItem.Text = "Uninstall - Remove this Tool"
        '
        'LogsReportToolStripMenuItem
        '
        Me.LogsReportToolStripMenuItem.Name = "LogsReportToolStripMenuItem"
        Me.LogsReportToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.LogsReportToolStripMenuItem.Text = "Logs (Report)"
        '
        'ResetBrowsersToDefaultSettingToolStripMenuItem
        '
        Me.ResetBrowsersToDefaultSettingToolStripMenuItem.Name = "ResetBrowsersToDefaultSettingToolStripMenuItem"
        Me.ResetBrowsersToDefaultSettingToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ResetBrowsersToDefaultSettingToolStripMenuItem.Text = "Reset Browsers to default Setting"
        '
        'HelpToolStripMenuItem2
        '
        Me.HelpToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutUsToolStripMenuItem, Me.DonateToolStripMenuItem, Me.ContactUsToolStripMenuItem1, Me.ContactusToolStripMenuItem2})
        Me.HelpToolStripMenuItem2.Name = "HelpToolStripMenuItem2"
        Me.HelpToolStripMenuItem2.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem2.Text = "Help"
        '
        'AboutUsToolStripMenuItem
        '
        Me.AboutUsToolStripMenuItem.Name = "AboutUsToolStripMenuItem"
        Me.AboutUsToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.AboutUsToolStripMenuItem.Text = "About Author"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DonateToolStripMenuItem.Text = "Donate"
        '
        'ContactUsToolStripMenuItem1
        '
        Me.ContactUsToolStripMenuItem1.Name = "ContactUsToolStripMenuItem1"
        Me.ContactUsToolStripMenuItem1.Size = New System.Drawing.Size(147, 22)
        Me.ContactUsToolStripMenuItem1.Text = "Feedback"
        '
        'ContactusToolStripMenuItem2
        '
        Me.ContactusToolStripMenuItem2.Name = "ContactusToolStripMenuItem2"
        Me.ContactusToolStripMenuItem2.Size = New System.Drawing.Size(147, 22)
        Me.ContactusToolStripMenuItem2.Text = "Contactus"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.HelpToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UninstallToolStripMenuItem, Me.ReportsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ToolsToolStripMenuItem.Text = "Options"
        '
        'UninstallToolStripMenuItem
        '
        Me.UninstallToolStripMenuItem.Name = "UninstallToolStripMenuItem"
        Me.UninstallToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.UninstallToolStripMenuItem.Text = "Uninstall (Remove this Tool)"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ReportsToolStripMenuItem.Text = "Logs (Reports)"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'AboutAuthorToolStripMenuItem
        '
        Me.AboutAuthorToolStripMenuItem.Name = "AboutAuthorToolStripMenuItem"
        Me.AboutAuthorToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AboutAuthorToolStripMenuItem.Text = "About Author"
        '
        'FeedBackToolStripMenuItem
        '
        Me.FeedBackToolStripMenuItem.Name = "FeedBackToolStripMenuItem"
        Me.FeedBackToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.FeedBackToolStripMenuItem.Text = "FeedBack"
        '
        'MakeADonationToolStripMenuItem
        '
        Me.MakeADonationToolStripMenuItem.Name = "MakeADonationToolStripMenuItem"
        Me.MakeADonationToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.MakeADonationToolStripMenuItem.Text = "Make a Donation"
        '
        'ContactUsToolStripMenuItem
        '
        Me.ContactUsToolStripMenuItem.Name = "ContactUsToolStripMenuItem"
        Me.ContactUsToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ContactUsToolStripMenuItem.Text = "Contact us"
        '
        'Panel_Repairing
        '
        Me.Panel_Repairing.Controls.Add(Me.Button_Save_Clean_Report)
        Me.Panel_Repairing.Controls.Add(Me.GroupBox4)
        Me.Panel_Repairing.Controls.Add(Me.GroupBox3)
        Me.Panel_Repairing.Controls.Add(Me.Button_Next_on_cleaning)
        Me.Panel_Repairing.Location = New System.Drawing.Point(2, 158)
        Me.Panel_Repairing.MaximumSize = New System.Drawing.Size(560, 380)
        Me.Panel_Repairing.Name = "Panel_Repairing"
        Me.Panel_Repairing.Size = New System.Drawing.Size(560, 380)
        Me.Panel_Repairing.TabIndex = 18
        '
        'Button_Save_Clean_Report
        '
        Me.Button_Save_Clean_Report.Enabled = False
        Me.Button_Save_Clean_Report.Location = New System.Drawing.Point(10, 338)
        Me.Button_Save_Clean_Report.Name = "Button_Save_Clean_Report"
        Me.Button_Save_Clean_Report.Size = New System.Drawing.Size(100, 36)
        Me.Button_Save_Clean_Report.TabIndex = 16
        Me.Button_Save_Clean_Report.Text = "Save this Result"
        Me.Button_Save_Clean_Report.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label_Current_Location2)
        Me.GroupBox4.Controls.Add(Me.Label_Current_Status2)
        Me.GroupBox4.Controls.Add(Me.ProgressBar2)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(540, 118)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cleaning Status"
        '
        'Label_Current_Location2
        '
        Me.Label_Current_Location2.ForeColor = System.Drawing.Color.Silver
        Me.Label_Current_Location2.Location = New System.Drawing.Point(9, 62)
        Me.Label_Current_Location2.MaximumSize = New System.Drawing.Size(520, 50)
        Me.Label_Current_Location2.Name = "Label_Current_Location2"
        Me.Label_Current_Location2.Size = New System.Drawing.Size(520, 50)
        Me.Label_Current_Location2.TabIndex = 17
        Me.Label_Current_Location2.Text = "Current Location"
        '
        'Label_Current_Status2
        '
        Me.Label_Current_Status2.AutoSize = True
        Me.Label_Current_Status2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label_Current_Status2.Location = New System.Drawing.Point(7, 20)
        Me.Label_Current_Status2.Name = "Label_Current_Status2"
        Me.Label_Current_Status2.Size = New System.Drawing.Size(57, 13)
        Me.Label_Current_Status2.TabIndex = 16
        Me.Label_Current_Status2.Text = "Cleaning..."
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(7, 39)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(521, 20)
        Me.ProgressBar2.TabIndex = 15
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ListView_Cleaning_Report)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 133)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(540, 199)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cleaning Report"
        '
        'ListView_Cleaning_Report
        '
        Me.ListView_Cleaning_Report.BackColor = System.Drawing.SystemColors.MenuBar
        Me.ListView_Cleaning_Report.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView_Cleaning_Report.FullRowSelect = True
        Me.ListView_Cleaning_Report.HideSelection = False
        Me.ListView_Cleaning_Report.Location = New System.Drawing.Point(8, 21)
        Me.ListView_Cleaning_Report.Name = "ListView_Cleaning_Report"
        Me.ListView_Cleaning_Report.Size = New System.Drawing.Size(519, 166)
        Me.ListView_Cleaning_Report.TabIndex = 13
        Me.ListView_Cleaning_Report.UseCompatibleStateImageBehavior = False
        Me.ListView_Cleaning_Report.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Action"
        Me.ColumnHeader1.Width = 71
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        Me.ColumnHeader2.Width = 72
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Path"
        Me.ColumnHeader3.Width = 1000
        '
        'Button_Next_on_cleaning
        '
        Me.Button_Next_on_cleaning.Enabled = False
        Me.Button_Next_on_cleaning.Location = New System.Drawing.Point(450, 338)
        Me.Button_Next_on_cleaning.Name = "Button_Next_on_cleaning"
        Me.Button_Next_on_cleaning.Size = New System.Drawing.Size(100, 35)
        Me.Button_Next_on_cleaning.TabIndex = 13
        Me.Button_Next_on_cleaning.Text = "Next"
        Me.Button_Next_on_cleaning.UseVisualStyleBackColor = True
        '
        'Worker_for_Cleaning_Process
        '
        '
        'Timer2
        '
        Me.Timer2.Interval = 2
        '
        'Panel_browser_reset
        '
        Me.Panel_browser_reset.Controls.Add(Me.Button_Next_onBrowser_Reset)
        Me.Panel_browser_reset.Controls.Add(Me.GroupBox6)
        Me.Panel_browser_reset.Location = New System.Drawing.Point(2, 159)
        Me.Panel_browser_reset.MaximumSize = New System.Drawing.Size(580, 460)
        Me.Panel_browser_reset.Name = "Panel_browser_reset"
        Me.Panel_browser_reset.Size = New System.Drawing.Size(560, 380)
        Me.Panel_browser_reset.TabIndex = 19
        '
        'Button_Next_onBrowser_Reset
        '
        Me.Button_Next_onBrowser_Reset.Location = New System.Drawing.Point(446, 331)
        Me.Button_Next_onBrowser_Reset.Name = "Button_Next_onBrowser_Reset"
        Me.Button_Next_onBrowser_Reset.Size = New System.Drawing.Size(101, 35)
        Me.Button_Next_onBrowser_Reset.TabIndex = 18
        Me.Button_Next_onBrowser_Reset.Text = "Next"
        Me.Button_Next_onBrowser_Reset.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button_Google_Chrome_Reset)
        Me.GroupBox6.Controls.Add(Me.Button_IE_Reset)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(540, 317)
        Me.GroupBox6.TabIndex = 16
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Browser Reset"
        '
        'Button_Google_Chrome_Reset
        '
        Me.Button_Google_Chrome_Reset.Location = New System.Drawing.Point(214, 165)
        Me.Button_Google_Chrome_Reset.Name = "Button_Google_Chrome_Reset"
        Me.Button_Google_Chrome_Reset.Size = New System.Drawing.Size(120, 35)
        Me.Button_Google_Chrome_Reset.TabIndex = 17
        Me.Button_Google_Chrome_Reset.Text = "Reset Google Chrome"
        Me.Button_Google_Chrome_Reset.UseVisualStyleBackColor = True
        '
        'Button_IE_Reset
        '
        Me.Button_IE_Reset.Location = New System.Drawing.Point(12, 165)
        Me.Button_IE_Reset.Name = "Button_IE_Reset"
        Me.Button_IE_Reset.Size = New System.Drawing.Size(130, 35)
        Me.Button_IE_Reset.TabIndex = 0
        Me.Button_IE_Reset.Text = "Reset Internet Explorer"
        Me.Button_IE_Reset.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(517, 104)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(406, 165)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 35)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "Reset Mozilla Firefox"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel_Finish
        '
        Me.Panel_Finish.Controls.Add(Me.Button_Donate)
        Me.Panel_Finish.Controls.Add(Me.GroupBox8)
        Me.Panel_Finish.Controls.Add(Me.Button_Reboot_Later)
        Me.Panel_Finish.Controls.Add(Me.Button_Finish)
        Me.Panel_Finish.Location = New System.Drawing.Point(2, 158)
        Me.Panel_Finish.MaximumSize = New System.Drawing.Size(580, 460)
        Me.Panel_Finish.Name = "Panel_Finish"
        Me.Panel_Finish.Size = New System.Drawing.Size(560, 380)
        Me.Panel_Finish.TabIndex = 20
        '
        'Button_Donate
        '
        Me.Button_Donate.Location = New System.Drawing.Point(9, 332)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(101, 35)
        Me.Button_Donate.TabIndex = 28
        Me.Button_Donate.Text = "Donate"
        Me.Button_Donate.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label_Final_Result)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 1)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(541, 319)
        Me.GroupBox8.TabIndex = 27
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Result"
        '
        'Label_Final_Result
        '
        Me.Label_Final_Result.AutoSize = True
        Me.Label_Final_Result.Location = New System.Drawing.Point(6, 23)
        Me.Label_Final_Result.Name = "Label_Final_Result"
        Me.Label_Final_Result.Size = New System.Drawing.Size(10, 13)
        Me.Label_Final_Result.TabIndex = 15
        Me.Label_Final_Result.Text = "-"
        '
        'Button_Reboot_Later
        '
        Me.Button_Reboot_Later.Location = New System.Drawing.Point(335, 331)
        Me.Button_Reboot_Later.Name = "Button_Reboot_Later"
        Me.Button_Reboot_Later.Size = New System.Drawing.Size(101, 35)
        Me.Button_Reboot_Later.TabIndex = 19
        Me.Button_Reboot_Later.Text = "Reboot Later"
        Me.Button_Reboot_Later.UseVisualStyleBackColor = True
        Me.Button_Reboot_Later.Visible = False
        '
        'Button_Finish
        '
        Me.Button_Finish.Location = New System.Drawing.Point(445, 332)
        Me.Button_Finish.Name = "Button_Finish"
        Me.Button_Finish.Size = New System.Drawing.Size(101, 35)
        Me.Button_Finish.TabIndex = 18
        Me.Button_Finish.Text = "Finish"
        Me.Button_Finish.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 33)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(540, 107)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem2.Text = "Exit"
        '
        'OptionsToolStripMenuItem1
        '
        Me.OptionsToolStripMenuItem1.Name = "OptionsToolStripMenuItem1"
        Me.OptionsToolStripMenuItem1.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem1.Text = "Options"
        '
        'UninstallRemovalThisToolToolStripMenuItem
        '
        Me.UninstallRemovalThisToolToolStripMenuItem.Name = "UninstallRemovalThisToolToolStripMenuItem"
        Me.UninstallRemovalThisToolToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.UninstallRemovalThisToolToolStripMenuItem.Text = "Uninstall - Removal this tool"
        '
        'LogsReportsToolStripMenuItem
        '
        Me.LogsReportsToolStripMenuItem.Name = "LogsReportsToolStripMenuItem"
        Me.LogsReportsToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.LogsReportsToolStripMenuItem.Text = "Logs (Reports)"
        '
        'HelpToolStripMenuItem3
        '
        Me.HelpToolStripMenuItem3.Name = "HelpToolStripMenuItem3"
        Me.HelpToolStripMenuItem3.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem3.Text = "Help"
        '
        'AboutAuthorToolStripMenuItem1
        '
        Me.AboutAuthorToolStripMenuItem1.Name = "AboutAuthorToolStripMenuItem1"
        Me.AboutAuthorToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.AboutAuthorToolStripMenuItem1.Text = "About Author"
        '
        'DonateToolStripMenuItem1
        '
        Me.DonateToolStripMenuItem1.Name = "DonateToolStripMenuItem1"
        Me.DonateToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.DonateToolStripMenuItem1.Text = "Donate"
        '
        'FeedbackToolStripMenuItem1
        '
        Me.FeedbackToolStripMenuItem1.Name = "FeedbackToolStripMenuItem1"
        Me.FeedbackToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.FeedbackToolStripMenuItem1.Text = "Feedback"
        '
        'ContactusToolStripMenuItem3
        '
        Me.ContactusToolStripMenuItem3.Name = "ContactusToolStripMenuItem3"
        Me.ContactusToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ContactusToolStripMenuItem3.Text = "Contactus"
        '
        'ResetBroswersToItsDefaultSettingsToolStripMenuItem
        '
        Me.ResetBroswersToItsDefaultSettingsToolStripMenuItem.Name = "ResetBroswersToItsDefaultSettingsToolStripMenuItem"
        Me.ResetBroswersToItsDefaultSettingsToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.ResetBroswersToItsDefaultSettingsToolStripMenuItem.Text = "Reset Broswers to its default settings"
        '
        'FileToolStripMenuItem2
        '
        Me.FileToolStripMenuItem2.Name = "FileToolStripMenuItem2"
        Me.FileToolStripMenuItem2.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem2.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Highlight
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem3, Me.OptionsToolStripMenuItem2, Me.HelpToolStripMenuItem4})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(564, 24)
        Me.MenuStrip1.TabIndex = 21
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem3
        '
        Me.FileToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem3})
        Me.FileToolStripMenuItem3.Name = "FileToolStripMenuItem3"
        Me.FileToolStripMenuItem3.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem3.Text = "File"
        '
        'ExitToolStripMenuItem3
        '
        Me.ExitToolStripMenuItem3.Name = "ExitToolStripMenuItem3"
        Me.ExitToolStripMenuItem3.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem3.Text = "Exit"
        '
        'OptionsToolStripMenuItem2
        '
        Me.OptionsToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UninstallRemoveThisToolToolStripMenuItem1, Me.LogsReportsToolStripMenuItem1, Me.ResetBrowsersToolStripMenuItem})
        Me.OptionsToolStripMenuItem2.Name = "OptionsToolStripMenuItem2"
        Me.OptionsToolStripMenuItem2.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem2.Text = "Options"
        '
        'UninstallRemoveThisToolToolStripMenuItem1
        '
        Me.UninstallRemoveThisToolToolStripMenuItem1.Name = "UninstallRemoveThisToolToolStripMenuItem1"
        Me.UninstallRemoveThisToolToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.UninstallRemoveThisToolToolStripMenuItem1.Text = "Uninstall - Remove this tool"
        '
        'LogsReportsToolStripMenuItem1
        '
        Me.LogsReportsToolStripMenuItem1.Name = "LogsReportsToolStripMenuItem1"
        Me.LogsReportsToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.LogsReportsToolStripMenuItem1.Text = "Logs (Reports)"
        '
        'ResetBrowsersToolStripMenuItem
        '
        Me.ResetBrowsersToolStripMenuItem.Name = "ResetBrowsersToolStripMenuItem"
        Me.ResetBrowsersToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ResetBrowsersToolStripMenuItem.Text = "Reset Browsers"
        '
        'HelpToolStripMenuItem4
        '
        Me.HelpToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutAuthorToolStripMenuItem2, Me.DonateToolStripMenuItem2, Me.FeedbackToolStripMenuItem2, Me.ContactusToolStripMenuItem4})
        Me.HelpToolStripMenuItem4.Name = "HelpToolStripMenuItem4"
        Me.HelpToolStripMenuItem4.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem4.Text = "Help"
        '
        'AboutAuthorToolStripMenuItem2
        '
        Me.AboutAuthorToolStripMenuItem2.Name = "AboutAuthorToolStripMenuItem2"
        Me.AboutAuthorToolStripMenuItem2.Size = New System.Drawing.Size(147, 22)
        Me.AboutAuthorToolStripMenuItem2.Text = "About Author"
        '
        'DonateToolStripMenuItem2
        '
        Me.DonateToolStripMenuItem2.Name = "DonateToolStripMenuItem2"
        Me.DonateToolStripMenuItem2.Size = New System.Drawing.Size(147, 22)
        Me.DonateToolStripMenuItem2.Text = "Donate"
        '
        'FeedbackToolStripMenuItem2
        '
        Me.FeedbackToolStripMenuItem2.Name = "FeedbackToolStripMenuItem2"
        Me.FeedbackToolStripMenuItem2.Size = New System.Drawing.Size(147, 22)
        Me.FeedbackToolStripMenuItem2.Text = "Feedback"
        '
        'ContactusToolStripMenuItem4
        '
        Me.ContactusToolStripMenuItem4.Name = "ContactusToolStripMenuItem4"
        Me.ContactusToolStripMenuItem4.Size = New System.Drawing.Size(147, 22)
        Me.ContactusToolStripMenuItem4.Text = "Contactus"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 542)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel_browser_reset)
        Me.Controls.Add(Me.Panel_Setting)
        Me.Controls.Add(Me.Panel_Repairing)
        Me.Controls.Add(Me.Panel_Scan_Result)
        Me.Controls.Add(Me.Panel_Agreement)
        Me.Controls.Add(Me.Panel_Finish)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(580, 580)
        Me.MinimumSize = New System.Drawing.Size(580, 580)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adware Removal Tool by DORMEVAN"
        Me.Panel_Setting.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Actions.ResumeLayout(False)
        Me.Actions.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Agreement.ResumeLayout(False)
        Me.Panel_Agreement.PerformLayout()
        Me.Panel_Scan_Result.ResumeLayout(False)
        Me.Panel_Scan_Result.PerformLayout()
        Me.Panel_Repairing.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel_browser_reset.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel_Finish.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Setting As System.Windows.Forms.Panel
    Friend WithEvents Button_Scan As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Worker_for_form1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel_Agreement As System.Windows.Forms.Panel
    Friend WithEvents Button_Idisagree As System.Windows.Forms.Button
    Friend WithEvents Button_IAgree As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_Current_Status As System.Windows.Forms.Label
    Friend WithEvents Panel_Scan_Result As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ListResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Uninstall As System.Windows.Forms.Button
    Friend WithEvents Actions As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Clean As System.Windows.Forms.Button
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutAuthorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactUsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeADonationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_Logs As System.Windows.Forms.Button
    Friend WithEvents Label_Objects_Found1 As System.Windows.Forms.Label
    Friend WithEvents Label_Current_Location As System.Windows.Forms.Label
    Friend WithEvents Button_FeedBack As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Stop_Scanning As System.Windows.Forms.Button
    Friend WithEvents Label_objects_found2 As System.Windows.Forms.Label
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents Panel_Repairing As System.Windows.Forms.Panel
    Friend WithEvents Button_Next_on_cleaning As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Current_Status2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_Save_Clean_Report As System.Windows.Forms.Button
    Friend WithEvents ListView_Cleaning_Report As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_Current_Location2 As System.Windows.Forms.Label
    Friend WithEvents Button_Save_Scan_Report As System.Windows.Forms.Button
    Friend WithEvents Button_Deselect_All As System.Windows.Forms.Button
    Friend WithEvents Button_Select_All As System.Windows.Forms.Button
    Private WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Worker_for_Cleaning_Process As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel_browser_reset As System.Windows.Forms.Panel
    Friend WithEvents Button_Next_onBrowser_Reset As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Google_Chrome_Reset As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button_IE_Reset As System.Windows.Forms.Button
    Friend WithEvents Panel_Finish As System.Windows.Forms.Panel
    Friend WithEvents Button_Reboot_Later As System.Windows.Forms.Button
    Friend WithEvents Button_Finish As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Final_Result As System.Windows.Forms.Label
    Friend WithEvents Button_Donate As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallRemoveThisToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogsReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutUsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DonateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactUsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactusToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetBrowsersToDefaultSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallRemovalThisToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogsReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetBroswersToItsDefaultSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutAuthorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DonateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedbackToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactusToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallRemoveThisToolToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogsReportsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetBrowsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutAuthorToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DonateToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedbackToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactusToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
End Class
