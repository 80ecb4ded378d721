Partial Class Properties
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Properties_TabControl = New System.Windows.Forms.TabControl()
        Me.TP_JobName = New System.Windows.Forms.TabPage()
        Me.Lbl_JobName = New System.Windows.Forms.Label()
        Me.Txt_JobName = New System.Windows.Forms.TextBox()
        Me.TP_Source = New System.Windows.Forms.TabPage()
        Me.CB_SrcType = New System.Windows.Forms.ComboBox()
        Me.Lbl_SrcType = New System.Windows.Forms.Label()
        Me.Panel_SrcFile = New System.Windows.Forms.Panel()
        Me.BTN_SrcFile_Change = New System.Windows.Forms.Button()
        Me.Txt_SrcFile_Filename = New System.Windows.Forms.TextBox()
        Me.Lbl_SrcFile_Filename = New System.Windows.Forms.Label()
        Me.Lbl_SrcFile = New System.Windows.Forms.Label()
        Me.Panel_SrcNF = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_SrcNF_Path = New System.Windows.Forms.TextBox()
        Me.Lbl_SrcNF = New System.Windows.Forms.Label()
        Me.Panel_SrcLF = New System.Windows.Forms.Panel()
        Me.Lbl_SrcLF_Path = New System.Windows.Forms.Label()
        Me.Txt_SrcLF_Path = New System.Windows.Forms.TextBox()
        Me.BTN_SrcLF_Change = New System.Windows.Forms.Button()
        Me.Lbl_SrcLF = New System.Windows.Forms.Label()
        Me.TP_Des = New System.Windows.Forms.TabPage()
        Me.CB_DesType = New System.Windows.Forms.ComboBox()
        Me.Lbl_DesType = New System.Windows.Forms.Label()
        Me.Panel_DesRD = New System.Windows.Forms.Panel()
        Me.Chk_DesRD_NewFolder = New System.Windows.Forms.CheckBox()
        Me.CB_DesRD_Drive = New System.Windows.Forms.ComboBox()
        Me.CB_DesRD_Folders = New System.Windows.Forms.ComboBox()
        Me.Txt_DesRD_NewFolder = New System.Windows.Forms.TextBox()
        Me.Lbl_DesRD_DrvFld = New System.Windows.Forms.Label()
        Me.Lbl_DesRD = New System.Windows.Forms.Label()
        Me.Panel_DesNF = New System.Windows.Forms.Panel()
        Me.Txt_DesNF_PW = New System.Windows.Forms.TextBox()
        Me.Txt_DesNF_User = New System.Windows.Forms.TextBox()
        Me.Txt_DesNF_Domain = New System.Windows.Forms.TextBox()
        Me.Lbl_DefNF_PW = New System.Windows.Forms.Label()
        Me.Lbl_DefNF_User = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_DefNF_Domain = New System.Windows.Forms.Label()
        Me.Lbl_DefNF_Path = New System.Windows.Forms.Label()
        Me.Txt_DesNF_Path = New System.Windows.Forms.TextBox()
        Me.Lbl_DesNF = New System.Windows.Forms.Label()
        Me.Panel_DesLF = New System.Windows.Forms.Panel()
        Me.Txt_DesLF_Path = New System.Windows.Forms.TextBox()
        Me.Lbl_DesLF = New System.Windows.Forms.Label()
        Me.BTN_DesLF_Browse = New System.Windows.Forms.Button()
        Me.Panel_DesRS = New System.Windows.Forms.Panel()
        Me.Txt_DesRS_PW = New System.Windows.Forms.TextBox()
        Me.BTN_DesRS_test = New System.Windows.Forms.Button()
        Me.Txt_DesRS_UN = New System.Windows.Forms.TextBox()
        Me.Txt_DesRS_Dir = New System.Windows.Forms.TextBox()
        Me.Txt_DesRS_Host = New System.Windows.Forms.TextBox()
        Me.Lbl_DesRS_PW = New System.Windows.Forms.Label()
        Me.Lbl_DesRS_Dir = New System.Windows.Forms.Label()
        Me.Lbl_DesRS_UN = New System.Windows.Forms.Label()
        Me.Lbl_DesRS_Host = New System.Windows.Forms.Label()
        Me.Lbl_DesRS = New System.Windows.Forms.Label()
        Me.TP_Schedule = New System.Windows.Forms.TabPage()
        Me.Panel_Sch_DateTime = New System.Windows.Forms.Panel()
        Me.Lbl_Sch_Time = New System.Windows.Forms.Label()
        Me.Lbl_Sch_Date = New System.Windows.Forms.Label()
        Me.Txt_Sch_DD = New System.Windows.Forms.TextBox()
        Me.BTN_Sch_Cal = New System.Windows.Forms.Button()
        Me.Txt_Sch_MM = New System.Windows.Forms.TextBox()
        Me.DTPicker_Sch = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Sch_YYYY = New System.Windows.Forms.TextBox()
        Me.Lbl_Sch_hhmm = New System.Windows.Forms.Label()
        Me.Lbl_Sch_DDMMYYYY = New System.Windows.Forms.Label()
        Me.CB_Sch_mm = New System.Windows.Forms.ComboBox()
        Me.CB_Sch_hh = New System.Windows.Forms.ComboBox()
        Me.Panel_Sch_Occur = New System.Windows.Forms.Panel()
        Me.RB_Sch_Monthly = New System.Windows.Forms.RadioButton()
        Me.RB_Sch_Weekly = New System.Windows.Forms.RadioButton()
        Me.RB_Sch_Hourly = New System.Windows.Forms.RadioButton()
        Me.RB_Sch_Daily = New System.Windows.Forms.RadioButton()
        Me.Lbl_Sch_DateTime = New System.Windows.Forms.Label()
        Me.Lbl_Sch_Occur = New System.Windows.Forms.Label()
        Me.TP_Notification = New System.Windows.Forms.TabPage()
        Me.lbl_Email_Message = New System.Windows.Forms.Label()
        Me.RB_Not_Enable = New System.Windows.Forms.RadioButton()
        Me.RB_Not_Disable = New System.Windows.Forms.RadioButton()
        Me.BTN_Not_TestMail = New System.Windows.Forms.Button()
        Me.BTN_Not_Save = New System.Windows.Forms.Button()
        Me.txt_Not_UN = New System.Windows.Forms.TextBox()
        Me.txt_Not_PW = New System.Windows.Forms.TextBox()
        Me.txt_Not_SMTP = New System.Windows.Forms.TextBox()
        Me.txt_Not_Recipient = New System.Windows.Forms.TextBox()
        Me.txt_Not_Sender = New System.Windows.Forms.TextBox()
        Me.CHK_Not_Auth = New System.Windows.Forms.CheckBox()
        Me.lbl_Not_PW = New System.Windows.Forms.Label()
        Me.lbl_Not_UN = New System.Windows.Forms.Label()
        Me.lbl_Not_SMTP = New System.Windows.Forms.Label()
        Me.lbl_Not_Recipient = New System.Windows.Forms.Label()
        Me.lbl_Not_Sender = New System.Windows.Forms.Label()
        Me.TP_Others = New System.Windows.Forms.TabPage()
        Me.RB_VSSNone = New System.Windows.Forms.RadioButton()
        Me.CHK_Owner = New System.Windows.Forms.CheckBox()
        Me.CHK_Group = New System.Windows.Forms.CheckBox()
        Me.CHK_Permission = New System.Windows.Forms.CheckBox()
        Me.LBL_RsyncCommands = New System.Windows.Forms.Label()
        Me.Lbl_ShadowCopy = New System.Windows.Forms.Label()
        Me.RB_AlphaShadowVSS = New System.Windows.Forms.RadioButton()
        Me.RB_MicrosoftVSS = New System.Windows.Forms.RadioButton()
        Me.TP_Summary = New System.Windows.Forms.TabPage()
        Me.Txt_Sum_STTime = New System.Windows.Forms.TextBox()
        Me.Txt_Sum_STDate = New System.Windows.Forms.TextBox()
        Me.Txt_Sum_Occur = New System.Windows.Forms.TextBox()
        Me.Txt_Sum_Des = New System.Windows.Forms.TextBox()
        Me.Txt_Sum_DesType = New System.Windows.Forms.TextBox()
        Me.Txt_Sum_Src = New System.Windows.Forms.TextBox()
        Me.Txt_Sum_SrcType = New System.Windows.Forms.TextBox()
        Me.Txt_Sum_JobName = New System.Windows.Forms.TextBox()
        Me.Lbl_Sum_STTime = New System.Windows.Forms.Label()
        Me.Lbl_Sum_SourceType = New System.Windows.Forms.Label()
        Me.Lbl_Sum_Source = New System.Windows.Forms.Label()
        Me.Lbl_Sum_DesType = New System.Windows.Forms.Label()
        Me.Lbl_Sum_Des = New System.Windows.Forms.Label()
        Me.Lbl_Sum_Occur = New System.Windows.Forms.Label()
        Me.Lbl_Sum_STDate = New System.Windows.Forms.Label()
        Me.Lbl_Sum_JobName = New System.Windows.Forms.Label()
        Me.Lbl_Message = New System.Windows.Forms.Label()
        Me.BTN_Apply = New System.Windows.Forms.Button()
        Me.BTN_Cancel = New System.Windows.Forms.Button()
        Me.Properties_TabControl.SuspendLayout()
        Me.TP_JobName.SuspendLayout()
        Me.TP_Source.SuspendLayout()
        Me.Panel_SrcFile.SuspendLayout()
        Me.Panel_SrcNF.SuspendLayout()
        Me.Panel_SrcLF.SuspendLayout()
        Me.TP_Des.SuspendLayout()
        Me.Panel_DesRD.SuspendLayout()
        Me.Panel_DesNF.SuspendLayout()
        Me.Panel_DesLF.SuspendLayout()
        Me.Panel_DesRS.SuspendLayout()
        Me.TP_Schedule.SuspendLayout()
        Me.Panel_Sch_DateTime.SuspendLayout()
        Me.Panel_Sch_Occur.SuspendLayout()
        Me.TP_Notification.SuspendLayout()
        Me.TP_Others.SuspendLayout()
        Me.TP_Summary.SuspendLayout()
        Me.SuspendLayout()
        '
        'Properties_TabControl
        '
        Me.Properties_TabControl.Controls.Add(Me.TP_JobName)
        Me.Properties_TabControl.Controls.Add(Me.TP_Source)
        Me.Properties_TabControl.Controls.Add(Me.TP_Des)
        Me.Properties_TabControl.Controls.Add(Me.TP_Schedule)
        Me.Properties_TabControl.Controls.Add(Me.TP_Notification)
        Me.Properties_TabControl.Controls.Add(Me.TP_Others)
        Me.Properties_TabControl.Controls.Add(Me.TP_Summary)
        Me.Properties_TabControl.Location = New System.Drawing.Point(5, 7)
        Me.Properties_TabControl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Properties_TabControl.Name = "Properties_TabControl"
        Me.Properties_TabControl.SelectedIndex = 0
        Me.Properties_TabControl.Size = New System.Drawing.Size(503, 416)
        Me.Properties_TabControl.TabIndex = 0
        '
        'TP_JobName
        '
        Me.TP_JobName.Controls.Add(Me.Lbl_JobName)
        Me.TP_JobName.Controls.Add(Me.Txt_JobName)
        Me.TP_JobName.Location = New System.Drawing.Point(4, 25)
        Me.TP_JobName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TP_JobName.Name = "TP_JobName"
        Me.TP_JobName.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TP_JobName.Size = New System.Drawing.Size(495, 387)
        Me.TP_JobName.TabIndex = 1
        Me.TP_JobName.Text = "Job Name"
        Me.TP_JobName.UseVisualStyleBackColor = True
        '
        'Lbl_JobName
        '
        Me.Lbl_JobName.AutoSize = True
        Me.Lbl_JobName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_JobName.Location = New System.Drawing.Point(73, 91)
        Me.Lbl_JobName.Name = "Lbl_JobName"
        Me.Lbl_JobName.Size = New System.Drawing.Size(93, 19)
        Me.Lbl_JobName.TabIndex = 1
        Me.Lbl_JobName.Text = "JOB NAME"
        '
        'Txt_JobName
        '
        Me.Txt_JobName.Location = New System.Drawing.Point(76, 114)
        Me.Txt_JobName.Name = "Txt_JobName"
        Me.Txt_JobName.Size = New System.Drawing.Size(359, 22)
        Me.Txt_JobName.TabIndex = 0
        '
        'TP_Source
        '
        Me.TP_Source.Controls.Add(Me.CB_SrcType)
        Me.TP_Source.Controls.Add(Me.Lbl_SrcType)
        Me.TP_Source.Controls.Add(Me.Panel_SrcFile)
        Me.TP_Source.Controls.Add(Me.Panel_SrcNF)
        Me.TP_Source.Controls.Add(Me.Panel_SrcLF)
        Me.TP_Source.Location = New System.Drawing.Point(4, 25)
        Me.TP_Source.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TP_Source.Name = "TP_Source"
        Me.TP_Source.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TP_Source.Size = New System.Drawing.Size(495, 387)
        Me.TP_Source.TabIndex = 0
        Me.TP_Source.Text = "Source"
        Me.TP_Source.UseVisualStyleBackColor = True
        '
        'CB_SrcType
        '
        Me.CB_SrcType.FormattingEnabled = True
        Me.CB_SrcType.Items.AddRange(New Object() {"File", "Local Folder", "Network Folder"})
        Me.CB_SrcType.Location = New System.Drawing.Point(50, 58)
        Me.CB_SrcType.Name = "CB_SrcType"
        Me.CB_SrcType.Size = New System.Drawing.Size(398, 24)
        Me.CB_SrcType.TabIndex = 4
        '
        'Lbl_SrcType
        '
        Me.Lbl_SrcType.AutoSize = True
        Me.Lbl_SrcType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SrcType.Location = New System.Drawing.Point(45, 35)
        Me.Lbl_SrcType.Name = "Lbl_SrcType"
        Me.Lbl_SrcType.Size = New System.Drawing.Size(125, 19)
        Me.Lbl_SrcType.TabIndex = 3
        Me.Lbl_SrcType.Text = "SOURCE TYPE"
        '
        'Panel_SrcFile
        '
        Me.Panel_SrcFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SrcFile.Controls.Add(Me.BTN_SrcFile_Change)
        Me.Panel_SrcFile.Controls.Add(Me.Txt_SrcFile_Filename)
        Me.Panel_SrcFile.Controls.Add(Me.Lbl_SrcFile_Filename)
        Me.Panel_SrcFile.Controls.Add(Me.Lbl_SrcFile)
        Me.Panel_SrcFile.Location = New System.Drawing.Point(50, 95)
        Me.Panel_SrcFile.Name = "Panel_SrcFile"
        Me.Panel_SrcFile.Size = New System.Drawing.Size(397, 186)
        Me.Panel_SrcFile.TabIndex = 6
        '
        'BTN_SrcFile_Change
        '
        Me.BTN_SrcFile_Change.Location = New System.Drawing.Point(297, 102)
        Me.BTN_SrcFile_Change.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_SrcFile_Change.Name = "BTN_SrcFile_Change"
        Me.BTN_SrcFile_Change.Size = New System.Drawing.Size(83, 27)
        Me.BTN_SrcFile_Change.TabIndex = 5
        Me.BTN_SrcFile_Change.Text = "Change"
        Me.BTN_SrcFile_Change.UseVisualStyleBackColor = True
        '
        'Txt_SrcFile_Filename
        '
        Me.Txt_SrcFile_Filename.Location = New System.Drawing.Point(15, 73)
        Me.Txt_SrcFile_Filename.Name = "Txt_SrcFile_Filename"
        Me.Txt_SrcFile_Filename.ReadOnly = True
        Me.Txt_SrcFile_Filename.Size = New System.Drawing.Size(365, 22)
        Me.Txt_SrcFile_Filename.TabIndex = 4
        '
        'Lbl_SrcFile_Filename
        '
        Me.Lbl_SrcFile_Filename.AutoSize = True
        Me.Lbl_SrcFile_Filename.Location = New System.Drawing.Point(12, 54)
        Me.Lbl_SrcFile_Filename.Name = "Lbl_SrcFile_Filename"
        Me.Lbl_SrcFile_Filename.Size = New System.Drawing.Size(61, 16)
        Me.Lbl_SrcFile_Filename.TabIndex = 3
        Me.Lbl_SrcFile_Filename.Text = "Filename"
        '
        'Lbl_SrcFile
        '
        Me.Lbl_SrcFile.AutoSize = True
        Me.Lbl_SrcFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SrcFile.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_SrcFile.Name = "Lbl_SrcFile"
        Me.Lbl_SrcFile.Size = New System.Drawing.Size(32, 16)
        Me.Lbl_SrcFile.TabIndex = 3
        Me.Lbl_SrcFile.Text = "File"
        '
        'Panel_SrcNF
        '
        Me.Panel_SrcNF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SrcNF.Controls.Add(Me.Label1)
        Me.Panel_SrcNF.Controls.Add(Me.Txt_SrcNF_Path)
        Me.Panel_SrcNF.Controls.Add(Me.Lbl_SrcNF)
        Me.Panel_SrcNF.Location = New System.Drawing.Point(50, 95)
        Me.Panel_SrcNF.Name = "Panel_SrcNF"
        Me.Panel_SrcNF.Size = New System.Drawing.Size(397, 186)
        Me.Panel_SrcNF.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Network Path"
        '
        'Txt_SrcNF_Path
        '
        Me.Txt_SrcNF_Path.Location = New System.Drawing.Point(15, 73)
        Me.Txt_SrcNF_Path.Name = "Txt_SrcNF_Path"
        Me.Txt_SrcNF_Path.Size = New System.Drawing.Size(365, 22)
        Me.Txt_SrcNF_Path.TabIndex = 6
        '
        'Lbl_SrcNF
        '
        Me.Lbl_SrcNF.AutoSize = True
        Me.Lbl_SrcNF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SrcNF.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_SrcNF.Name = "Lbl_SrcNF"
        Me.Lbl_SrcNF.Size = New System.Drawing.Size(105, 16)
        Me.Lbl_SrcNF.TabIndex = 3
        Me.Lbl_SrcNF.Text = "Network Folder"
        '
        'Panel_SrcLF
        '
        Me.Panel_SrcLF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SrcLF.Controls.Add(Me.Lbl_SrcLF_Path)
        Me.Panel_SrcLF.Controls.Add(Me.Txt_SrcLF_Path)
        Me.Panel_SrcLF.Controls.Add(Me.BTN_SrcLF_Change)
        Me.Panel_SrcLF.Controls.Add(Me.Lbl_SrcLF)
        Me.Panel_SrcLF.Location = New System.Drawing.Point(50, 95)
        Me.Panel_SrcLF.Name = "Panel_SrcLF"
        Me.Panel_SrcLF.Size = New System.Drawing.Size(397, 186)
        Me.Panel_SrcLF.TabIndex = 5
        '
        'Lbl_SrcLF_Path
        '
        Me.Lbl_SrcLF_Path.AutoSize = True
        Me.Lbl_SrcLF_Path.Location = New System.Drawing.Point(12, 54)
        Me.Lbl_SrcLF_Path.Name = "Lbl_SrcLF_Path"
        Me.Lbl_SrcLF_Path.Size = New System.Drawing.Size(35, 16)
        Me.Lbl_SrcLF_Path.TabIndex = 5
        Me.Lbl_SrcLF_Path.Text = "Path"
        '
        'Txt_SrcLF_Path
        '
        Me.Txt_SrcLF_Path.Location = New System.Drawing.Point(15, 73)
        Me.Txt_SrcLF_Path.Name = "Txt_SrcLF_Path"
        Me.Txt_SrcLF_Path.ReadOnly = True
        Me.Txt_SrcLF_Path.Size = New System.Drawing.Size(365, 22)
        Me.Txt_SrcLF_Path.TabIndex = 4
        '
        'BTN_SrcLF_Change
        '
        Me.BTN_SrcLF_Change.Location = New System.Drawing.Point(297, 102)
        Me.BTN_SrcLF_Change.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_SrcLF_Change.Name = "BTN_SrcLF_Change"
        Me.BTN_SrcLF_Change.Size = New System.Drawing.Size(83, 27)
        Me.BTN_SrcLF_Change.TabIndex = 1
        Me.BTN_SrcLF_Change.Text = "Change"
        Me.BTN_SrcLF_Change.UseVisualStyleBackColor = True
        '
        'Lbl_SrcLF
        '
        Me.Lbl_SrcLF.AutoSize = True
        Me.Lbl_SrcLF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SrcLF.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_SrcLF.Name = "Lbl_SrcLF"
        Me.Lbl_SrcLF.Size = New System.Drawing.Size(88, 16)
        Me.Lbl_SrcLF.TabIndex = 3
        Me.Lbl_SrcLF.Text = "Local Folder"
        '
        'TP_Des
        '
        Me.TP_Des.Controls.Add(Me.CB_DesType)
        Me.TP_Des.Controls.Add(Me.Lbl_DesType)
        Me.TP_Des.Controls.Add(Me.Panel_DesRD)
        Me.TP_Des.Controls.Add(Me.Panel_DesNF)
        Me.TP_Des.Controls.Add(Me.Panel_DesLF)
        Me.TP_Des.Controls.Add(Me.Panel_DesRS)
        Me.TP_Des.Location = New System.Drawing.Point(4, 25)
        Me.TP_Des.Name = "TP_Des"
        Me.TP_Des.Size = New System.Drawing.Size(495, 387)
        Me.TP_Des.TabIndex = 2
        Me.TP_Des.Text = "Destination"
        Me.TP_Des.UseVisualStyleBackColor = True
        '
        'CB_DesType
        '
        Me.CB_DesType.FormattingEnabled = True
        Me.CB_DesType.Items.AddRange(New Object() {"Local Folder", "Network Folder", "Rsync Server", "Removable Storage"})
        Me.CB_DesType.Location = New System.Drawing.Point(50, 58)
        Me.CB_DesType.Name = "CB_DesType"
        Me.CB_DesType.Size = New System.Drawing.Size(398, 24)
        Me.CB_DesType.TabIndex = 6
        '
        'Lbl_DesType
        '
        Me.Lbl_DesType.AutoSize = True
        Me.Lbl_DesType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DesType.Location = New System.Drawing.Point(45, 35)
        Me.Lbl_DesType.Name = "Lbl_DesType"
        Me.Lbl_DesType.Size = New System.Drawing.Size(163, 19)
        Me.Lbl_DesType.TabIndex = 5
        Me.Lbl_DesType.Text = "DESTINATION TYPE"
        '
        'Panel_DesRD
        '
        Me.Panel_DesRD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DesRD.Controls.Add(Me.Chk_DesRD_NewFolder)
        Me.Panel_DesRD.Controls.Add(Me.CB_DesRD_Drive)
        Me.Panel_DesRD.Controls.Add(Me.CB_DesRD_Folders)
        Me.Panel_DesRD.Controls.Add(Me.Txt_DesRD_NewFolder)
        Me.Panel_DesRD.Controls.Add(Me.Lbl_DesRD_DrvFld)
        Me.Panel_DesRD.Controls.Add(Me.Lbl_DesRD)
        Me.Panel_DesRD.Location = New System.Drawing.Point(50, 95)
        Me.Panel_DesRD.Name = "Panel_DesRD"
        Me.Panel_DesRD.Size = New System.Drawing.Size(397, 186)
        Me.Panel_DesRD.TabIndex = 7
        '
        'Chk_DesRD_NewFolder
        '
        Me.Chk_DesRD_NewFolder.AutoSize = True
        Me.Chk_DesRD_NewFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_DesRD_NewFolder.ForeColor = System.Drawing.Color.Black
        Me.Chk_DesRD_NewFolder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chk_DesRD_NewFolder.Location = New System.Drawing.Point(120, 112)
        Me.Chk_DesRD_NewFolder.Name = "Chk_DesRD_NewFolder"
        Me.Chk_DesRD_NewFolder.Size = New System.Drawing.Size(92, 20)
        Me.Chk_DesRD_NewFolder.TabIndex = 7
        Me.Chk_DesRD_NewFolder.Text = "New Folder"
        Me.Chk_DesRD_NewFolder.UseVisualStyleBackColor = True
        '
        'CB_DesRD_Drive
        '
        Me.CB_DesRD_Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_DesRD_Drive.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DesRD_Drive.ForeColor = System.Drawing.Color.Black
        Me.CB_DesRD_Drive.FormattingEnabled = True
        Me.CB_DesRD_Drive.Location = New System.Drawing.Point(127, 67)
        Me.CB_DesRD_Drive.Name = "CB_DesRD_Drive"
        Me.CB_DesRD_Drive.Size = New System.Drawing.Size(85, 24)
        Me.CB_DesRD_Drive.TabIndex = 5
        '
        'CB_DesRD_Folders
        '
        Me.CB_DesRD_Folders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_DesRD_Folders.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_DesRD_Folders.ForeColor = System.Drawing.Color.Black
        Me.CB_DesRD_Folders.FormattingEnabled = True
        Me.CB_DesRD_Folders.Location = New System.Drawing.Point(220, 67)
        Me.CB_DesRD_Folders.Name = "CB_DesRD_Folders"
        Me.CB_DesRD_Folders.Size = New System.Drawing.Size(155, 24)
        Me.CB_DesRD_Folders.TabIndex = 6
        '
        'Txt_DesRD_NewFolder
        '
        Me.Txt_DesRD_NewFolder.Enabled = False
        Me.Txt_DesRD_NewFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_DesRD_NewFolder.ForeColor = System.Drawing.Color.Black
        Me.Txt_DesRD_NewFolder.Location = New System.Drawing.Point(220, 110)
        Me.Txt_DesRD_NewFolder.Name = "Txt_DesRD_NewFolder"
        Me.Txt_DesRD_NewFolder.Size = New System.Drawing.Size(155, 22)
        Me.Txt_DesRD_NewFolder.TabIndex = 8
        '
        'Lbl_DesRD_DrvFld
        '
        Me.Lbl_DesRD_DrvFld.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_DesRD_DrvFld.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DesRD_DrvFld.ForeColor = System.Drawing.Color.Black
        Me.Lbl_DesRD_DrvFld.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Lbl_DesRD_DrvFld.Location = New System.Drawing.Point(19, 68)
        Me.Lbl_DesRD_DrvFld.Name = "Lbl_DesRD_DrvFld"
        Me.Lbl_DesRD_DrvFld.Size = New System.Drawing.Size(91, 22)
        Me.Lbl_DesRD_DrvFld.TabIndex = 9
        Me.Lbl_DesRD_DrvFld.Text = "Drive / Folder"
        Me.Lbl_DesRD_DrvFld.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_DesRD
        '
        Me.Lbl_DesRD.AutoSize = True
        Me.Lbl_DesRD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DesRD.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_DesRD.Name = "Lbl_DesRD"
        Me.Lbl_DesRD.Size = New System.Drawing.Size(159, 19)
        Me.Lbl_DesRD.TabIndex = 4
        Me.Lbl_DesRD.Text = "Removable Storage"
        '
        'Panel_DesNF
        '
        Me.Panel_DesNF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DesNF.Controls.Add(Me.Txt_DesNF_PW)
        Me.Panel_DesNF.Controls.Add(Me.Txt_DesNF_User)
        Me.Panel_DesNF.Controls.Add(Me.Txt_DesNF_Domain)
        Me.Panel_DesNF.Controls.Add(Me.Lbl_DefNF_PW)
        Me.Panel_DesNF.Controls.Add(Me.Lbl_DefNF_User)
        Me.Panel_DesNF.Controls.Add(Me.Label5)
        Me.Panel_DesNF.Controls.Add(Me.Lbl_DefNF_Domain)
        Me.Panel_DesNF.Controls.Add(Me.Lbl_DefNF_Path)
        Me.Panel_DesNF.Controls.Add(Me.Txt_DesNF_Path)
        Me.Panel_DesNF.Controls.Add(Me.Lbl_DesNF)
        Me.Panel_DesNF.Location = New System.Drawing.Point(50, 95)
        Me.Panel_DesNF.Name = "Panel_DesNF"
        Me.Panel_DesNF.Size = New System.Drawing.Size(397, 186)
        Me.Panel_DesNF.TabIndex = 7
        '
        'Txt_DesNF_PW
        '
        Me.Txt_DesNF_PW.Location = New System.Drawing.Point(163, 146)
        Me.Txt_DesNF_PW.Name = "Txt_DesNF_PW"
        Me.Txt_DesNF_PW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_DesNF_PW.Size = New System.Drawing.Size(206, 22)
        Me.Txt_DesNF_PW.TabIndex = 3
        '
        'Txt_DesNF_User
        '
        Me.Txt_DesNF_User.Location = New System.Drawing.Point(163, 118)
        Me.Txt_DesNF_User.Name = "Txt_DesNF_User"
        Me.Txt_DesNF_User.Size = New System.Drawing.Size(206, 22)
        Me.Txt_DesNF_User.TabIndex = 2
        '
        'Txt_DesNF_Domain
        '
        Me.Txt_DesNF_Domain.Location = New System.Drawing.Point(164, 89)
        Me.Txt_DesNF_Domain.Name = "Txt_DesNF_Domain"
        Me.Txt_DesNF_Domain.Size = New System.Drawing.Size(206, 22)
        Me.Txt_DesNF_Domain.TabIndex = 1
        '
        'Lbl_DefNF_PW
        '
        Me.Lbl_DefNF_PW.AutoSize = True
        Me.Lbl_DefNF_PW.Location = New System.Drawing.Point(40, 149)
        Me.Lbl_DefNF_PW.Name = "Lbl_DefNF_PW"
        Me.Lbl_DefNF_PW.Size = New System.Drawing.Size(65, 16)
        Me.Lbl_DefNF_PW.TabIndex = 8
        Me.Lbl_DefNF_PW.Text = "Password"
        '
        'Lbl_DefNF_User
        '
        Me.Lbl_DefNF_User.AutoSize = True
        Me.Lbl_DefNF_User.Location = New System.Drawing.Point(38, 121)
        Me.Lbl_DefNF_User.Name = "Lbl_DefNF_User"
        Me.Lbl_DefNF_User.Size = New System.Drawing.Size(67, 16)
        Me.Lbl_DefNF_User.TabIndex = 8
        Me.Lbl_DefNF_User.Text = "Username"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Credential"
        '
        'Lbl_DefNF_Domain
        '
        Me.Lbl_DefNF_Domain.AutoSize = True
        Me.Lbl_DefNF_Domain.Location = New System.Drawing.Point(38, 92)
        Me.Lbl_DefNF_Domain.Name = "Lbl_DefNF_Domain"
        Me.Lbl_DefNF_Domain.Size = New System.Drawing.Size(120, 16)
        Me.Lbl_DefNF_Domain.TabIndex = 8
        Me.Lbl_DefNF_Domain.Text = "Domain / PC Name"
        '
        'Lbl_DefNF_Path
        '
        Me.Lbl_DefNF_Path.AutoSize = True
        Me.Lbl_DefNF_Path.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DefNF_Path.Location = New System.Drawing.Point(16, 39)
        Me.Lbl_DefNF_Path.Name = "Lbl_DefNF_Path"
        Me.Lbl_DefNF_Path.Size = New System.Drawing.Size(37, 16)
        Me.Lbl_DefNF_Path.TabIndex = 8
        Me.Lbl_DefNF_Path.Text = "Path"
        '
        'Txt_DesNF_Path
        '
        Me.Txt_DesNF_Path.Location = New System.Drawing.Point(74, 36)
        Me.Txt_DesNF_Path.Name = "Txt_DesNF_Path"
        Me.Txt_DesNF_Path.Size = New System.Drawing.Size(299, 22)
        Me.Txt_DesNF_Path.TabIndex = 0
        '
        'Lbl_DesNF
        '
        Me.Lbl_DesNF.AutoSize = True
        Me.Lbl_DesNF.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DesNF.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_DesNF.Name = "Lbl_DesNF"
        Me.Lbl_DesNF.Size = New System.Drawing.Size(126, 19)
        Me.Lbl_DesNF.TabIndex = 4
        Me.Lbl_DesNF.Text = "Network Folder"
        '
        'Panel_DesLF
        '
        Me.Panel_DesLF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DesLF.Controls.Add(Me.Txt_DesLF_Path)
        Me.Panel_DesLF.Controls.Add(Me.Lbl_DesLF)
        Me.Panel_DesLF.Controls.Add(Me.BTN_DesLF_Browse)
        Me.Panel_DesLF.Location = New System.Drawing.Point(50, 95)
        Me.Panel_DesLF.Name = "Panel_DesLF"
        Me.Panel_DesLF.Size = New System.Drawing.Size(397, 186)
        Me.Panel_DesLF.TabIndex = 7
        '
        'Txt_DesLF_Path
        '
        Me.Txt_DesLF_Path.Location = New System.Drawing.Point(22, 81)
        Me.Txt_DesLF_Path.Name = "Txt_DesLF_Path"
        Me.Txt_DesLF_Path.ReadOnly = True
        Me.Txt_DesLF_Path.Size = New System.Drawing.Size(292, 22)
        Me.Txt_DesLF_Path.TabIndex = 8
        '
        'Lbl_DesLF
        '
        Me.Lbl_DesLF.AutoSize = True
        Me.Lbl_DesLF.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DesLF.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_DesLF.Name = "Lbl_DesLF"
        Me.Lbl_DesLF.Size = New System.Drawing.Size(104, 19)
        Me.Lbl_DesLF.TabIndex = 4
        Me.Lbl_DesLF.Text = "Local Folder"
        '
        'BTN_DesLF_Browse
        '
        Me.BTN_DesLF_Browse.Location = New System.Drawing.Point(320, 81)
        Me.BTN_DesLF_Browse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_DesLF_Browse.Name = "BTN_DesLF_Browse"
        Me.BTN_DesLF_Browse.Size = New System.Drawing.Size(49, 22)
        Me.BTN_DesLF_Browse.TabIndex = 1
        Me.BTN_DesLF_Browse.Text = "..."
        Me.BTN_DesLF_Browse.UseVisualStyleBackColor = True
        '
        'Panel_DesRS
        '
        Me.Panel_DesRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DesRS.Controls.Add(Me.Txt_DesRS_PW)
        Me.Panel_DesRS.Controls.Add(Me.BTN_DesRS_test)
        Me.Panel_DesRS.Controls.Add(Me.Txt_DesRS_UN)
        Me.Panel_DesRS.Controls.Add(Me.Txt_DesRS_Dir)
        Me.Panel_DesRS.Controls.Add(Me.Txt_DesRS_Host)
        Me.Panel_DesRS.Controls.Add(Me.Lbl_DesRS_PW)
        Me.Panel_DesRS.Controls.Add(Me.Lbl_DesRS_Dir)
        Me.Panel_DesRS.Controls.Add(Me.Lbl_DesRS_UN)
        Me.Panel_DesRS.Controls.Add(Me.Lbl_DesRS_Host)
        Me.Panel_DesRS.Controls.Add(Me.Lbl_DesRS)
        Me.Panel_DesRS.Location = New System.Drawing.Point(50, 95)
        Me.Panel_DesRS.Name = "Panel_DesRS"
        Me.Panel_DesRS.Size = New System.Drawing.Size(397, 186)
        Me.Panel_DesRS.TabIndex = 7
        '
        'Txt_DesRS_PW
        '
        Me.Txt_DesRS_PW.Location = New System.Drawing.Point(186, 115)
        Me.Txt_DesRS_PW.Name = "Txt_DesRS_PW"
        Me.Txt_DesRS_PW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_DesRS_PW.Size = New System.Drawing.Size(184, 22)
        Me.Txt_DesRS_PW.TabIndex = 3
        '
        'BTN_DesRS_test
        '
        Me.BTN_DesRS_test.Location = New System.Drawing.Point(206, 150)
        Me.BTN_DesRS_test.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_DesRS_test.Name = "BTN_DesRS_test"
        Me.BTN_DesRS_test.Size = New System.Drawing.Size(164, 25)
        Me.BTN_DesRS_test.TabIndex = 1
        Me.BTN_DesRS_test.Text = "Test Connection"
        Me.BTN_DesRS_test.UseVisualStyleBackColor = True
        Me.BTN_DesRS_test.Visible = False
        '
        'Txt_DesRS_UN
        '
        Me.Txt_DesRS_UN.Location = New System.Drawing.Point(36, 115)
        Me.Txt_DesRS_UN.Name = "Txt_DesRS_UN"
        Me.Txt_DesRS_UN.Size = New System.Drawing.Size(121, 22)
        Me.Txt_DesRS_UN.TabIndex = 2
        '
        'Txt_DesRS_Dir
        '
        Me.Txt_DesRS_Dir.Location = New System.Drawing.Point(186, 57)
        Me.Txt_DesRS_Dir.Name = "Txt_DesRS_Dir"
        Me.Txt_DesRS_Dir.Size = New System.Drawing.Size(184, 22)
        Me.Txt_DesRS_Dir.TabIndex = 1
        '
        'Txt_DesRS_Host
        '
        Me.Txt_DesRS_Host.Location = New System.Drawing.Point(36, 57)
        Me.Txt_DesRS_Host.Name = "Txt_DesRS_Host"
        Me.Txt_DesRS_Host.Size = New System.Drawing.Size(121, 22)
        Me.Txt_DesRS_Host.TabIndex = 0
        '
        'Lbl_DesRS_PW
        '
        Me.Lbl_DesRS_PW.AutoSize = True
        Me.Lbl_DesRS_PW.Location = New System.Drawing.Point(183, 96)
        Me.Lbl_DesRS_PW.Name = "Lbl_DesRS_PW"
        Me.Lbl_DesRS_PW.Size = New System.Drawing.Size(65, 16)
        Me.Lbl_DesRS_PW.TabIndex = 5
        Me.Lbl_DesRS_PW.Text = "Password"
        '
        'Lbl_DesRS_Dir
        '
        Me.Lbl_DesRS_Dir.AutoSize = True
        Me.Lbl_DesRS_Dir.Location = New System.Drawing.Point(183, 38)
        Me.Lbl_DesRS_Dir.Name = "Lbl_DesRS_Dir"
        Me.Lbl_DesRS_Dir.Size = New System.Drawing.Size(60, 16)
        Me.Lbl_DesRS_Dir.TabIndex = 5
        Me.Lbl_DesRS_Dir.Text = "Directory"
        '
        'Lbl_DesRS_UN
        '
        Me.Lbl_DesRS_UN.AutoSize = True
        Me.Lbl_DesRS_UN.Location = New System.Drawing.Point(33, 96)
        Me.Lbl_DesRS_UN.Name = "Lbl_DesRS_UN"
        Me.Lbl_DesRS_UN.Size = New System.Drawing.Size(67, 16)
        Me.Lbl_DesRS_UN.TabIndex = 5
        Me.Lbl_DesRS_UN.Text = "Username"
        '
        'Lbl_DesRS_Host
        '
        Me.Lbl_DesRS_Host.AutoSize = True
        Me.Lbl_DesRS_Host.Location = New System.Drawing.Point(33, 38)
        Me.Lbl_DesRS_Host.Name = "Lbl_DesRS_Host"
        Me.Lbl_DesRS_Host.Size = New System.Drawing.Size(35, 16)
        Me.Lbl_DesRS_Host.TabIndex = 5
        Me.Lbl_DesRS_Host.Text = "Host"
        '
        'Lbl_DesRS
        '
        Me.Lbl_DesRS.AutoSize = True
        Me.Lbl_DesRS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_DesRS.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_DesRS.Name = "Lbl_DesRS"
        Me.Lbl_DesRS.Size = New System.Drawing.Size(112, 19)
        Me.Lbl_DesRS.TabIndex = 4
        Me.Lbl_DesRS.Text = "Rsync Server"
        '
        'TP_Schedule
        '
        Me.TP_Schedule.Controls.Add(Me.Panel_Sch_DateTime)
        Me.TP_Schedule.Controls.Add(Me.Panel_Sch_Occur)
        Me.TP_Schedule.Controls.Add(Me.Lbl_Sch_DateTime)
        Me.TP_Schedule.Controls.Add(Me.Lbl_Sch_Occur)
        Me.TP_Schedule.Location = New System.Drawing.Point(4, 25)
        Me.TP_Schedule.Name = "TP_Schedule"
        Me.TP_Schedule.Size = New System.Drawing.Size(495, 387)
        Me.TP_Schedule.TabIndex = 3
        Me.TP_Schedule.Text = "Schedule"
        Me.TP_Schedule.UseVisualStyleBackColor = True
        '
        'Panel_Sch_DateTime
        '
        Me.Panel_Sch_DateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Sch_DateTime.Controls.Add(Me.Lbl_Sch_Time)
        Me.Panel_Sch_DateTime.Controls.Add(Me.Lbl_Sch_Date)
        Me.Panel_Sch_DateTime.Controls.Add(Me.Txt_Sch_DD)
        Me.Panel_Sch_DateTime.Controls.Add(Me.BTN_Sch_Cal)
        Me.Panel_Sch_DateTime.Controls.Add(Me.Txt_Sch_MM)
        Me.Panel_Sch_DateTime.Controls.Add(Me.DTPicker_Sch)
        Me.Panel_Sch_DateTime.Controls.Add(Me.Txt_Sch_YYYY)
        Me.Panel_Sch_DateTime.Controls.Add(Me.Lbl_Sch_hhmm)
        Me.Panel_Sch_DateTime.Controls.Add(Me.Lbl_Sch_DDMMYYYY)
        Me.Panel_Sch_DateTime.Controls.Add(Me.CB_Sch_mm)
        Me.Panel_Sch_DateTime.Controls.Add(Me.CB_Sch_hh)
        Me.Panel_Sch_DateTime.Location = New System.Drawing.Point(63, 209)
        Me.Panel_Sch_DateTime.Name = "Panel_Sch_DateTime"
        Me.Panel_Sch_DateTime.Size = New System.Drawing.Size(382, 133)
        Me.Panel_Sch_DateTime.TabIndex = 2
        '
        'Lbl_Sch_Time
        '
        Me.Lbl_Sch_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Sch_Time.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sch_Time.Location = New System.Drawing.Point(38, 79)
        Me.Lbl_Sch_Time.Name = "Lbl_Sch_Time"
        Me.Lbl_Sch_Time.Size = New System.Drawing.Size(80, 20)
        Me.Lbl_Sch_Time.TabIndex = 14
        Me.Lbl_Sch_Time.Text = "Time"
        Me.Lbl_Sch_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sch_Date
        '
        Me.Lbl_Sch_Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Sch_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sch_Date.Location = New System.Drawing.Point(38, 19)
        Me.Lbl_Sch_Date.Name = "Lbl_Sch_Date"
        Me.Lbl_Sch_Date.Size = New System.Drawing.Size(80, 20)
        Me.Lbl_Sch_Date.TabIndex = 12
        Me.Lbl_Sch_Date.Text = "Start Date"
        Me.Lbl_Sch_Date.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt_Sch_DD
        '
        Me.Txt_Sch_DD.Location = New System.Drawing.Point(137, 16)
        Me.Txt_Sch_DD.MaxLength = 2
        Me.Txt_Sch_DD.Name = "Txt_Sch_DD"
        Me.Txt_Sch_DD.Size = New System.Drawing.Size(38, 22)
        Me.Txt_Sch_DD.TabIndex = 24
        '
        'BTN_Sch_Cal
        '
        Me.BTN_Sch_Cal.Location = New System.Drawing.Point(282, 15)
        Me.BTN_Sch_Cal.Name = "BTN_Sch_Cal"
        Me.BTN_Sch_Cal.Size = New System.Drawing.Size(45, 24)
        Me.BTN_Sch_Cal.TabIndex = 11
        Me.BTN_Sch_Cal.Text = "...."
        Me.BTN_Sch_Cal.UseVisualStyleBackColor = True
        '
        'Txt_Sch_MM
        '
        Me.Txt_Sch_MM.Location = New System.Drawing.Point(178, 16)
        Me.Txt_Sch_MM.MaxLength = 2
        Me.Txt_Sch_MM.Name = "Txt_Sch_MM"
        Me.Txt_Sch_MM.Size = New System.Drawing.Size(39, 22)
        Me.Txt_Sch_MM.TabIndex = 22
        '
        'DTPicker_Sch
        '
        Me.DTPicker_Sch.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPicker_Sch.Location = New System.Drawing.Point(282, 16)
        Me.DTPicker_Sch.Name = "DTPicker_Sch"
        Me.DTPicker_Sch.Size = New System.Drawing.Size(27, 22)
        Me.DTPicker_Sch.TabIndex = 27
        '
        'Txt_Sch_YYYY
        '
        Me.Txt_Sch_YYYY.Location = New System.Drawing.Point(220, 16)
        Me.Txt_Sch_YYYY.MaxLength = 4
        Me.Txt_Sch_YYYY.Name = "Txt_Sch_YYYY"
        Me.Txt_Sch_YYYY.Size = New System.Drawing.Size(59, 22)
        Me.Txt_Sch_YYYY.TabIndex = 23
        '
        'Lbl_Sch_hhmm
        '
        Me.Lbl_Sch_hhmm.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sch_hhmm.Location = New System.Drawing.Point(139, 102)
        Me.Lbl_Sch_hhmm.Name = "Lbl_Sch_hhmm"
        Me.Lbl_Sch_hhmm.Size = New System.Drawing.Size(52, 20)
        Me.Lbl_Sch_hhmm.TabIndex = 13
        Me.Lbl_Sch_hhmm.Text = "hh/mm"
        Me.Lbl_Sch_hhmm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Sch_DDMMYYYY
        '
        Me.Lbl_Sch_DDMMYYYY.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sch_DDMMYYYY.Location = New System.Drawing.Point(137, 39)
        Me.Lbl_Sch_DDMMYYYY.Name = "Lbl_Sch_DDMMYYYY"
        Me.Lbl_Sch_DDMMYYYY.Size = New System.Drawing.Size(101, 20)
        Me.Lbl_Sch_DDMMYYYY.TabIndex = 16
        Me.Lbl_Sch_DDMMYYYY.Text = "DD/MM/YYYY"
        Me.Lbl_Sch_DDMMYYYY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Sch_mm
        '
        Me.CB_Sch_mm.DropDownHeight = 80
        Me.CB_Sch_mm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sch_mm.DropDownWidth = 55
        Me.CB_Sch_mm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Sch_mm.FormattingEnabled = True
        Me.CB_Sch_mm.IntegralHeight = False
        Me.CB_Sch_mm.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.CB_Sch_mm.Location = New System.Drawing.Point(191, 78)
        Me.CB_Sch_mm.Name = "CB_Sch_mm"
        Me.CB_Sch_mm.Size = New System.Drawing.Size(51, 24)
        Me.CB_Sch_mm.TabIndex = 26
        '
        'CB_Sch_hh
        '
        Me.CB_Sch_hh.DropDownHeight = 80
        Me.CB_Sch_hh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Sch_hh.DropDownWidth = 55
        Me.CB_Sch_hh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Sch_hh.FormattingEnabled = True
        Me.CB_Sch_hh.IntegralHeight = False
        Me.CB_Sch_hh.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.CB_Sch_hh.Location = New System.Drawing.Point(137, 78)
        Me.CB_Sch_hh.Name = "CB_Sch_hh"
        Me.CB_Sch_hh.Size = New System.Drawing.Size(51, 24)
        Me.CB_Sch_hh.TabIndex = 25
        '
        'Panel_Sch_Occur
        '
        Me.Panel_Sch_Occur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Sch_Occur.Controls.Add(Me.RB_Sch_Monthly)
        Me.Panel_Sch_Occur.Controls.Add(Me.RB_Sch_Weekly)
        Me.Panel_Sch_Occur.Controls.Add(Me.RB_Sch_Hourly)
        Me.Panel_Sch_Occur.Controls.Add(Me.RB_Sch_Daily)
        Me.Panel_Sch_Occur.Location = New System.Drawing.Point(63, 41)
        Me.Panel_Sch_Occur.Name = "Panel_Sch_Occur"
        Me.Panel_Sch_Occur.Size = New System.Drawing.Size(382, 122)
        Me.Panel_Sch_Occur.TabIndex = 29
        '
        'RB_Sch_Monthly
        '
        Me.RB_Sch_Monthly.AutoSize = True
        Me.RB_Sch_Monthly.Location = New System.Drawing.Point(178, 50)
        Me.RB_Sch_Monthly.Name = "RB_Sch_Monthly"
        Me.RB_Sch_Monthly.Size = New System.Drawing.Size(72, 20)
        Me.RB_Sch_Monthly.TabIndex = 18
        Me.RB_Sch_Monthly.TabStop = True
        Me.RB_Sch_Monthly.Text = "Monthly"
        Me.RB_Sch_Monthly.UseVisualStyleBackColor = True
        '
        'RB_Sch_Weekly
        '
        Me.RB_Sch_Weekly.AutoSize = True
        Me.RB_Sch_Weekly.Location = New System.Drawing.Point(178, 24)
        Me.RB_Sch_Weekly.Name = "RB_Sch_Weekly"
        Me.RB_Sch_Weekly.Size = New System.Drawing.Size(70, 20)
        Me.RB_Sch_Weekly.TabIndex = 18
        Me.RB_Sch_Weekly.TabStop = True
        Me.RB_Sch_Weekly.Text = "Weekly"
        Me.RB_Sch_Weekly.UseVisualStyleBackColor = True
        '
        'RB_Sch_Hourly
        '
        Me.RB_Sch_Hourly.AutoSize = True
        Me.RB_Sch_Hourly.Location = New System.Drawing.Point(38, 24)
        Me.RB_Sch_Hourly.Name = "RB_Sch_Hourly"
        Me.RB_Sch_Hourly.Size = New System.Drawing.Size(63, 20)
        Me.RB_Sch_Hourly.TabIndex = 20
        Me.RB_Sch_Hourly.TabStop = True
        Me.RB_Sch_Hourly.Text = "Hourly"
        Me.RB_Sch_Hourly.UseVisualStyleBackColor = True
        '
        'RB_Sch_Daily
        '
        Me.RB_Sch_Daily.AutoSize = True
        Me.RB_Sch_Daily.Location = New System.Drawing.Point(38, 50)
        Me.RB_Sch_Daily.Name = "RB_Sch_Daily"
        Me.RB_Sch_Daily.Size = New System.Drawing.Size(55, 20)
        Me.RB_Sch_Daily.TabIndex = 19
        Me.RB_Sch_Daily.TabStop = True
        Me.RB_Sch_Daily.Text = "Daily"
        Me.RB_Sch_Daily.UseVisualStyleBackColor = True
        '
        'Lbl_Sch_DateTime
        '
        Me.Lbl_Sch_DateTime.AutoSize = True
        Me.Lbl_Sch_DateTime.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sch_DateTime.Location = New System.Drawing.Point(52, 187)
        Me.Lbl_Sch_DateTime.Name = "Lbl_Sch_DateTime"
        Me.Lbl_Sch_DateTime.Size = New System.Drawing.Size(94, 19)
        Me.Lbl_Sch_DateTime.TabIndex = 28
        Me.Lbl_Sch_DateTime.Text = "DATE\TIME"
        '
        'Lbl_Sch_Occur
        '
        Me.Lbl_Sch_Occur.AutoSize = True
        Me.Lbl_Sch_Occur.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sch_Occur.Location = New System.Drawing.Point(52, 19)
        Me.Lbl_Sch_Occur.Name = "Lbl_Sch_Occur"
        Me.Lbl_Sch_Occur.Size = New System.Drawing.Size(115, 19)
        Me.Lbl_Sch_Occur.TabIndex = 28
        Me.Lbl_Sch_Occur.Text = "OCCURENCE"
        '
        'TP_Notification
        '
        Me.TP_Notification.Controls.Add(Me.lbl_Email_Message)
        Me.TP_Notification.Controls.Add(Me.RB_Not_Enable)
        Me.TP_Notification.Controls.Add(Me.RB_Not_Disable)
        Me.TP_Notification.Controls.Add(Me.BTN_Not_TestMail)
        Me.TP_Notification.Controls.Add(Me.BTN_Not_Save)
        Me.TP_Notification.Controls.Add(Me.txt_Not_UN)
        Me.TP_Notification.Controls.Add(Me.txt_Not_PW)
        Me.TP_Notification.Controls.Add(Me.txt_Not_SMTP)
        Me.TP_Notification.Controls.Add(Me.txt_Not_Recipient)
        Me.TP_Notification.Controls.Add(Me.txt_Not_Sender)
        Me.TP_Notification.Controls.Add(Me.CHK_Not_Auth)
        Me.TP_Notification.Controls.Add(Me.lbl_Not_PW)
        Me.TP_Notification.Controls.Add(Me.lbl_Not_UN)
        Me.TP_Notification.Controls.Add(Me.lbl_Not_SMTP)
        Me.TP_Notification.Controls.Add(Me.lbl_Not_Recipient)
        Me.TP_Notification.Controls.Add(Me.lbl_Not_Sender)
        Me.TP_Notification.ForeColor = System.Drawing.Color.Black
        Me.TP_Notification.Location = New System.Drawing.Point(4, 25)
        Me.TP_Notification.Name = "TP_Notification"
        Me.TP_Notification.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_Notification.Size = New System.Drawing.Size(495, 387)
        Me.TP_Notification.TabIndex = 6
        Me.TP_Notification.Text = "Notification"
        Me.TP_Notification.UseVisualStyleBackColor = True
        '
        'lbl_Email_Message
        '
        Me.lbl_Email_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Email_Message.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Email_Message.Location = New System.Drawing.Point(6, 301)
        Me.lbl_Email_Message.Name = "lbl_Email_Message"
        Me.lbl_Email_Message.Size = New System.Drawing.Size(300, 75)
        Me.lbl_Email_Message.TabIndex = 23
        Me.lbl_Email_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Email_Message.Visible = False
        '
        'RB_Not_Enable
        '
        Me.RB_Not_Enable.AutoSize = True
        Me.RB_Not_Enable.ForeColor = System.Drawing.Color.Black
        Me.RB_Not_Enable.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RB_Not_Enable.Location = New System.Drawing.Point(29, 47)
        Me.RB_Not_Enable.Name = "RB_Not_Enable"
        Me.RB_Not_Enable.Size = New System.Drawing.Size(132, 20)
        Me.RB_Not_Enable.TabIndex = 3
        Me.RB_Not_Enable.TabStop = True
        Me.RB_Not_Enable.Text = "Enable notification"
        Me.RB_Not_Enable.UseVisualStyleBackColor = True
        '
        'RB_Not_Disable
        '
        Me.RB_Not_Disable.AutoSize = True
        Me.RB_Not_Disable.ForeColor = System.Drawing.Color.Black
        Me.RB_Not_Disable.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RB_Not_Disable.Location = New System.Drawing.Point(29, 24)
        Me.RB_Not_Disable.Name = "RB_Not_Disable"
        Me.RB_Not_Disable.Size = New System.Drawing.Size(135, 20)
        Me.RB_Not_Disable.TabIndex = 2
        Me.RB_Not_Disable.TabStop = True
        Me.RB_Not_Disable.Text = "Disable notification"
        Me.RB_Not_Disable.UseVisualStyleBackColor = True
        '
        'BTN_Not_TestMail
        '
        Me.BTN_Not_TestMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_Not_TestMail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_Not_TestMail.Location = New System.Drawing.Point(338, 280)
        Me.BTN_Not_TestMail.Name = "BTN_Not_TestMail"
        Me.BTN_Not_TestMail.Size = New System.Drawing.Size(101, 32)
        Me.BTN_Not_TestMail.TabIndex = 11
        Me.BTN_Not_TestMail.Text = "Test"
        Me.BTN_Not_TestMail.UseVisualStyleBackColor = True
        '
        'BTN_Not_Save
        '
        Me.BTN_Not_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_Not_Save.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_Not_Save.Location = New System.Drawing.Point(338, 315)
        Me.BTN_Not_Save.Name = "BTN_Not_Save"
        Me.BTN_Not_Save.Size = New System.Drawing.Size(101, 47)
        Me.BTN_Not_Save.TabIndex = 10
        Me.BTN_Not_Save.Text = "SAVE"
        Me.BTN_Not_Save.UseVisualStyleBackColor = True
        '
        'txt_Not_UN
        '
        Me.txt_Not_UN.Location = New System.Drawing.Point(247, 214)
        Me.txt_Not_UN.Name = "txt_Not_UN"
        Me.txt_Not_UN.Size = New System.Drawing.Size(192, 22)
        Me.txt_Not_UN.TabIndex = 8
        '
        'txt_Not_PW
        '
        Me.txt_Not_PW.Location = New System.Drawing.Point(247, 240)
        Me.txt_Not_PW.Name = "txt_Not_PW"
        Me.txt_Not_PW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Not_PW.Size = New System.Drawing.Size(192, 22)
        Me.txt_Not_PW.TabIndex = 9
        '
        'txt_Not_SMTP
        '
        Me.txt_Not_SMTP.Location = New System.Drawing.Point(175, 149)
        Me.txt_Not_SMTP.Name = "txt_Not_SMTP"
        Me.txt_Not_SMTP.Size = New System.Drawing.Size(290, 22)
        Me.txt_Not_SMTP.TabIndex = 6
        '
        'txt_Not_Recipient
        '
        Me.txt_Not_Recipient.Location = New System.Drawing.Point(175, 121)
        Me.txt_Not_Recipient.Name = "txt_Not_Recipient"
        Me.txt_Not_Recipient.Size = New System.Drawing.Size(290, 22)
        Me.txt_Not_Recipient.TabIndex = 5
        '
        'txt_Not_Sender
        '
        Me.txt_Not_Sender.Location = New System.Drawing.Point(175, 94)
        Me.txt_Not_Sender.Name = "txt_Not_Sender"
        Me.txt_Not_Sender.Size = New System.Drawing.Size(290, 22)
        Me.txt_Not_Sender.TabIndex = 4
        '
        'CHK_Not_Auth
        '
        Me.CHK_Not_Auth.AutoSize = True
        Me.CHK_Not_Auth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CHK_Not_Auth.Location = New System.Drawing.Point(135, 187)
        Me.CHK_Not_Auth.Name = "CHK_Not_Auth"
        Me.CHK_Not_Auth.Size = New System.Drawing.Size(198, 20)
        Me.CHK_Not_Auth.TabIndex = 7
        Me.CHK_Not_Auth.Text = "Server authentication required"
        Me.CHK_Not_Auth.UseVisualStyleBackColor = True
        '
        'lbl_Not_PW
        '
        Me.lbl_Not_PW.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Not_PW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Not_PW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Not_PW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Not_PW.Location = New System.Drawing.Point(154, 240)
        Me.lbl_Not_PW.Name = "lbl_Not_PW"
        Me.lbl_Not_PW.Size = New System.Drawing.Size(87, 25)
        Me.lbl_Not_PW.TabIndex = 1
        Me.lbl_Not_PW.Text = "Password"
        Me.lbl_Not_PW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Not_UN
        '
        Me.lbl_Not_UN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Not_UN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Not_UN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Not_UN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Not_UN.Location = New System.Drawing.Point(154, 214)
        Me.lbl_Not_UN.Name = "lbl_Not_UN"
        Me.lbl_Not_UN.Size = New System.Drawing.Size(87, 25)
        Me.lbl_Not_UN.TabIndex = 1
        Me.lbl_Not_UN.Text = "Username"
        Me.lbl_Not_UN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Not_SMTP
        '
        Me.lbl_Not_SMTP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Not_SMTP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Not_SMTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Not_SMTP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Not_SMTP.Location = New System.Drawing.Point(29, 148)
        Me.lbl_Not_SMTP.Name = "lbl_Not_SMTP"
        Me.lbl_Not_SMTP.Size = New System.Drawing.Size(140, 25)
        Me.lbl_Not_SMTP.TabIndex = 1
        Me.lbl_Not_SMTP.Text = "SMTP Server"
        Me.lbl_Not_SMTP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Not_Recipient
        '
        Me.lbl_Not_Recipient.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Not_Recipient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Not_Recipient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Not_Recipient.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Not_Recipient.Location = New System.Drawing.Point(29, 121)
        Me.lbl_Not_Recipient.Name = "lbl_Not_Recipient"
        Me.lbl_Not_Recipient.Size = New System.Drawing.Size(140, 25)
        Me.lbl_Not_Recipient.TabIndex = 1
        Me.lbl_Not_Recipient.Text = "Recipient"
        Me.lbl_Not_Recipient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Not_Sender
        '
        Me.lbl_Not_Sender.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Not_Sender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Not_Sender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Not_Sender.ForeColor = System.Drawing.Color.Black
        Me.lbl_Not_Sender.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Not_Sender.Location = New System.Drawing.Point(29, 94)
        Me.lbl_Not_Sender.Name = "lbl_Not_Sender"
        Me.lbl_Not_Sender.Size = New System.Drawing.Size(140, 25)
        Me.lbl_Not_Sender.TabIndex = 1
        Me.lbl_Not_Sender.Text = "Sender"
        Me.lbl_Not_Sender.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TP_Others
        '
        Me.TP_Others.Controls.Add(Me.RB_VSSNone)
        Me.TP_Others.Controls.Add(Me.CHK_Owner)
        Me.TP_Others.Controls.Add(Me.CHK_Group)
        Me.TP_Others.Controls.Add(Me.CHK_Permission)
        Me.TP_Others.Controls.Add(Me.LBL_RsyncCommands)
        Me.TP_Others.Controls.Add(Me.Lbl_ShadowCopy)
        Me.TP_Others.Controls.Add(Me.RB_AlphaShadowVSS)
        Me.TP_Others.Controls.Add(Me.RB_MicrosoftVSS)
        Me.TP_Others.Location = New System.Drawing.Point(4, 25)
        Me.TP_Others.Name = "TP_Others"
        Me.TP_Others.Size = New System.Drawing.Size(495, 387)
        Me.TP_Others.TabIndex = 5
        Me.TP_Others.Text = "Others"
        Me.TP_Others.UseVisualStyleBackColor = True
        '
        'RB_VSSNone
        '
        Me.RB_VSSNone.AutoSize = True
        Me.RB_VSSNone.Location = New System.Drawing.Point(107, 125)
        Me.RB_VSSNone.Name = "RB_VSSNone"
        Me.RB_VSSNone.Size = New System.Drawing.Size(56, 20)
        Me.RB_VSSNone.TabIndex = 33
        Me.RB_VSSNone.TabStop = True
        Me.RB_VSSNone.Text = "None"
        Me.RB_VSSNone.UseVisualStyleBackColor = True
        '
        'CHK_Owner
        '
        Me.CHK_Owner.AutoSize = True
        Me.CHK_Owner.Location = New System.Drawing.Point(107, 279)
        Me.CHK_Owner.Name = "CHK_Owner"
        Me.CHK_Owner.Size = New System.Drawing.Size(141, 20)
        Me.CHK_Owner.TabIndex = 32
        Me.CHK_Owner.Text = "Include File Owners"
        Me.CHK_Owner.UseVisualStyleBackColor = True
        Me.CHK_Owner.Visible = False
        '
        'CHK_Group
        '
        Me.CHK_Group.AutoSize = True
        Me.CHK_Group.Location = New System.Drawing.Point(107, 250)
        Me.CHK_Group.Name = "CHK_Group"
        Me.CHK_Group.Size = New System.Drawing.Size(208, 20)
        Me.CHK_Group.TabIndex = 32
        Me.CHK_Group.Text = "Include File Permission Groups"
        Me.CHK_Group.UseVisualStyleBackColor = True
        Me.CHK_Group.Visible = False
        '
        'CHK_Permission
        '
        Me.CHK_Permission.AutoSize = True
        Me.CHK_Permission.Location = New System.Drawing.Point(107, 220)
        Me.CHK_Permission.Name = "CHK_Permission"
        Me.CHK_Permission.Size = New System.Drawing.Size(169, 20)
        Me.CHK_Permission.TabIndex = 32
        Me.CHK_Permission.Text = "Include File Permissions"
        Me.CHK_Permission.UseVisualStyleBackColor = True
        Me.CHK_Permission.Visible = False
        '
        'LBL_RsyncCommands
        '
        Me.LBL_RsyncCommands.AutoSize = True
        Me.LBL_RsyncCommands.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_RsyncCommands.Location = New System.Drawing.Point(44, 178)
        Me.LBL_RsyncCommands.Name = "LBL_RsyncCommands"
        Me.LBL_RsyncCommands.Size = New System.Drawing.Size(213, 19)
        Me.LBL_RsyncCommands.TabIndex = 31
        Me.LBL_RsyncCommands.Text = "Additional Backup Options"
        Me.LBL_RsyncCommands.Visible = False
        '
        'Lbl_ShadowCopy
        '
        Me.Lbl_ShadowCopy.AutoSize = True
        Me.Lbl_ShadowCopy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ShadowCopy.Location = New System.Drawing.Point(44, 27)
        Me.Lbl_ShadowCopy.Name = "Lbl_ShadowCopy"
        Me.Lbl_ShadowCopy.Size = New System.Drawing.Size(117, 19)
        Me.Lbl_ShadowCopy.TabIndex = 31
        Me.Lbl_ShadowCopy.Text = "Shadow Copy"
        '
        'RB_AlphaShadowVSS
        '
        Me.RB_AlphaShadowVSS.AutoSize = True
        Me.RB_AlphaShadowVSS.Location = New System.Drawing.Point(107, 73)
        Me.RB_AlphaShadowVSS.Name = "RB_AlphaShadowVSS"
        Me.RB_AlphaShadowVSS.Size = New System.Drawing.Size(210, 20)
        Me.RB_AlphaShadowVSS.TabIndex = 30
        Me.RB_AlphaShadowVSS.TabStop = True
        Me.RB_AlphaShadowVSS.Text = "3rd Party Volume Shadow Copy"
        Me.RB_AlphaShadowVSS.UseVisualStyleBackColor = True
        Me.RB_AlphaShadowVSS.Visible = False
        '
        'RB_MicrosoftVSS
        '
        Me.RB_MicrosoftVSS.AutoSize = True
        Me.RB_MicrosoftVSS.Location = New System.Drawing.Point(107, 99)
        Me.RB_MicrosoftVSS.Name = "RB_MicrosoftVSS"
        Me.RB_MicrosoftVSS.Size = New System.Drawing.Size(210, 20)
        Me.RB_MicrosoftVSS.TabIndex = 29
        Me.RB_MicrosoftVSS.TabStop = True
        Me.RB_MicrosoftVSS.Text = "Microsoft Volume Shadow Copy"
        Me.RB_MicrosoftVSS.UseVisualStyleBackColor = True
        '
        'TP_Summary
        '
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_STTime)
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_STDate)
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_Occur)
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_Des)
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_DesType)
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_Src)
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_SrcType)
        Me.TP_Summary.Controls.Add(Me.Txt_Sum_JobName)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_STTime)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_SourceType)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_Source)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_DesType)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_Des)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_Occur)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_STDate)
        Me.TP_Summary.Controls.Add(Me.Lbl_Sum_JobName)
        Me.TP_Summary.Location = New System.Drawing.Point(4, 25)
        Me.TP_Summary.Name = "TP_Summary"
        Me.TP_Summary.Size = New System.Drawing.Size(495, 387)
        Me.TP_Summary.TabIndex = 4
        Me.TP_Summary.Text = "Summary"
        Me.TP_Summary.UseVisualStyleBackColor = True
        '
        'Txt_Sum_STTime
        '
        Me.Txt_Sum_STTime.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_STTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_STTime.Enabled = False
        Me.Txt_Sum_STTime.Location = New System.Drawing.Point(168, 317)
        Me.Txt_Sum_STTime.Name = "Txt_Sum_STTime"
        Me.Txt_Sum_STTime.ReadOnly = True
        Me.Txt_Sum_STTime.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Sum_STTime.TabIndex = 35
        '
        'Txt_Sum_STDate
        '
        Me.Txt_Sum_STDate.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_STDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_STDate.Enabled = False
        Me.Txt_Sum_STDate.Location = New System.Drawing.Point(168, 282)
        Me.Txt_Sum_STDate.Name = "Txt_Sum_STDate"
        Me.Txt_Sum_STDate.ReadOnly = True
        Me.Txt_Sum_STDate.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Sum_STDate.TabIndex = 34
        '
        'Txt_Sum_Occur
        '
        Me.Txt_Sum_Occur.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_Occur.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_Occur.Enabled = False
        Me.Txt_Sum_Occur.Location = New System.Drawing.Point(168, 247)
        Me.Txt_Sum_Occur.Name = "Txt_Sum_Occur"
        Me.Txt_Sum_Occur.ReadOnly = True
        Me.Txt_Sum_Occur.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Sum_Occur.TabIndex = 33
        '
        'Txt_Sum_Des
        '
        Me.Txt_Sum_Des.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_Des.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_Des.Enabled = False
        Me.Txt_Sum_Des.Location = New System.Drawing.Point(168, 199)
        Me.Txt_Sum_Des.Multiline = True
        Me.Txt_Sum_Des.Name = "Txt_Sum_Des"
        Me.Txt_Sum_Des.ReadOnly = True
        Me.Txt_Sum_Des.Size = New System.Drawing.Size(312, 40)
        Me.Txt_Sum_Des.TabIndex = 32
        '
        'Txt_Sum_DesType
        '
        Me.Txt_Sum_DesType.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_DesType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_DesType.Enabled = False
        Me.Txt_Sum_DesType.Location = New System.Drawing.Point(168, 164)
        Me.Txt_Sum_DesType.Name = "Txt_Sum_DesType"
        Me.Txt_Sum_DesType.ReadOnly = True
        Me.Txt_Sum_DesType.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Sum_DesType.TabIndex = 31
        '
        'Txt_Sum_Src
        '
        Me.Txt_Sum_Src.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_Src.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_Src.Enabled = False
        Me.Txt_Sum_Src.Location = New System.Drawing.Point(168, 116)
        Me.Txt_Sum_Src.Multiline = True
        Me.Txt_Sum_Src.Name = "Txt_Sum_Src"
        Me.Txt_Sum_Src.ReadOnly = True
        Me.Txt_Sum_Src.Size = New System.Drawing.Size(312, 40)
        Me.Txt_Sum_Src.TabIndex = 28
        '
        'Txt_Sum_SrcType
        '
        Me.Txt_Sum_SrcType.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_SrcType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_SrcType.Enabled = False
        Me.Txt_Sum_SrcType.Location = New System.Drawing.Point(168, 81)
        Me.Txt_Sum_SrcType.Name = "Txt_Sum_SrcType"
        Me.Txt_Sum_SrcType.ReadOnly = True
        Me.Txt_Sum_SrcType.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Sum_SrcType.TabIndex = 29
        '
        'Txt_Sum_JobName
        '
        Me.Txt_Sum_JobName.BackColor = System.Drawing.Color.White
        Me.Txt_Sum_JobName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Sum_JobName.Enabled = False
        Me.Txt_Sum_JobName.Location = New System.Drawing.Point(168, 46)
        Me.Txt_Sum_JobName.Name = "Txt_Sum_JobName"
        Me.Txt_Sum_JobName.ReadOnly = True
        Me.Txt_Sum_JobName.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Sum_JobName.TabIndex = 30
        '
        'Lbl_Sum_STTime
        '
        Me.Lbl_Sum_STTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_STTime.Location = New System.Drawing.Point(14, 314)
        Me.Lbl_Sum_STTime.Name = "Lbl_Sum_STTime"
        Me.Lbl_Sum_STTime.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_STTime.TabIndex = 21
        Me.Lbl_Sum_STTime.Text = "Start Time"
        Me.Lbl_Sum_STTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sum_SourceType
        '
        Me.Lbl_Sum_SourceType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_SourceType.Location = New System.Drawing.Point(14, 78)
        Me.Lbl_Sum_SourceType.Name = "Lbl_Sum_SourceType"
        Me.Lbl_Sum_SourceType.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_SourceType.TabIndex = 27
        Me.Lbl_Sum_SourceType.Text = "Source Type"
        Me.Lbl_Sum_SourceType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sum_Source
        '
        Me.Lbl_Sum_Source.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_Source.Location = New System.Drawing.Point(14, 113)
        Me.Lbl_Sum_Source.Name = "Lbl_Sum_Source"
        Me.Lbl_Sum_Source.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_Source.TabIndex = 26
        Me.Lbl_Sum_Source.Text = "Source"
        Me.Lbl_Sum_Source.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sum_DesType
        '
        Me.Lbl_Sum_DesType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_DesType.Location = New System.Drawing.Point(14, 161)
        Me.Lbl_Sum_DesType.Name = "Lbl_Sum_DesType"
        Me.Lbl_Sum_DesType.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_DesType.TabIndex = 25
        Me.Lbl_Sum_DesType.Text = "Destination Type"
        Me.Lbl_Sum_DesType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sum_Des
        '
        Me.Lbl_Sum_Des.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_Des.Location = New System.Drawing.Point(14, 196)
        Me.Lbl_Sum_Des.Name = "Lbl_Sum_Des"
        Me.Lbl_Sum_Des.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_Des.TabIndex = 24
        Me.Lbl_Sum_Des.Text = "Destination"
        Me.Lbl_Sum_Des.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sum_Occur
        '
        Me.Lbl_Sum_Occur.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_Occur.Location = New System.Drawing.Point(14, 244)
        Me.Lbl_Sum_Occur.Name = "Lbl_Sum_Occur"
        Me.Lbl_Sum_Occur.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_Occur.TabIndex = 23
        Me.Lbl_Sum_Occur.Text = "Occurence"
        Me.Lbl_Sum_Occur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sum_STDate
        '
        Me.Lbl_Sum_STDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_STDate.Location = New System.Drawing.Point(14, 279)
        Me.Lbl_Sum_STDate.Name = "Lbl_Sum_STDate"
        Me.Lbl_Sum_STDate.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_STDate.TabIndex = 22
        Me.Lbl_Sum_STDate.Text = "Start Date"
        Me.Lbl_Sum_STDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Sum_JobName
        '
        Me.Lbl_Sum_JobName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sum_JobName.Location = New System.Drawing.Point(14, 43)
        Me.Lbl_Sum_JobName.Name = "Lbl_Sum_JobName"
        Me.Lbl_Sum_JobName.Size = New System.Drawing.Size(120, 22)
        Me.Lbl_Sum_JobName.TabIndex = 20
        Me.Lbl_Sum_JobName.Text = "Job Name"
        Me.Lbl_Sum_JobName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Message
        '
        Me.Lbl_Message.AutoSize = True
        Me.Lbl_Message.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Message.Location = New System.Drawing.Point(22, 441)
        Me.Lbl_Message.Name = "Lbl_Message"
        Me.Lbl_Message.Size = New System.Drawing.Size(0, 16)
        Me.Lbl_Message.TabIndex = 10
        '
        'BTN_Apply
        '
        Me.BTN_Apply.Location = New System.Drawing.Point(296, 431)
        Me.BTN_Apply.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Apply.Name = "BTN_Apply"
        Me.BTN_Apply.Size = New System.Drawing.Size(119, 37)
        Me.BTN_Apply.TabIndex = 1
        Me.BTN_Apply.Text = "Apply Changes"
        Me.BTN_Apply.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.Location = New System.Drawing.Point(421, 431)
        Me.BTN_Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(87, 37)
        Me.BTN_Cancel.TabIndex = 1
        Me.BTN_Cancel.Text = "Close"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'Properties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(511, 476)
        Me.Controls.Add(Me.Lbl_Message)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Apply)
        Me.Controls.Add(Me.Properties_TabControl)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "Properties"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PROPERTIES"
        Me.Properties_TabControl.ResumeLayout(False)
        Me.TP_JobName.ResumeLayout(False)
        Me.TP_JobName.PerformLayout()
        Me.TP_Source.ResumeLayout(False)
        Me.TP_Source.PerformLayout()
        Me.Panel_SrcFile.ResumeLayout(False)
        Me.Panel_SrcFile.PerformLayout()
        Me.Panel_SrcNF.ResumeLayout(False)
        Me.Panel_SrcNF.PerformLayout()
        Me.Panel_SrcLF.ResumeLayout(False)
        Me.Panel_SrcLF.PerformLayout()
        Me.TP_Des.ResumeLayout(False)
        Me.TP_Des.PerformLayout()
        Me.Panel_DesRD.ResumeLayout(False)
        Me.Panel_DesRD.PerformLayout()
        Me.Panel_DesNF.ResumeLayout(False)
        Me.Panel_DesNF.PerformLayout()
        Me.Panel_DesLF.ResumeLayout(False)
        Me.Panel_DesLF.PerformLayout()
        Me.Panel_DesRS.ResumeLayout(False)
        Me.Panel_DesRS.PerformLayout()
        Me.TP_Schedule.ResumeLayout(False)
        Me.TP_Schedule.PerformLayout()
        Me.Panel_Sch_DateTime.ResumeLayout(False)
        Me.Panel_Sch_DateTime.PerformLayout()
        Me.Panel_Sch_Occur.ResumeLayout(False)
        Me.Panel_Sch_Occur.PerformLayout()
        Me.TP_Notification.ResumeLayout(False)
        Me.TP_Notification.PerformLayout()
        Me.TP_Others.ResumeLayout(False)
        Me.TP_Others.PerformLayout()
        Me.TP_Summary.ResumeLayout(False)
        Me.TP_Summary.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
