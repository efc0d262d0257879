<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.RadioDeleteFiles = New System.Windows.Forms.RadioButton
        Me.TextSaveFolder = New System.Windows.Forms.TextBox
        Me.RadioSave = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckTestRun = New System.Windows.Forms.CheckBox
        Me.ButtonGoPR = New System.Windows.Forms.Button
        Me.LabelStatus = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonAttach = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextSubject = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextLibrary = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextiSeries = New System.Windows.Forms.TextBox
        Me.CheckUseSSL = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextReplyToEmail = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextSMTPPassword = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextSMTPUsername = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextSMTPPort = New System.Windows.Forms.TextBox
        Me.TextSMTPServer = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonBrowse = New System.Windows.Forms.Button
        Me.TextProcessFolder = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.RadioDeleteFilesAP = New System.Windows.Forms.RadioButton
        Me.TextSaveFolderAP = New System.Windows.Forms.TextBox
        Me.RadioSaveAP = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CheckTestRunAP = New System.Windows.Forms.CheckBox
        Me.ButtonGOAP = New System.Windows.Forms.Button
        Me.LabelStatusAP = New System.Windows.Forms.Label
        Me.ProgressBarAP = New System.Windows.Forms.ProgressBar
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ButtonAttachAP = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextSubjectAP = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextLibraryAP = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextiSeriesAP = New System.Windows.Forms.TextBox
        Me.CheckSSLAP = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextReplyToEmailAP = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextSMTPPasswordAP = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextSMTPUsernameAP = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextSMTPPortAP = New System.Windows.Forms.TextBox
        Me.TextSMTPServerAP = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ButtonBrowseAP = New System.Windows.Forms.Button
        Me.TextProcessFolderAP = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.Files = New System.Data.DataSet
        Me.Attachments = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Files, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Attachments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 1)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(615, 684)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(607, 655)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Payroll"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.RadioDeleteFiles)
        Me.GroupBox2.Controls.Add(Me.TextSaveFolder)
        Me.GroupBox2.Controls.Add(Me.RadioSave)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 414)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(583, 102)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Post-Processing Events"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(365, 65)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Folder Name:"
        '
        'RadioDeleteFiles
        '
        Me.RadioDeleteFiles.AutoSize = True
        Me.RadioDeleteFiles.Checked = True
        Me.RadioDeleteFiles.Location = New System.Drawing.Point(16, 34)
        Me.RadioDeleteFiles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioDeleteFiles.Name = "RadioDeleteFiles"
        Me.RadioDeleteFiles.Size = New System.Drawing.Size(205, 21)
        Me.RadioDeleteFiles.TabIndex = 0
        Me.RadioDeleteFiles.TabStop = True
        Me.RadioDeleteFiles.Text = "Delete files after processing"
        Me.RadioDeleteFiles.UseVisualStyleBackColor = True
        '
        'TextSaveFolder
        '
        Me.TextSaveFolder.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextSaveFolder.Location = New System.Drawing.Point(467, 62)
        Me.TextSaveFolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSaveFolder.Name = "TextSaveFolder"
        Me.TextSaveFolder.Size = New System.Drawing.Size(99, 22)
        Me.TextSaveFolder.TabIndex = 3
        '
        'RadioSave
        '
        Me.RadioSave.AutoSize = True
        Me.RadioSave.Location = New System.Drawing.Point(16, 63)
        Me.RadioSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioSave.Name = "RadioSave"
        Me.RadioSave.Size = New System.Drawing.Size(277, 21)
        Me.RadioSave.TabIndex = 1
        Me.RadioSave.TabStop = True
        Me.RadioSave.Text = "Move files to subfolder after processing"
        Me.RadioSave.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckTestRun)
        Me.GroupBox3.Controls.Add(Me.ButtonGoPR)
        Me.GroupBox3.Controls.Add(Me.LabelStatus)
        Me.GroupBox3.Controls.Add(Me.ProgressBar)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 523)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.GroupBox3.Size = New System.Drawing.Size(583, 122)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Process Files"
        '
        'CheckTestRun
        '
        Me.CheckTestRun.AutoSize = True
        Me.CheckTestRun.Location = New System.Drawing.Point(363, 89)
        Me.CheckTestRun.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckTestRun.Name = "CheckTestRun"
        Me.CheckTestRun.Size = New System.Drawing.Size(88, 21)
        Me.CheckTestRun.TabIndex = 2
        Me.CheckTestRun.Text = "Test Run"
        Me.CheckTestRun.UseVisualStyleBackColor = True
        '
        'ButtonGoPR
        '
        Me.ButtonGoPR.Location = New System.Drawing.Point(464, 84)
        Me.ButtonGoPR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonGoPR.Name = "ButtonGoPR"
        Me.ButtonGoPR.Size = New System.Drawing.Size(100, 28)
        Me.ButtonGoPR.TabIndex = 3
        Me.ButtonGoPR.Text = "Go..."
        Me.ButtonGoPR.UseVisualStyleBackColor = True
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Location = New System.Drawing.Point(16, 63)
        Me.LabelStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(49, 17)
        Me.LabelStatus.TabIndex = 1
        Me.LabelStatus.Text = "Ready"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(16, 31)
        Me.ProgressBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(551, 28)
        Me.ProgressBar.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonAttach)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TextSubject)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextLibrary)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextiSeries)
        Me.GroupBox1.Controls.Add(Me.CheckUseSSL)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextReplyToEmail)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextSMTPPassword)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextSMTPUsername)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextSMTPPort)
        Me.GroupBox1.Controls.Add(Me.TextSMTPServer)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ButtonBrowse)
        Me.GroupBox1.Controls.Add(Me.TextProcessFolder)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.GroupBox1.Size = New System.Drawing.Size(583, 399)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Setup"
        '
        'ButtonAttach
        '
        Me.ButtonAttach.Location = New System.Drawing.Point(464, 154)
        Me.ButtonAttach.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonAttach.Name = "ButtonAttach"
        Me.ButtonAttach.Size = New System.Drawing.Size(100, 28)
        Me.ButtonAttach.TabIndex = 20
        Me.ButtonAttach.Text = "&Attach..."
        Me.ButtonAttach.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 289)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 17)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Subject Line"
        '
        'TextSubject
        '
        Me.TextSubject.Location = New System.Drawing.Point(16, 309)
        Me.TextSubject.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSubject.Name = "TextSubject"
        Me.TextSubject.Size = New System.Drawing.Size(441, 22)
        Me.TextSubject.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(281, 182)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 17)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Library"
        '
        'TextLibrary
        '
        Me.TextLibrary.Location = New System.Drawing.Point(281, 202)
        Me.TextLibrary.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextLibrary.Name = "TextLibrary"
        Me.TextLibrary.Size = New System.Drawing.Size(123, 22)
        Me.TextLibrary.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 182)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 17)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "iSeries IP / URL"
        '
        'TextiSeries
        '
        Me.TextiSeries.Location = New System.Drawing.Point(16, 202)
        Me.TextiSeries.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextiSeries.Name = "TextiSeries"
        Me.TextiSeries.Size = New System.Drawing.Size(256, 22)
        Me.TextiSeries.TabIndex = 13
        '
        'CheckUseSSL
        '
        Me.CheckUseSSL.AutoSize = True
        Me.CheckUseSSL.Location = New System.Drawing.Point(473, 108)
        Me.CheckUseSSL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckUseSSL.Name = "CheckUseSSL"
        Me.CheckUseSSL.Size = New System.Drawing.Size(85, 21)
        Me.CheckUseSSL.TabIndex = 7
        Me.CheckUseSSL.Text = "Use SSL"
        Me.CheckUseSSL.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 241)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 17)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Reply-to Email Address"
        '
        'TextReplyToEmail
        '
        Me.TextReplyToEmail.Location = New System.Drawing.Point(16, 261)
        Me.TextReplyToEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextReplyToEmail.Name = "TextReplyToEmail"
        Me.TextReplyToEmail.Size = New System.Drawing.Size(388, 22)
        Me.TextReplyToEmail.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(281, 134)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Password"
        '
        'TextSMTPPassword
        '
        Me.TextSMTPPassword.Location = New System.Drawing.Point(281, 154)
        Me.TextSMTPPassword.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPPassword.Name = "TextSMTPPassword"
        Me.TextSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextSMTPPassword.Size = New System.Drawing.Size(123, 22)
        Me.TextSMTPPassword.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 134)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Username / Email Address"
        '
        'TextSMTPUsername
        '
        Me.TextSMTPUsername.Location = New System.Drawing.Point(16, 154)
        Me.TextSMTPUsername.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPUsername.Name = "TextSMTPUsername"
        Me.TextSMTPUsername.Size = New System.Drawing.Size(256, 22)
        Me.TextSMTPUsername.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(413, 86)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Port"
        '
        'TextSMTPPort
        '
        Me.TextSMTPPort.Location = New System.Drawing.Point(413, 106)
        Me.TextSMTPPort.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPPort.Name = "TextSMTPPort"
        Me.TextSMTPPort.Size = New System.Drawing.Size(44, 22)
        Me.TextSMTPPort.TabIndex = 6
        Me.TextSMTPPort.Text = "25"
        Me.TextSMTPPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextSMTPServer
        '
        Me.TextSMTPServer.Location = New System.Drawing.Point(16, 106)
        Me.TextSMTPServer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPServer.Name = "TextSMTPServer"
        Me.TextSMTPServer.Size = New System.Drawing.Size(388, 22)
        Me.TextSMTPServer.TabIndex = 4
        Me.TextSMTPServer.Text = "smtp.example.com"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 86)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "SMTP Server (IP or URL)"
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Location = New System.Drawing.Point(467, 44)
        Me.ButtonBrowse.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(100, 28)
        Me.ButtonBrowse.TabIndex = 2
        Me.ButtonBrowse.Text = "&Browse..."
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'TextProcessFolder
        '
        Me.TextProcessFolder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextProcessFolder.Location = New System.Drawing.Point(16, 47)
        Me.TextProcessFolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextProcessFolder.Name = "TextProcessFolder"
        Me.TextProcessFolder.ReadOnly = True
        Me.TextProcessFolder.Size = New System.Drawing.Size(441, 22)
        Me.TextProcessFolder.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Processing Folder"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(607, 655)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "AP"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.RadioDeleteFilesAP)
        Me.GroupBox4.Controls.Add(Me.TextSaveFolderAP)
        Me.GroupBox4.Controls.Add(Me.RadioSaveAP)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 414)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(583, 102)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Post-Processing Events"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(365, 65)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 17)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Folder Name:"
        '
        'RadioDeleteFilesAP
        '
        Me.RadioDeleteFilesAP.AutoSize = True
        Me.RadioDeleteFilesAP.Checked = True
        Me.RadioDeleteFilesAP.Location = New System.Drawing.Point(16, 34)
        Me.RadioDeleteFilesAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioDeleteFilesAP.Name = "RadioDeleteFilesAP"
        Me.RadioDeleteFilesAP.Size = New System.Drawing.Size(205, 21)
        Me.RadioDeleteFilesAP.TabIndex = 0
        Me.RadioDeleteFilesAP.TabStop = True
        Me.RadioDeleteFilesAP.Text = "Delete files after processing"
        Me.RadioDeleteFilesAP.UseVisualStyleBackColor = True
        '
        'TextSaveFolderAP
        '
        Me.TextSaveFolderAP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextSaveFolderAP.Location = New System.Drawing.Point(467, 62)
        Me.TextSaveFolderAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSaveFolderAP.Name = "TextSaveFolderAP"
        Me.TextSaveFolderAP.Size = New System.Drawing.Size(99, 22)
        Me.TextSaveFolderAP.TabIndex = 3
        '
        'RadioSaveAP
        '
        Me.RadioSaveAP.AutoSize = True
        Me.RadioSaveAP.Location = New System.Drawing.Point(16, 63)
        Me.RadioSaveAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioSaveAP.Name = "RadioSaveAP"
        Me.RadioSaveAP.Size = New System.Drawing.Size(277, 21)
        Me.RadioSaveAP.TabIndex = 1
        Me.RadioSaveAP.TabStop = True
        Me.RadioSaveAP.Text = "Move files to subfolder after processing"
        Me.RadioSaveAP.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckTestRunAP)
        Me.GroupBox5.Controls.Add(Me.ButtonGOAP)
        Me.GroupBox5.Controls.Add(Me.LabelStatusAP)
        Me.GroupBox5.Controls.Add(Me.ProgressBarAP)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 523)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.GroupBox5.Size = New System.Drawing.Size(583, 122)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Process Files"
        '
        'CheckTestRunAP
        '
        Me.CheckTestRunAP.AutoSize = True
        Me.CheckTestRunAP.Location = New System.Drawing.Point(363, 89)
        Me.CheckTestRunAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckTestRunAP.Name = "CheckTestRunAP"
        Me.CheckTestRunAP.Size = New System.Drawing.Size(88, 21)
        Me.CheckTestRunAP.TabIndex = 2
        Me.CheckTestRunAP.Text = "Test Run"
        Me.CheckTestRunAP.UseVisualStyleBackColor = True
        '
        'ButtonGOAP
        '
        Me.ButtonGOAP.Location = New System.Drawing.Point(464, 84)
        Me.ButtonGOAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonGOAP.Name = "ButtonGOAP"
        Me.ButtonGOAP.Size = New System.Drawing.Size(100, 28)
        Me.ButtonGOAP.TabIndex = 3
        Me.ButtonGOAP.Text = "Go..."
        Me.ButtonGOAP.UseVisualStyleBackColor = True
        '
        'LabelStatusAP
        '
        Me.LabelStatusAP.AutoSize = True
        Me.LabelStatusAP.Location = New System.Drawing.Point(16, 63)
        Me.LabelStatusAP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStatusAP.Name = "LabelStatusAP"
        Me.LabelStatusAP.Size = New System.Drawing.Size(49, 17)
        Me.LabelStatusAP.TabIndex = 1
        Me.LabelStatusAP.Text = "Ready"
        '
        'ProgressBarAP
        '
        Me.ProgressBarAP.Location = New System.Drawing.Point(16, 31)
        Me.ProgressBarAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBarAP.Name = "ProgressBarAP"
        Me.ProgressBarAP.Size = New System.Drawing.Size(551, 28)
        Me.ProgressBarAP.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ButtonAttachAP)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.TextSubjectAP)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.TextLibraryAP)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.TextiSeriesAP)
        Me.GroupBox6.Controls.Add(Me.CheckSSLAP)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.TextReplyToEmailAP)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.TextSMTPPasswordAP)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.TextSMTPUsernameAP)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.TextSMTPPortAP)
        Me.GroupBox6.Controls.Add(Me.TextSMTPServerAP)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.ButtonBrowseAP)
        Me.GroupBox6.Controls.Add(Me.TextProcessFolderAP)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 7)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.GroupBox6.Size = New System.Drawing.Size(583, 399)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Setup"
        '
        'ButtonAttachAP
        '
        Me.ButtonAttachAP.Location = New System.Drawing.Point(464, 151)
        Me.ButtonAttachAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonAttachAP.Name = "ButtonAttachAP"
        Me.ButtonAttachAP.Size = New System.Drawing.Size(100, 28)
        Me.ButtonAttachAP.TabIndex = 21
        Me.ButtonAttachAP.Text = "&Attach..."
        Me.ButtonAttachAP.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 289)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 17)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Subject Line"
        '
        'TextSubjectAP
        '
        Me.TextSubjectAP.Location = New System.Drawing.Point(16, 309)
        Me.TextSubjectAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSubjectAP.Name = "TextSubjectAP"
        Me.TextSubjectAP.Size = New System.Drawing.Size(441, 22)
        Me.TextSubjectAP.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(281, 182)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 17)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Library"
        '
        'TextLibraryAP
        '
        Me.TextLibraryAP.Location = New System.Drawing.Point(281, 202)
        Me.TextLibraryAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextLibraryAP.Name = "TextLibraryAP"
        Me.TextLibraryAP.Size = New System.Drawing.Size(123, 22)
        Me.TextLibraryAP.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 182)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 17)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "iSeries IP / URL"
        '
        'TextiSeriesAP
        '
        Me.TextiSeriesAP.Location = New System.Drawing.Point(16, 202)
        Me.TextiSeriesAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextiSeriesAP.Name = "TextiSeriesAP"
        Me.TextiSeriesAP.Size = New System.Drawing.Size(256, 22)
        Me.TextiSeriesAP.TabIndex = 13
        '
        'CheckSSLAP
        '
        Me.CheckSSLAP.AutoSize = True
        Me.CheckSSLAP.Location = New System.Drawing.Point(473, 108)
        Me.CheckSSLAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckSSLAP.Name = "CheckSSLAP"
        Me.CheckSSLAP.Size = New System.Drawing.Size(85, 21)
        Me.CheckSSLAP.TabIndex = 7
        Me.CheckSSLAP.Text = "Use SSL"
        Me.CheckSSLAP.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 241)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(155, 17)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Reply-to Email Address"
        '
        'TextReplyToEmailAP
        '
        Me.TextReplyToEmailAP.Location = New System.Drawing.Point(16, 261)
        Me.TextReplyToEmailAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextReplyToEmailAP.Name = "TextReplyToEmailAP"
        Me.TextReplyToEmailAP.Size = New System.Drawing.Size(388, 22)
        Me.TextReplyToEmailAP.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(281, 134)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 17)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Password"
        '
        'TextSMTPPasswordAP
        '
        Me.TextSMTPPasswordAP.Location = New System.Drawing.Point(281, 154)
        Me.TextSMTPPasswordAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPPasswordAP.Name = "TextSMTPPasswordAP"
        Me.TextSMTPPasswordAP.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextSMTPPasswordAP.Size = New System.Drawing.Size(123, 22)
        Me.TextSMTPPasswordAP.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 134)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(175, 17)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Username / Email Address"
        '
        'TextSMTPUsernameAP
        '
        Me.TextSMTPUsernameAP.Location = New System.Drawing.Point(16, 154)
        Me.TextSMTPUsernameAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPUsernameAP.Name = "TextSMTPUsernameAP"
        Me.TextSMTPUsernameAP.Size = New System.Drawing.Size(256, 22)
        Me.TextSMTPUsernameAP.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(413, 86)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 17)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Port"
        '
        'TextSMTPPortAP
        '
        Me.TextSMTPPortAP.Location = New System.Drawing.Point(413, 106)
        Me.TextSMTPPortAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPPortAP.Name = "TextSMTPPortAP"
        Me.TextSMTPPortAP.Size = New System.Drawing.Size(44, 22)
        Me.TextSMTPPortAP.TabIndex = 6
        Me.TextSMTPPortAP.Text = "25"
        Me.TextSMTPPortAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextSMTPServerAP
        '
        Me.TextSMTPServerAP.Location = New System.Drawing.Point(16, 106)
        Me.TextSMTPServerAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextSMTPServerAP.Name = "TextSMTPServerAP"
        Me.TextSMTPServerAP.Size = New System.Drawing.Size(388, 22)
        Me.TextSMTPServerAP.TabIndex = 4
        Me.TextSMTPServerAP.Text = "smtp.example.com"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 86)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(167, 17)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "SMTP Server (IP or URL)"
        '
        'ButtonBrowseAP
        '
        Me.ButtonBrowseAP.Location = New System.Drawing.Point(467, 44)
        Me.ButtonBrowseAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonBrowseAP.Name = "ButtonBrowseAP"
        Me.ButtonBrowseAP.Size = New System.Drawing.Size(100, 28)
        Me.ButtonBrowseAP.TabIndex = 2
        Me.ButtonBrowseAP.Text = "&Browse..."
        Me.ButtonBrowseAP.UseVisualStyleBackColor = True
        '
        'TextProcessFolderAP
        '
        Me.TextProcessFolderAP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextProcessFolderAP.Location = New System.Drawing.Point(16, 47)
        Me.TextProcessFolderAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextProcessFolderAP.Name = "TextProcessFolderAP"
        Me.TextProcessFolderAP.ReadOnly = True
        Me.TextProcessFolderAP.Size = New System.Drawing.Size(441, 22)
        Me.TextProcessFolderAP.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 27)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(122, 17)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Processing Folder"
        '
        'Files
        '
        Me.Files.DataSetName = "NewDataSet"
        Me.Files.Tables.AddRange(New System.Data.DataTable() {Me.Attachments})
        '
        'Attachments
        '
        Me.Attachments.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1})
        Me.Attachments.TableName = "Attachments"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Filename"
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 690)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "MainForm2"
        Me.Text = "AldeRia Mailer"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Files, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Attachments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RadioDeleteFiles As System.Windows.Forms.RadioButton
    Friend WithEvents TextSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents RadioSave As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckTestRun As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonGoPR As System.Windows.Forms.Button
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextLibrary As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextiSeries As System.Windows.Forms.TextBox
    Friend WithEvents CheckUseSSL As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextReplyToEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextSMTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextSMTPUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents TextSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents TextProcessFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RadioDeleteFilesAP As System.Windows.Forms.RadioButton
    Friend WithEvents TextSaveFolderAP As System.Windows.Forms.TextBox
    Friend WithEvents RadioSaveAP As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckTestRunAP As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonGOAP As System.Windows.Forms.Button
    Friend WithEvents LabelStatusAP As System.Windows.Forms.Label
    Friend WithEvents ProgressBarAP As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextSubjectAP As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextLibraryAP As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextiSeriesAP As System.Windows.Forms.TextBox
    Friend WithEvents CheckSSLAP As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextReplyToEmailAP As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextSMTPPasswordAP As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextSMTPUsernameAP As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextSMTPPortAP As System.Windows.Forms.TextBox
    Friend WithEvents TextSMTPServerAP As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowseAP As System.Windows.Forms.Button
    Friend WithEvents TextProcessFolderAP As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButtonAttach As System.Windows.Forms.Button
    Friend WithEvents ButtonAttachAP As System.Windows.Forms.Button
    Friend WithEvents Files As System.Data.DataSet
    Friend WithEvents Attachments As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn

End Class
