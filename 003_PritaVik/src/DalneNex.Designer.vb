Partial Class DalneNex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DalneNex))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel_Backup = New System.Windows.Forms.Panel()
        Me.BTN_JobLimit = New System.Windows.Forms.Label()
        Me.BTN_JobFull = New System.Windows.Forms.Label()
        Me.BTN_UpdateCloud = New System.Windows.Forms.Label()
        Me.BTN_JobDisable = New System.Windows.Forms.Label()
        Me.BTN_JobEnable = New System.Windows.Forms.Label()
        Me.BTN_JobProp = New System.Windows.Forms.Label()
        Me.DBGrid_Jobs = New System.Windows.Forms.DataGridView()
        Me.BTN_JobDel = New System.Windows.Forms.Label()
        Me.BTN_JobView = New System.Windows.Forms.Label()
        Me.BTN_NewJobWiz = New System.Windows.Forms.Label()
        Me.BTN_JobRunNow = New System.Windows.Forms.Label()
        Me.Panel_Dashboard = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LBL_Loading = New System.Windows.Forms.Label()
        Me.lbl_Dash_Refresh = New System.Windows.Forms.Label()
        Me.DBGrid_Dash_Suggest = New System.Windows.Forms.DataGridView()
        Me.DBGrid_Dash_Existing = New System.Windows.Forms.DataGridView()
        Me.Panel_Logs = New System.Windows.Forms.Panel()
        Me.DBGrid_Logs = New System.Windows.Forms.DataGridView()
        Me.Panel_Logs_Action = New System.Windows.Forms.Panel()
        Me.BTN_Log_View = New System.Windows.Forms.Button()
        Me.Panel_LogSort = New System.Windows.Forms.Panel()
        Me.BTN_Log_Calendar = New System.Windows.Forms.Button()
        Me.Txt_Log_Date = New System.Windows.Forms.TextBox()
        Me.CB_Logs_Filter = New System.Windows.Forms.ComboBox()
        Me.RB_Logs_Result = New System.Windows.Forms.RadioButton()
        Me.RB_Logs_Date = New System.Windows.Forms.RadioButton()
        Me.RB_Logs_JobID = New System.Windows.Forms.RadioButton()
        Me.BTN_Logs_ClearFilter = New System.Windows.Forms.Button()
        Me.BTN_Logs_ApplyFilter = New System.Windows.Forms.Button()
        Me.DTPicker_LogSort = New System.Windows.Forms.DateTimePicker()
        Me.LBL_Dashboard = New System.Windows.Forms.Label()
        Me.LBL_Backup = New System.Windows.Forms.Label()
        Me.LBL_Logs = New System.Windows.Forms.Label()
        Me.LBL_Settings = New System.Windows.Forms.Label()
        Me.Panel_Settings = New System.Windows.Forms.Panel()
        Me.BTN_Set_RemoteAdmin = New System.Windows.Forms.Label()
        Me.BTN_Set_ServCred = New System.Windows.Forms.Label()
        Me.BTN_Set_License = New System.Windows.Forms.Label()
        Me.BTN_Set_AppPass = New System.Windows.Forms.Label()
        Me.BTN_Set_Language = New System.Windows.Forms.Label()
        Me.BTN_Set_BR = New System.Windows.Forms.Label()
        Me.BTN_Set_DefEmail = New System.Windows.Forms.Label()
        Me.Panel_Set_License = New System.Windows.Forms.Panel()
        Me.Lbl_LicenseDaysLeftValue = New System.Windows.Forms.Label()
        Me.Lbl_LicenseExpiryValue = New System.Windows.Forms.Label()
        Me.Lbl_LicenseTypeValue = New System.Windows.Forms.Label()
        Me.Lbl_LicenseDaysLeft = New System.Windows.Forms.Label()
        Me.Lbl_LicenseExpiry = New System.Windows.Forms.Label()
        Me.Lbl_LicenseType = New System.Windows.Forms.Label()
        Me.PB_License = New System.Windows.Forms.PictureBox()
        Me.lbl_Set_License = New System.Windows.Forms.Label()
        Me.Panel_Set_BR = New System.Windows.Forms.Panel()
        Me.PB_BR = New System.Windows.Forms.PictureBox()
        Me.lbl_Set_BackupAndRestore = New System.Windows.Forms.Label()
        Me.lbl_BR_Message = New System.Windows.Forms.Label()
        Me.LB_Set_Backup = New System.Windows.Forms.ListBox()
        Me.BTN_Set_BackupSelected = New System.Windows.Forms.Button()
        Me.BTN_Set_BackupAll = New System.Windows.Forms.Button()
        Me.txt_Set_Restore = New System.Windows.Forms.TextBox()
        Me.lbl_Set_Backup = New System.Windows.Forms.Label()
        Me.BTN_Set_RestoreBrowse = New System.Windows.Forms.Button()
        Me.BTN_Set_Restore = New System.Windows.Forms.Button()
        Me.lbl_Set_Restore = New System.Windows.Forms.Label()
        Me.Panel_Set_DefEmail = New System.Windows.Forms.Panel()
        Me.PB_Email = New System.Windows.Forms.PictureBox()
        Me.lbl_Set_DefaultEmail = New System.Windows.Forms.Label()
        Me.RB_Set_defEnable = New System.Windows.Forms.RadioButton()
        Me.RB_Set_defDisable = New System.Windows.Forms.RadioButton()
        Me.lbl_Email_Message = New System.Windows.Forms.Label()
        Me.BTN_Set_defTestMail = New System.Windows.Forms.Button()
        Me.BTN_Set_defSave = New System.Windows.Forms.Button()
        Me.txt_Set_defUN = New System.Windows.Forms.TextBox()
        Me.txt_Set_defPW = New System.Windows.Forms.TextBox()
        Me.txt_Set_defSMTP = New System.Windows.Forms.TextBox()
        Me.txt_Set_defRecipient = New System.Windows.Forms.TextBox()
        Me.txt_Set_defSender = New System.Windows.Forms.TextBox()
        Me.CHK_Set_defAuth = New System.Windows.Forms.CheckBox()
        Me.lbl_Set_defPW = New System.Windows.Forms.Label()
        Me.lbl_Set_defUN = New System.Windows.Forms.Label()
        Me.lbl_Set_defSMTP = New System.Windows.Forms.Label()
        Me.lbl_Set_defRecipient = New System.Windows.Forms.Label()
        Me.lbl_Set_defSender = New System.Windows.Forms.Label()
        Me.Panel_Set_Credential = New System.Windows.Forms.Panel()
        Me.PB_ServCred = New System.Windows.Forms.PictureBox()
        Me.lbl_Set_ServiceCredential = New System.Windows.Forms.Label()
        Me.lbl_Credential_Message = New System.Windows.Forms.Label()
        Me.lbl_ServicePW = New System.Windows.Forms.Label()
        Me.BTN_Set_ServiceApply = New System.Windows.Forms.Button()
        Me.txt_Set_ServicePW = New System.Windows.Forms.TextBox()
        Me.lbl_ServiceUN = New System.Windows.Forms.Label()
        Me.txt_Set_ServiceUN = New System.Windows.Forms.TextBox()
        Me.Panel_Set_AppPass = New System.Windows.Forms.Panel()
        Me.PB_AppPass = New System.Windows.Forms.PictureBox()
        Me.lbl_Set_AppPass = New System.Windows.Forms.Label()
        Me.lbl_AppPass_Message = New System.Windows.Forms.Label()
        Me.lbl_Set_AdminNewPW = New System.Windows.Forms.Label()
        Me.txt_Set_AdminVerify = New System.Windows.Forms.TextBox()
        Me.CHK_Set_EnPassword = New System.Windows.Forms.CheckBox()
        Me.lbl_Set_AdminVerify = New System.Windows.Forms.Label()
        Me.BTN_Set_AdmPW = New System.Windows.Forms.Button()
        Me.txt_Set_AdminNewPW = New System.Windows.Forms.TextBox()
        Me.lbl_Set_AdminPW = New System.Windows.Forms.Label()
        Me.txt_Set_AdminPW = New System.Windows.Forms.TextBox()
        Me.Panel_Set_Lang = New System.Windows.Forms.Panel()
        Me.PB_Language = New System.Windows.Forms.PictureBox()
        Me.lbl_Language_Message = New System.Windows.Forms.Label()
        Me.RB_Set_Lang_CHT = New System.Windows.Forms.RadioButton()
        Me.RB_Set_Lang_CHS = New System.Windows.Forms.RadioButton()
        Me.RB_Set_Lang_Eng = New System.Windows.Forms.RadioButton()
        Me.BTN_Set_Lang_Change = New System.Windows.Forms.Button()
        Me.lbl_Set_Language = New System.Windows.Forms.Label()
        Me.Panel_Set_RemoteAdmin = New System.Windows.Forms.Panel()
        Me.lbl_RA_Status_Value = New System.Windows.Forms.Label()
        Me.lbl_RA_Status = New System.Windows.Forms.Label()
        Me.lbl_RA_Message = New System.Windows.Forms.Label()
        Me.txt_Set_RA_Cloud = New System.Windows.Forms.TextBox()
        Me.txt_Set_RA_LocalPort = New System.Windows.Forms.TextBox()
        Me.txt_Set_RA_Local = New System.Windows.Forms.TextBox()
        Me.Lbl_RA_Cloud = New System.Windows.Forms.Label()
        Me.Lbl_RA_LocalPort = New System.Windows.Forms.Label()
        Me.Lbl_RA_Local = New System.Windows.Forms.Label()
        Me.BTN_Set_RemoteAdmin_Apply = New System.Windows.Forms.Button()
        Me.RB_Set_RemoteAdmin_Cloud = New System.Windows.Forms.RadioButton()
        Me.RB_Set_RemoteAdmin_Local = New System.Windows.Forms.RadioButton()
        Me.CHK_Set_RemoteAdmin = New System.Windows.Forms.CheckBox()
        Me.PB_RemoteAdmin = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewBackupJobToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailNotTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupAndRestoreTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppPassTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServCredTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoteAdminTMSI = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutDalneNexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelFiller2 = New System.Windows.Forms.Panel()
        Me.LBL_Svr_ComName = New System.Windows.Forms.Label()
        Me.LBL_Svr_Manufacturer = New System.Windows.Forms.Label()
        Me.LBL_Svr_Model = New System.Windows.Forms.Label()
        Me.LBL_Svr_OS = New System.Windows.Forms.Label()
        Me.LBL_Svr_MachineID = New System.Windows.Forms.Label()
        Me.TimerDashBoard = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelFiller1 = New System.Windows.Forms.Panel()
        Me.TimerMessage = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBackup = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Backup.SuspendLayout()
        CType(Me.DBGrid_Jobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Dashboard.SuspendLayout()
        CType(Me.DBGrid_Dash_Suggest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBGrid_Dash_Existing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Logs.SuspendLayout()
        CType(Me.DBGrid_Logs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Logs_Action.SuspendLayout()
        Me.Panel_LogSort.SuspendLayout()
        Me.Panel_Settings.SuspendLayout()
        Me.Panel_Set_License.SuspendLayout()
        CType(Me.PB_License, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Set_BR.SuspendLayout()
        CType(Me.PB_BR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Set_DefEmail.SuspendLayout()
        CType(Me.PB_Email, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Set_Credential.SuspendLayout()
        CType(Me.PB_ServCred, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Set_AppPass.SuspendLayout()
        CType(Me.PB_AppPass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Set_Lang.SuspendLayout()
        CType(Me.PB_Language, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Set_RemoteAdmin.SuspendLayout()
        CType(Me.PB_RemoteAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFiller1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Backup
        '
        Me.Panel_Backup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Backup.Controls.Add(Me.BTN_JobLimit)
        Me.Panel_Backup.Controls.Add(Me.BTN_JobFull)
        Me.Panel_Backup.Controls.Add(Me.BTN_UpdateCloud)
        Me.Panel_Backup.Controls.Add(Me.BTN_JobDisable)
        Me.Panel_Backup.Controls.Add(Me.BTN_JobEnable)
        Me.Panel_Backup.Controls.Add(Me.BTN_JobProp)
        Me.Panel_Backup.Controls.Add(Me.DBGrid_Jobs)
        Me.Panel_Backup.Controls.Add(Me.BTN_JobDel)
        Me.Panel_Backup.Controls.Add(Me.BTN_JobView)
        Me.Panel_Backup.Controls.Add(Me.BTN_NewJobWiz)
        Me.Panel_Backup.Controls.Add(Me.BTN_JobRunNow)
        resources.ApplyResources(Me.Panel_Backup, "Panel_Backup")
        Me.Panel_Backup.Name = "Panel_Backup"
        '
        'BTN_JobLimit
        '
        Me.BTN_JobLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobLimit, "BTN_JobLimit")
        Me.BTN_JobLimit.Name = "BTN_JobLimit"
        '
        'BTN_JobFull
        '
        Me.BTN_JobFull.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobFull, "BTN_JobFull")
        Me.BTN_JobFull.Name = "BTN_JobFull"
        '
        'BTN_UpdateCloud
        '
        Me.BTN_UpdateCloud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_UpdateCloud, "BTN_UpdateCloud")
        Me.BTN_UpdateCloud.Name = "BTN_UpdateCloud"
        '
        'BTN_JobDisable
        '
        Me.BTN_JobDisable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobDisable, "BTN_JobDisable")
        Me.BTN_JobDisable.Name = "BTN_JobDisable"
        '
        'BTN_JobEnable
        '
        Me.BTN_JobEnable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobEnable, "BTN_JobEnable")
        Me.BTN_JobEnable.Name = "BTN_JobEnable"
        '
        'BTN_JobProp
        '
        Me.BTN_JobProp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobProp, "BTN_JobProp")
        Me.BTN_JobProp.Name = "BTN_JobProp"
        '
        'DBGrid_Jobs
        '
        Me.DBGrid_Jobs.AllowUserToAddRows = False
        Me.DBGrid_Jobs.AllowUserToDeleteRows = False
        Me.DBGrid_Jobs.AllowUserToResizeColumns = False
        Me.DBGrid_Jobs.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        Me.DBGrid_Jobs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DBGrid_Jobs.BackgroundColor = System.Drawing.Color.White
        Me.DBGrid_Jobs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DBGrid_Jobs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        resources.ApplyResources(Me.DBGrid_Jobs, "DBGrid_Jobs")
        Me.DBGrid_Jobs.MultiSelect = False
        Me.DBGrid_Jobs.Name = "DBGrid_Jobs"
        Me.DBGrid_Jobs.RowHeadersVisible = False
        Me.DBGrid_Jobs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DBGrid_Jobs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBGrid_Jobs.ShowCellErrors = False
        Me.DBGrid_Jobs.ShowCellToolTips = False
        Me.DBGrid_Jobs.ShowEditingIcon = False
        Me.DBGrid_Jobs.ShowRowErrors = False
        '
        'BTN_JobDel
        '
        Me.BTN_JobDel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobDel, "BTN_JobDel")
        Me.BTN_JobDel.Name = "BTN_JobDel"
        '
        'BTN_JobView
        '
        Me.BTN_JobView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobView, "BTN_JobView")
        Me.BTN_JobView.Name = "BTN_JobView"
        '
        'BTN_NewJobWiz
        '
        Me.BTN_NewJobWiz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_NewJobWiz, "BTN_NewJobWiz")
        Me.BTN_NewJobWiz.Name = "BTN_NewJobWiz"
        '
        'BTN_JobRunNow
        '
        Me.BTN_JobRunNow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_JobRunNow, "BTN_JobRunNow")
        Me.BTN_JobRunNow.Name = "BTN_JobRunNow"
        '
        'Panel_Dashboard
        '
        Me.Panel_Dashboard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Dashboard.Controls.Add(Me.ProgressBar1)
        Me.Panel_Dashboard.Controls.Add(Me.LBL_Loading)
        Me.Panel_Dashboard.Controls.Add(Me.lbl_Dash_Refresh)
        Me.Panel_Dashboard.Controls.Add(Me.DBGrid_Dash_Suggest)
        Me.Panel_Dashboard.Controls.Add(Me.DBGrid_Dash_Existing)
        resources.ApplyResources(Me.Panel_Dashboard, "Panel_Dashboard")
        Me.Panel_Dashboard.Name = "Panel_Dashboard"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Maximum = 10000
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'LBL_Loading
        '
        resources.ApplyResources(Me.LBL_Loading, "LBL_Loading")
        Me.LBL_Loading.Name = "LBL_Loading"
        '
        'lbl_Dash_Refresh
        '
        resources.ApplyResources(Me.lbl_Dash_Refresh, "lbl_Dash_Refresh")
        Me.lbl_Dash_Refresh.Name = "lbl_Dash_Refresh"
        '
        'DBGrid_Dash_Suggest
        '
        Me.DBGrid_Dash_Suggest.AllowUserToAddRows = False
        Me.DBGrid_Dash_Suggest.AllowUserToDeleteRows = False
        Me.DBGrid_Dash_Suggest.AllowUserToResizeColumns = False
        Me.DBGrid_Dash_Suggest.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DBGrid_Dash_Suggest.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DBGrid_Dash_Suggest.BackgroundColor = System.Drawing.Color.White
        Me.DBGrid_Dash_Suggest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DBGrid_Dash_Suggest.ColumnHeadersVisible = False
        Me.DBGrid_Dash_Suggest.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnF2
        resources.ApplyResources(Me.DBGrid_Dash_Suggest, "DBGrid_Dash_Suggest")
        Me.DBGrid_Dash_Suggest.MultiSelect = False
        Me.DBGrid_Dash_Suggest.Name = "DBGrid_Dash_Suggest"
        Me.DBGrid_Dash_Suggest.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DBGrid_Dash_Suggest.RowHeadersVisible = False
        Me.DBGrid_Dash_Suggest.RowTemplate.Height = 25
        Me.DBGrid_Dash_Suggest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DBGrid_Dash_Existing
        '
        Me.DBGrid_Dash_Existing.AllowUserToAddRows = False
        Me.DBGrid_Dash_Existing.AllowUserToDeleteRows = False
        Me.DBGrid_Dash_Existing.AllowUserToResizeColumns = False
        Me.DBGrid_Dash_Existing.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DBGrid_Dash_Existing.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DBGrid_Dash_Existing.BackgroundColor = System.Drawing.Color.White
        Me.DBGrid_Dash_Existing.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DBGrid_Dash_Existing.DefaultCellStyle = DataGridViewCellStyle4
        Me.DBGrid_Dash_Existing.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        resources.ApplyResources(Me.DBGrid_Dash_Existing, "DBGrid_Dash_Existing")
        Me.DBGrid_Dash_Existing.MultiSelect = False
        Me.DBGrid_Dash_Existing.Name = "DBGrid_Dash_Existing"
        Me.DBGrid_Dash_Existing.RowHeadersVisible = False
        Me.DBGrid_Dash_Existing.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DBGrid_Dash_Existing.RowTemplate.Height = 25
        Me.DBGrid_Dash_Existing.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBGrid_Dash_Existing.ShowCellErrors = False
        Me.DBGrid_Dash_Existing.ShowCellToolTips = False
        Me.DBGrid_Dash_Existing.ShowEditingIcon = False
        Me.DBGrid_Dash_Existing.ShowRowErrors = False
        '
        'Panel_Logs
        '
        Me.Panel_Logs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Logs.Controls.Add(Me.DBGrid_Logs)
        Me.Panel_Logs.Controls.Add(Me.Panel_Logs_Action)
        Me.Panel_Logs.Controls.Add(Me.Panel_LogSort)
        resources.ApplyResources(Me.Panel_Logs, "Panel_Logs")
        Me.Panel_Logs.Name = "Panel_Logs"
        '
        'DBGrid_Logs
        '
        Me.DBGrid_Logs.AllowUserToAddRows = False
        Me.DBGrid_Logs.AllowUserToDeleteRows = False
        Me.DBGrid_Logs.AllowUserToResizeColumns = False
        Me.DBGrid_Logs.AllowUserToResizeRows = False
        Me.DBGrid_Logs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DBGrid_Logs.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DBGrid_Logs.BackgroundColor = System.Drawing.Color.White
        Me.DBGrid_Logs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.MenuBar
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DBGrid_Logs.DefaultCellStyle = DataGridViewCellStyle5
        Me.DBGrid_Logs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DBGrid_Logs.GridColor = System.Drawing.Color.White
        resources.ApplyResources(Me.DBGrid_Logs, "DBGrid_Logs")
        Me.DBGrid_Logs.MultiSelect = False
        Me.DBGrid_Logs.Name = "DBGrid_Logs"
        Me.DBGrid_Logs.RowHeadersVisible = False
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBGrid_Logs.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DBGrid_Logs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBGrid_Logs.ShowCellErrors = False
        Me.DBGrid_Logs.ShowCellToolTips = False
        Me.DBGrid_Logs.ShowEditingIcon = False
        Me.DBGrid_Logs.ShowRowErrors = False
        Me.DBGrid_Logs.Tag = ""
        '
        'Panel_Logs_Action
        '
        Me.Panel_Logs_Action.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Logs_Action.Controls.Add(Me.BTN_Log_View)
        resources.ApplyResources(Me.Panel_Logs_Action, "Panel_Logs_Action")
        Me.Panel_Logs_Action.Name = "Panel_Logs_Action"
        '
        'BTN_Log_View
        '
        resources.ApplyResources(Me.BTN_Log_View, "BTN_Log_View")
        Me.BTN_Log_View.Name = "BTN_Log_View"
        Me.BTN_Log_View.UseVisualStyleBackColor = True
        '
        'Panel_LogSort
        '
        Me.Panel_LogSort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_LogSort.Controls.Add(Me.BTN_Log_Calendar)
        Me.Panel_LogSort.Controls.Add(Me.Txt_Log_Date)
        Me.Panel_LogSort.Controls.Add(Me.CB_Logs_Filter)
        Me.Panel_LogSort.Controls.Add(Me.RB_Logs_Result)
        Me.Panel_LogSort.Controls.Add(Me.RB_Logs_Date)
        Me.Panel_LogSort.Controls.Add(Me.RB_Logs_JobID)
        Me.Panel_LogSort.Controls.Add(Me.BTN_Logs_ClearFilter)
        Me.Panel_LogSort.Controls.Add(Me.BTN_Logs_ApplyFilter)
        Me.Panel_LogSort.Controls.Add(Me.DTPicker_LogSort)
        resources.ApplyResources(Me.Panel_LogSort, "Panel_LogSort")
        Me.Panel_LogSort.Name = "Panel_LogSort"
        '
        'BTN_Log_Calendar
        '
        resources.ApplyResources(Me.BTN_Log_Calendar, "BTN_Log_Calendar")
        Me.BTN_Log_Calendar.Name = "BTN_Log_Calendar"
        Me.BTN_Log_Calendar.UseVisualStyleBackColor = True
        '
        'Txt_Log_Date
        '
        resources.ApplyResources(Me.Txt_Log_Date, "Txt_Log_Date")
        Me.Txt_Log_Date.Name = "Txt_Log_Date"
        '
        'CB_Logs_Filter
        '
        Me.CB_Logs_Filter.FormattingEnabled = True
        resources.ApplyResources(Me.CB_Logs_Filter, "CB_Logs_Filter")
        Me.CB_Logs_Filter.Name = "CB_Logs_Filter"
        '
        'RB_Logs_Result
        '
        resources.ApplyResources(Me.RB_Logs_Result, "RB_Logs_Result")
        Me.RB_Logs_Result.Name = "RB_Logs_Result"
        Me.RB_Logs_Result.UseVisualStyleBackColor = True
        '
        'RB_Logs_Date
        '
        resources.ApplyResources(Me.RB_Logs_Date, "RB_Logs_Date")
        Me.RB_Logs_Date.Name = "RB_Logs_Date"
        Me.RB_Logs_Date.UseVisualStyleBackColor = True
        '
        'RB_Logs_JobID
        '
        resources.ApplyResources(Me.RB_Logs_JobID, "RB_Logs_JobID")
        Me.RB_Logs_JobID.Name = "RB_Logs_JobID"
        Me.RB_Logs_JobID.UseVisualStyleBackColor = True
        '
        'BTN_Logs_ClearFilter
        '
        resources.ApplyResources(Me.BTN_Logs_ClearFilter, "BTN_Logs_ClearFilter")
        Me.BTN_Logs_ClearFilter.Name = "BTN_Logs_ClearFilter"
        Me.BTN_Logs_ClearFilter.UseVisualStyleBackColor = True
        '
        'BTN_Logs_ApplyFilter
        '
        resources.ApplyResources(Me.BTN_Logs_ApplyFilter, "BTN_Logs_ApplyFilter")
        Me.BTN_Logs_ApplyFilter.Name = "BTN_Logs_ApplyFilter"
        Me.BTN_Logs_ApplyFilter.UseVisualStyleBackColor = True
        '
        'DTPicker_LogSort
        '
        resources.ApplyResources(Me.DTPicker_LogSort, "DTPicker_LogSort")
        Me.DTPicker_LogSort.Name = "DTPicker_LogSort"
        '
        'LBL_Dashboard
        '
        Me.LBL_Dashboard.BackColor = System.Drawing.Color.White
        Me.LBL_Dashboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.LBL_Dashboard, "LBL_Dashboard")
        Me.LBL_Dashboard.Name = "LBL_Dashboard"
        '
        'LBL_Backup
        '
        Me.LBL_Backup.BackColor = System.Drawing.Color.LightGray
        Me.LBL_Backup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Backup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.LBL_Backup, "LBL_Backup")
        Me.LBL_Backup.Name = "LBL_Backup"
        '
        'LBL_Logs
        '
        Me.LBL_Logs.BackColor = System.Drawing.Color.LightGray
        Me.LBL_Logs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Logs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.LBL_Logs, "LBL_Logs")
        Me.LBL_Logs.Name = "LBL_Logs"
        '
        'LBL_Settings
        '
        Me.LBL_Settings.BackColor = System.Drawing.Color.LightGray
        Me.LBL_Settings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Settings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.LBL_Settings, "LBL_Settings")
        Me.LBL_Settings.Name = "LBL_Settings"
        '
        'Panel_Settings
        '
        Me.Panel_Settings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Settings.Controls.Add(Me.BTN_Set_RemoteAdmin)
        Me.Panel_Settings.Controls.Add(Me.BTN_Set_ServCred)
        Me.Panel_Settings.Controls.Add(Me.BTN_Set_License)
        Me.Panel_Settings.Controls.Add(Me.BTN_Set_AppPass)
        Me.Panel_Settings.Controls.Add(Me.BTN_Set_Language)
        Me.Panel_Settings.Controls.Add(Me.BTN_Set_BR)
        Me.Panel_Settings.Controls.Add(Me.BTN_Set_DefEmail)
        Me.Panel_Settings.Controls.Add(Me.Panel_Set_License)
        Me.Panel_Settings.Controls.Add(Me.Panel_Set_BR)
        Me.Panel_Settings.Controls.Add(Me.Panel_Set_DefEmail)
        Me.Panel_Settings.Controls.Add(Me.Panel_Set_Credential)
        Me.Panel_Settings.Controls.Add(Me.Panel_Set_AppPass)
        Me.Panel_Settings.Controls.Add(Me.Panel_Set_Lang)
        Me.Panel_Settings.Controls.Add(Me.Panel_Set_RemoteAdmin)
        resources.ApplyResources(Me.Panel_Settings, "Panel_Settings")
        Me.Panel_Settings.Name = "Panel_Settings"
        '
        'BTN_Set_RemoteAdmin
        '
        Me.BTN_Set_RemoteAdmin.BackColor = System.Drawing.Color.White
        Me.BTN_Set_RemoteAdmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_Set_RemoteAdmin, "BTN_Set_RemoteAdmin")
        Me.BTN_Set_RemoteAdmin.Name = "BTN_Set_RemoteAdmin"
        '
        'BTN_Set_ServCred
        '
        Me.BTN_Set_ServCred.BackColor = System.Drawing.Color.White
        Me.BTN_Set_ServCred.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_Set_ServCred, "BTN_Set_ServCred")
        Me.BTN_Set_ServCred.Name = "BTN_Set_ServCred"
        '
        'BTN_Set_License
        '
        Me.BTN_Set_License.BackColor = System.Drawing.Color.White
        Me.BTN_Set_License.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_Set_License, "BTN_Set_License")
        Me.BTN_Set_License.Name = "BTN_Set_License"
        '
        'BTN_Set_AppPass
        '
        Me.BTN_Set_AppPass.BackColor = System.Drawing.Color.White
        Me.BTN_Set_AppPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_Set_AppPass, "BTN_Set_AppPass")
        Me.BTN_Set_AppPass.Name = "BTN_Set_AppPass"
        '
        'BTN_Set_Language
        '
        Me.BTN_Set_Language.BackColor = System.Drawing.Color.White
        Me.BTN_Set_Language.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_Set_Language, "BTN_Set_Language")
        Me.BTN_Set_Language.Name = "BTN_Set_Language"
        '
        'BTN_Set_BR
        '
        Me.BTN_Set_BR.BackColor = System.Drawing.Color.White
        Me.BTN_Set_BR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_Set_BR, "BTN_Set_BR")
        Me.BTN_Set_BR.Name = "BTN_Set_BR"
        '
        'BTN_Set_DefEmail
        '
        Me.BTN_Set_DefEmail.BackColor = System.Drawing.Color.White
        Me.BTN_Set_DefEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BTN_Set_DefEmail, "BTN_Set_DefEmail")
        Me.BTN_Set_DefEmail.Name = "BTN_Set_DefEmail"
        '
        'Panel_Set_License
        '
        Me.Panel_Set_License.BackColor = System.Drawing.Color.White
        Me.Panel_Set_License.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Set_License.Controls.Add(Me.Lbl_LicenseDaysLeftValue)
        Me.Panel_Set_License.Controls.Add(Me.Lbl_LicenseExpiryValue)
        Me.Panel_Set_License.Controls.Add(Me.Lbl_LicenseTypeValue)
        Me.Panel_Set_License.Controls.Add(Me.Lbl_LicenseDaysLeft)
        Me.Panel_Set_License.Controls.Add(Me.Lbl_LicenseExpiry)
        Me.Panel_Set_License.Controls.Add(Me.Lbl_LicenseType)
        Me.Panel_Set_License.Controls.Add(Me.PB_License)
        Me.Panel_Set_License.Controls.Add(Me.lbl_Set_License)
        resources.ApplyResources(Me.Panel_Set_License, "Panel_Set_License")
        Me.Panel_Set_License.ForeColor = System.Drawing.Color.Black
        Me.Panel_Set_License.Name = "Panel_Set_License"
        '
        'Lbl_LicenseDaysLeftValue
        '
        resources.ApplyResources(Me.Lbl_LicenseDaysLeftValue, "Lbl_LicenseDaysLeftValue")
        Me.Lbl_LicenseDaysLeftValue.Name = "Lbl_LicenseDaysLeftValue"
        '
        'Lbl_LicenseExpiryValue
        '
        resources.ApplyResources(Me.Lbl_LicenseExpiryValue, "Lbl_LicenseExpiryValue")
        Me.Lbl_LicenseExpiryValue.Name = "Lbl_LicenseExpiryValue"
        '
        'Lbl_LicenseTypeValue
        '
        resources.ApplyResources(Me.Lbl_LicenseTypeValue, "Lbl_LicenseTypeValue")
        Me.Lbl_LicenseTypeValue.Name = "Lbl_LicenseTypeValue"
        '
        'Lbl_LicenseDaysLeft
        '
        resources.ApplyResources(Me.Lbl_LicenseDaysLeft, "Lbl_LicenseDaysLeft")
        Me.Lbl_LicenseDaysLeft.Name = "Lbl_LicenseDaysLeft"
        '
        'Lbl_LicenseExpiry
        '
        resources.ApplyResources(Me.Lbl_LicenseExpiry, "Lbl_LicenseExpiry")
        Me.Lbl_LicenseExpiry.Name = "Lbl_LicenseExpiry"
        '
        'Lbl_LicenseType
        '
        resources.ApplyResources(Me.Lbl_LicenseType, "Lbl_LicenseType")
        Me.Lbl_LicenseType.Name = "Lbl_LicenseType"
        '
        'PB_License
        '
        resources.ApplyResources(Me.PB_License, "PB_License")
        Me.PB_License.Name = "PB_License"
        Me.PB_License.TabStop = False
        '
        'lbl_Set_License
        '
        Me.lbl_Set_License.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_License, "lbl_Set_License")
        Me.lbl_Set_License.Name = "lbl_Set_License"
        '
        'Panel_Set_BR
        '
        Me.Panel_Set_BR.BackColor = System.Drawing.Color.White
        Me.Panel_Set_BR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Set_BR.Controls.Add(Me.PB_BR)
        Me.Panel_Set_BR.Controls.Add(Me.lbl_Set_BackupAndRestore)
        Me.Panel_Set_BR.Controls.Add(Me.lbl_BR_Message)
        Me.Panel_Set_BR.Controls.Add(Me.LB_Set_Backup)
        Me.Panel_Set_BR.Controls.Add(Me.BTN_Set_BackupSelected)
        Me.Panel_Set_BR.Controls.Add(Me.BTN_Set_BackupAll)
        Me.Panel_Set_BR.Controls.Add(Me.txt_Set_Restore)
        Me.Panel_Set_BR.Controls.Add(Me.lbl_Set_Backup)
        Me.Panel_Set_BR.Controls.Add(Me.BTN_Set_RestoreBrowse)
        Me.Panel_Set_BR.Controls.Add(Me.BTN_Set_Restore)
        Me.Panel_Set_BR.Controls.Add(Me.lbl_Set_Restore)
        resources.ApplyResources(Me.Panel_Set_BR, "Panel_Set_BR")
        Me.Panel_Set_BR.ForeColor = System.Drawing.Color.Black
        Me.Panel_Set_BR.Name = "Panel_Set_BR"
        '
        'PB_BR
        '
        resources.ApplyResources(Me.PB_BR, "PB_BR")
        Me.PB_BR.Name = "PB_BR"
        Me.PB_BR.TabStop = False
        '
        'lbl_Set_BackupAndRestore
        '
        Me.lbl_Set_BackupAndRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_BackupAndRestore, "lbl_Set_BackupAndRestore")
        Me.lbl_Set_BackupAndRestore.Name = "lbl_Set_BackupAndRestore"
        '
        'lbl_BR_Message
        '
        Me.lbl_BR_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_BR_Message.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_BR_Message, "lbl_BR_Message")
        Me.lbl_BR_Message.Name = "lbl_BR_Message"
        '
        'LB_Set_Backup
        '
        Me.LB_Set_Backup.FormattingEnabled = True
        resources.ApplyResources(Me.LB_Set_Backup, "LB_Set_Backup")
        Me.LB_Set_Backup.Name = "LB_Set_Backup"
        '
        'BTN_Set_BackupSelected
        '
        resources.ApplyResources(Me.BTN_Set_BackupSelected, "BTN_Set_BackupSelected")
        Me.BTN_Set_BackupSelected.Name = "BTN_Set_BackupSelected"
        Me.BTN_Set_BackupSelected.UseVisualStyleBackColor = True
        '
        'BTN_Set_BackupAll
        '
        resources.ApplyResources(Me.BTN_Set_BackupAll, "BTN_Set_BackupAll")
        Me.BTN_Set_BackupAll.Name = "BTN_Set_BackupAll"
        Me.BTN_Set_BackupAll.UseVisualStyleBackColor = True
        '
        'txt_Set_Restore
        '
        resources.ApplyResources(Me.txt_Set_Restore, "txt_Set_Restore")
        Me.txt_Set_Restore.Name = "txt_Set_Restore"
        Me.txt_Set_Restore.ReadOnly = True
        '
        'lbl_Set_Backup
        '
        Me.lbl_Set_Backup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_Backup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_Backup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_Backup, "lbl_Set_Backup")
        Me.lbl_Set_Backup.Name = "lbl_Set_Backup"
        '
        'BTN_Set_RestoreBrowse
        '
        resources.ApplyResources(Me.BTN_Set_RestoreBrowse, "BTN_Set_RestoreBrowse")
        Me.BTN_Set_RestoreBrowse.Name = "BTN_Set_RestoreBrowse"
        Me.BTN_Set_RestoreBrowse.UseVisualStyleBackColor = True
        '
        'BTN_Set_Restore
        '
        resources.ApplyResources(Me.BTN_Set_Restore, "BTN_Set_Restore")
        Me.BTN_Set_Restore.Name = "BTN_Set_Restore"
        Me.BTN_Set_Restore.UseVisualStyleBackColor = True
        '
        'lbl_Set_Restore
        '
        Me.lbl_Set_Restore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_Restore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_Restore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_Restore, "lbl_Set_Restore")
        Me.lbl_Set_Restore.Name = "lbl_Set_Restore"
        '
        'Panel_Set_DefEmail
        '
        Me.Panel_Set_DefEmail.BackColor = System.Drawing.Color.White
        Me.Panel_Set_DefEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Set_DefEmail.Controls.Add(Me.PB_Email)
        Me.Panel_Set_DefEmail.Controls.Add(Me.lbl_Set_DefaultEmail)
        Me.Panel_Set_DefEmail.Controls.Add(Me.RB_Set_defEnable)
        Me.Panel_Set_DefEmail.Controls.Add(Me.RB_Set_defDisable)
        Me.Panel_Set_DefEmail.Controls.Add(Me.lbl_Email_Message)
        Me.Panel_Set_DefEmail.Controls.Add(Me.BTN_Set_defTestMail)
        Me.Panel_Set_DefEmail.Controls.Add(Me.BTN_Set_defSave)
        Me.Panel_Set_DefEmail.Controls.Add(Me.txt_Set_defUN)
        Me.Panel_Set_DefEmail.Controls.Add(Me.txt_Set_defPW)
        Me.Panel_Set_DefEmail.Controls.Add(Me.txt_Set_defSMTP)
        Me.Panel_Set_DefEmail.Controls.Add(Me.txt_Set_defRecipient)
        Me.Panel_Set_DefEmail.Controls.Add(Me.txt_Set_defSender)
        Me.Panel_Set_DefEmail.Controls.Add(Me.CHK_Set_defAuth)
        Me.Panel_Set_DefEmail.Controls.Add(Me.lbl_Set_defPW)
        Me.Panel_Set_DefEmail.Controls.Add(Me.lbl_Set_defUN)
        Me.Panel_Set_DefEmail.Controls.Add(Me.lbl_Set_defSMTP)
        Me.Panel_Set_DefEmail.Controls.Add(Me.lbl_Set_defRecipient)
        Me.Panel_Set_DefEmail.Controls.Add(Me.lbl_Set_defSender)
        resources.ApplyResources(Me.Panel_Set_DefEmail, "Panel_Set_DefEmail")
        Me.Panel_Set_DefEmail.ForeColor = System.Drawing.Color.Black
        Me.Panel_Set_DefEmail.Name = "Panel_Set_DefEmail"
        '
        'PB_Email
        '
        resources.ApplyResources(Me.PB_Email, "PB_Email")
        Me.PB_Email.Name = "PB_Email"
        Me.PB_Email.TabStop = False
        '
        'lbl_Set_DefaultEmail
        '
        Me.lbl_Set_DefaultEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_DefaultEmail, "lbl_Set_DefaultEmail")
        Me.lbl_Set_DefaultEmail.Name = "lbl_Set_DefaultEmail"
        '
        'RB_Set_defEnable
        '
        resources.ApplyResources(Me.RB_Set_defEnable, "RB_Set_defEnable")
        Me.RB_Set_defEnable.ForeColor = System.Drawing.Color.Black
        Me.RB_Set_defEnable.Name = "RB_Set_defEnable"
        Me.RB_Set_defEnable.TabStop = True
        Me.RB_Set_defEnable.UseVisualStyleBackColor = True
        '
        'RB_Set_defDisable
        '
        resources.ApplyResources(Me.RB_Set_defDisable, "RB_Set_defDisable")
        Me.RB_Set_defDisable.ForeColor = System.Drawing.Color.Black
        Me.RB_Set_defDisable.Name = "RB_Set_defDisable"
        Me.RB_Set_defDisable.TabStop = True
        Me.RB_Set_defDisable.UseVisualStyleBackColor = True
        '
        'lbl_Email_Message
        '
        Me.lbl_Email_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Email_Message.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_Email_Message, "lbl_Email_Message")
        Me.lbl_Email_Message.Name = "lbl_Email_Message"
        '
        'BTN_Set_defTestMail
        '
        resources.ApplyResources(Me.BTN_Set_defTestMail, "BTN_Set_defTestMail")
        Me.BTN_Set_defTestMail.Name = "BTN_Set_defTestMail"
        Me.BTN_Set_defTestMail.UseVisualStyleBackColor = True
        '
        'BTN_Set_defSave
        '
        resources.ApplyResources(Me.BTN_Set_defSave, "BTN_Set_defSave")
        Me.BTN_Set_defSave.Name = "BTN_Set_defSave"
        Me.BTN_Set_defSave.UseVisualStyleBackColor = True
        '
        'txt_Set_defUN
        '
        resources.ApplyResources(Me.txt_Set_defUN, "txt_Set_defUN")
        Me.txt_Set_defUN.Name = "txt_Set_defUN"
        '
        'txt_Set_defPW
        '
        resources.ApplyResources(Me.txt_Set_defPW, "txt_Set_defPW")
        Me.txt_Set_defPW.Name = "txt_Set_defPW"
        '
        'txt_Set_defSMTP
        '
        resources.ApplyResources(Me.txt_Set_defSMTP, "txt_Set_defSMTP")
        Me.txt_Set_defSMTP.Name = "txt_Set_defSMTP"
        '
        'txt_Set_defRecipient
        '
        resources.ApplyResources(Me.txt_Set_defRecipient, "txt_Set_defRecipient")
        Me.txt_Set_defRecipient.Name = "txt_Set_defRecipient"
        '
        'txt_Set_defSender
        '
        resources.ApplyResources(Me.txt_Set_defSender, "txt_Set_defSender")
        Me.txt_Set_defSender.Name = "txt_Set_defSender"
        '
        'CHK_Set_defAuth
        '
        resources.ApplyResources(Me.CHK_Set_defAuth, "CHK_Set_defAuth")
        Me.CHK_Set_defAuth.Name = "CHK_Set_defAuth"
        Me.CHK_Set_defAuth.UseVisualStyleBackColor = True
        '
        'lbl_Set_defPW
        '
        Me.lbl_Set_defPW.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_defPW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_defPW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_defPW, "lbl_Set_defPW")
        Me.lbl_Set_defPW.Name = "lbl_Set_defPW"
        '
        'lbl_Set_defUN
        '
        Me.lbl_Set_defUN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_defUN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_defUN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_defUN, "lbl_Set_defUN")
        Me.lbl_Set_defUN.Name = "lbl_Set_defUN"
        '
        'lbl_Set_defSMTP
        '
        Me.lbl_Set_defSMTP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_defSMTP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_defSMTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_defSMTP, "lbl_Set_defSMTP")
        Me.lbl_Set_defSMTP.Name = "lbl_Set_defSMTP"
        '
        'lbl_Set_defRecipient
        '
        Me.lbl_Set_defRecipient.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_defRecipient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_defRecipient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_defRecipient, "lbl_Set_defRecipient")
        Me.lbl_Set_defRecipient.Name = "lbl_Set_defRecipient"
        '
        'lbl_Set_defSender
        '
        Me.lbl_Set_defSender.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_defSender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_defSender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_defSender, "lbl_Set_defSender")
        Me.lbl_Set_defSender.Name = "lbl_Set_defSender"
        '
        'Panel_Set_Credential
        '
        Me.Panel_Set_Credential.BackColor = System.Drawing.Color.White
        Me.Panel_Set_Credential.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Set_Credential.Controls.Add(Me.PB_ServCred)
        Me.Panel_Set_Credential.Controls.Add(Me.lbl_Set_ServiceCredential)
        Me.Panel_Set_Credential.Controls.Add(Me.lbl_Credential_Message)
        Me.Panel_Set_Credential.Controls.Add(Me.lbl_ServicePW)
        Me.Panel_Set_Credential.Controls.Add(Me.BTN_Set_ServiceApply)
        Me.Panel_Set_Credential.Controls.Add(Me.txt_Set_ServicePW)
        Me.Panel_Set_Credential.Controls.Add(Me.lbl_ServiceUN)
        Me.Panel_Set_Credential.Controls.Add(Me.txt_Set_ServiceUN)
        resources.ApplyResources(Me.Panel_Set_Credential, "Panel_Set_Credential")
        Me.Panel_Set_Credential.ForeColor = System.Drawing.Color.Black
        Me.Panel_Set_Credential.Name = "Panel_Set_Credential"
        '
        'PB_ServCred
        '
        resources.ApplyResources(Me.PB_ServCred, "PB_ServCred")
        Me.PB_ServCred.Name = "PB_ServCred"
        Me.PB_ServCred.TabStop = False
        '
        'lbl_Set_ServiceCredential
        '
        Me.lbl_Set_ServiceCredential.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_ServiceCredential, "lbl_Set_ServiceCredential")
        Me.lbl_Set_ServiceCredential.Name = "lbl_Set_ServiceCredential"
        '
        'lbl_Credential_Message
        '
        Me.lbl_Credential_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_Credential_Message, "lbl_Credential_Message")
        Me.lbl_Credential_Message.Name = "lbl_Credential_Message"
        '
        'lbl_ServicePW
        '
        Me.lbl_ServicePW.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_ServicePW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ServicePW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_ServicePW, "lbl_ServicePW")
        Me.lbl_ServicePW.Name = "lbl_ServicePW"
        '
        'BTN_Set_ServiceApply
        '
        Me.BTN_Set_ServiceApply.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.BTN_Set_ServiceApply, "BTN_Set_ServiceApply")
        Me.BTN_Set_ServiceApply.Name = "BTN_Set_ServiceApply"
        Me.BTN_Set_ServiceApply.UseVisualStyleBackColor = False
        '
        'txt_Set_ServicePW
        '
        resources.ApplyResources(Me.txt_Set_ServicePW, "txt_Set_ServicePW")
        Me.txt_Set_ServicePW.Name = "txt_Set_ServicePW"
        '
        'lbl_ServiceUN
        '
        Me.lbl_ServiceUN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_ServiceUN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ServiceUN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_ServiceUN, "lbl_ServiceUN")
        Me.lbl_ServiceUN.Name = "lbl_ServiceUN"
        '
        'txt_Set_ServiceUN
        '
        resources.ApplyResources(Me.txt_Set_ServiceUN, "txt_Set_ServiceUN")
        Me.txt_Set_ServiceUN.Name = "txt_Set_ServiceUN"
        '
        'Panel_Set_AppPass
        '
        Me.Panel_Set_AppPass.BackColor = System.Drawing.Color.White
        Me.Panel_Set_AppPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Set_AppPass.Controls.Add(Me.PB_AppPass)
        Me.Panel_Set_AppPass.Controls.Add(Me.lbl_Set_AppPass)
        Me.Panel_Set_AppPass.Controls.Add(Me.lbl_AppPass_Message)
        Me.Panel_Set_AppPass.Controls.Add(Me.lbl_Set_AdminNewPW)
        Me.Panel_Set_AppPass.Controls.Add(Me.txt_Set_AdminVerify)
        Me.Panel_Set_AppPass.Controls.Add(Me.CHK_Set_EnPassword)
        Me.Panel_Set_AppPass.Controls.Add(Me.lbl_Set_AdminVerify)
        Me.Panel_Set_AppPass.Controls.Add(Me.BTN_Set_AdmPW)
        Me.Panel_Set_AppPass.Controls.Add(Me.txt_Set_AdminNewPW)
        Me.Panel_Set_AppPass.Controls.Add(Me.lbl_Set_AdminPW)
        Me.Panel_Set_AppPass.Controls.Add(Me.txt_Set_AdminPW)
        Me.Panel_Set_AppPass.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Panel_Set_AppPass, "Panel_Set_AppPass")
        Me.Panel_Set_AppPass.Name = "Panel_Set_AppPass"
        '
        'PB_AppPass
        '
        resources.ApplyResources(Me.PB_AppPass, "PB_AppPass")
        Me.PB_AppPass.Name = "PB_AppPass"
        Me.PB_AppPass.TabStop = False
        '
        'lbl_Set_AppPass
        '
        Me.lbl_Set_AppPass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_AppPass, "lbl_Set_AppPass")
        Me.lbl_Set_AppPass.Name = "lbl_Set_AppPass"
        '
        'lbl_AppPass_Message
        '
        Me.lbl_AppPass_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AppPass_Message.ForeColor = System.Drawing.Color.DodgerBlue
        resources.ApplyResources(Me.lbl_AppPass_Message, "lbl_AppPass_Message")
        Me.lbl_AppPass_Message.Name = "lbl_AppPass_Message"
        '
        'lbl_Set_AdminNewPW
        '
        Me.lbl_Set_AdminNewPW.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_AdminNewPW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_AdminNewPW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_AdminNewPW, "lbl_Set_AdminNewPW")
        Me.lbl_Set_AdminNewPW.Name = "lbl_Set_AdminNewPW"
        '
        'txt_Set_AdminVerify
        '
        resources.ApplyResources(Me.txt_Set_AdminVerify, "txt_Set_AdminVerify")
        Me.txt_Set_AdminVerify.Name = "txt_Set_AdminVerify"
        '
        'CHK_Set_EnPassword
        '
        resources.ApplyResources(Me.CHK_Set_EnPassword, "CHK_Set_EnPassword")
        Me.CHK_Set_EnPassword.Name = "CHK_Set_EnPassword"
        Me.CHK_Set_EnPassword.UseVisualStyleBackColor = True
        '
        'lbl_Set_AdminVerify
        '
        Me.lbl_Set_AdminVerify.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_AdminVerify.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_AdminVerify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_AdminVerify, "lbl_Set_AdminVerify")
        Me.lbl_Set_AdminVerify.Name = "lbl_Set_AdminVerify"
        '
        'BTN_Set_AdmPW
        '
        resources.ApplyResources(Me.BTN_Set_AdmPW, "BTN_Set_AdmPW")
        Me.BTN_Set_AdmPW.Name = "BTN_Set_AdmPW"
        Me.BTN_Set_AdmPW.UseVisualStyleBackColor = True
        '
        'txt_Set_AdminNewPW
        '
        resources.ApplyResources(Me.txt_Set_AdminNewPW, "txt_Set_AdminNewPW")
        Me.txt_Set_AdminNewPW.Name = "txt_Set_AdminNewPW"
        '
        'lbl_Set_AdminPW
        '
        Me.lbl_Set_AdminPW.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Set_AdminPW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Set_AdminPW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_AdminPW, "lbl_Set_AdminPW")
        Me.lbl_Set_AdminPW.Name = "lbl_Set_AdminPW"
        '
        'txt_Set_AdminPW
        '
        resources.ApplyResources(Me.txt_Set_AdminPW, "txt_Set_AdminPW")
        Me.txt_Set_AdminPW.Name = "txt_Set_AdminPW"
        '
        'Panel_Set_Lang
        '
        Me.Panel_Set_Lang.BackColor = System.Drawing.Color.White
        Me.Panel_Set_Lang.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Set_Lang.Controls.Add(Me.PB_Language)
        Me.Panel_Set_Lang.Controls.Add(Me.lbl_Language_Message)
        Me.Panel_Set_Lang.Controls.Add(Me.RB_Set_Lang_CHT)
        Me.Panel_Set_Lang.Controls.Add(Me.RB_Set_Lang_CHS)
        Me.Panel_Set_Lang.Controls.Add(Me.RB_Set_Lang_Eng)
        Me.Panel_Set_Lang.Controls.Add(Me.BTN_Set_Lang_Change)
        Me.Panel_Set_Lang.Controls.Add(Me.lbl_Set_Language)
        resources.ApplyResources(Me.Panel_Set_Lang, "Panel_Set_Lang")
        Me.Panel_Set_Lang.ForeColor = System.Drawing.Color.Black
        Me.Panel_Set_Lang.Name = "Panel_Set_Lang"
        '
        'PB_Language
        '
        resources.ApplyResources(Me.PB_Language, "PB_Language")
        Me.PB_Language.Name = "PB_Language"
        Me.PB_Language.TabStop = False
        '
        'lbl_Language_Message
        '
        Me.lbl_Language_Message.BackColor = System.Drawing.Color.White
        Me.lbl_Language_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_Language_Message, "lbl_Language_Message")
        Me.lbl_Language_Message.Name = "lbl_Language_Message"
        '
        'RB_Set_Lang_CHT
        '
        resources.ApplyResources(Me.RB_Set_Lang_CHT, "RB_Set_Lang_CHT")
        Me.RB_Set_Lang_CHT.Name = "RB_Set_Lang_CHT"
        Me.RB_Set_Lang_CHT.TabStop = True
        Me.RB_Set_Lang_CHT.UseVisualStyleBackColor = True
        '
        'RB_Set_Lang_CHS
        '
        resources.ApplyResources(Me.RB_Set_Lang_CHS, "RB_Set_Lang_CHS")
        Me.RB_Set_Lang_CHS.Name = "RB_Set_Lang_CHS"
        Me.RB_Set_Lang_CHS.TabStop = True
        Me.RB_Set_Lang_CHS.UseVisualStyleBackColor = True
        '
        'RB_Set_Lang_Eng
        '
        resources.ApplyResources(Me.RB_Set_Lang_Eng, "RB_Set_Lang_Eng")
        Me.RB_Set_Lang_Eng.Name = "RB_Set_Lang_Eng"
        Me.RB_Set_Lang_Eng.TabStop = True
        Me.RB_Set_Lang_Eng.UseVisualStyleBackColor = True
        '
        'BTN_Set_Lang_Change
        '
        resources.ApplyResources(Me.BTN_Set_Lang_Change, "BTN_Set_Lang_Change")
        Me.BTN_Set_Lang_Change.Name = "BTN_Set_Lang_Change"
        Me.BTN_Set_Lang_Change.UseVisualStyleBackColor = True
        '
        'lbl_Set_Language
        '
        Me.lbl_Set_Language.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lbl_Set_Language, "lbl_Set_Language")
        Me.lbl_Set_Language.Name = "lbl_Set_Language"
        '
        'Panel_Set_RemoteAdmin
        '
        Me.Panel_Set_RemoteAdmin.BackColor = System.Drawing.Color.White
        Me.Panel_Set_RemoteAdmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.lbl_RA_Status_Value)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.lbl_RA_Status)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.lbl_RA_Message)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.txt_Set_RA_Cloud)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.txt_Set_RA_LocalPort)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.txt_Set_RA_Local)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.Lbl_RA_Cloud)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.Lbl_RA_LocalPort)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.Lbl_RA_Local)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.BTN_Set_RemoteAdmin_Apply)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.RB_Set_RemoteAdmin_Cloud)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.RB_Set_RemoteAdmin_Local)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.CHK_Set_RemoteAdmin)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.PB_RemoteAdmin)
        Me.Panel_Set_RemoteAdmin.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel_Set_RemoteAdmin, "Panel_Set_RemoteAdmin")
        Me.Panel_Set_RemoteAdmin.ForeColor = System.Drawing.Color.Black
        Me.Panel_Set_RemoteAdmin.Name = "Panel_Set_RemoteAdmin"
        '
        'lbl_RA_Status_Value
        '
        resources.ApplyResources(Me.lbl_RA_Status_Value, "lbl_RA_Status_Value")
        Me.lbl_RA_Status_Value.Name = "lbl_RA_Status_Value"
        '
        'lbl_RA_Status
        '
        resources.ApplyResources(Me.lbl_RA_Status, "lbl_RA_Status")
        Me.lbl_RA_Status.Name = "lbl_RA_Status"
        '
        'lbl_RA_Message
        '
        Me.lbl_RA_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RA_Message.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_RA_Message, "lbl_RA_Message")
        Me.lbl_RA_Message.Name = "lbl_RA_Message"
        '
        'txt_Set_RA_Cloud
        '
        resources.ApplyResources(Me.txt_Set_RA_Cloud, "txt_Set_RA_Cloud")
        Me.txt_Set_RA_Cloud.Name = "txt_Set_RA_Cloud"
        '
        'txt_Set_RA_LocalPort
        '
        resources.ApplyResources(Me.txt_Set_RA_LocalPort, "txt_Set_RA_LocalPort")
        Me.txt_Set_RA_LocalPort.Name = "txt_Set_RA_LocalPort"
        '
        'txt_Set_RA_Local
        '
        resources.ApplyResources(Me.txt_Set_RA_Local, "txt_Set_RA_Local")
        Me.txt_Set_RA_Local.Name = "txt_Set_RA_Local"
        '
        'Lbl_RA_Cloud
        '
        resources.ApplyResources(Me.Lbl_RA_Cloud, "Lbl_RA_Cloud")
        Me.Lbl_RA_Cloud.Name = "Lbl_RA_Cloud"
        '
        'Lbl_RA_LocalPort
        '
        resources.ApplyResources(Me.Lbl_RA_LocalPort, "Lbl_RA_LocalPort")
        Me.Lbl_RA_LocalPort.Name = "Lbl_RA_LocalPort"
        '
        'Lbl_RA_Local
        '
        resources.ApplyResources(Me.Lbl_RA_Local, "Lbl_RA_Local")
        Me.Lbl_RA_Local.Name = "Lbl_RA_Local"
        '
        'BTN_Set_RemoteAdmin_Apply
        '
        resources.ApplyResources(Me.BTN_Set_RemoteAdmin_Apply, "BTN_Set_RemoteAdmin_Apply")
        Me.BTN_Set_RemoteAdmin_Apply.Name = "BTN_Set_RemoteAdmin_Apply"
        Me.BTN_Set_RemoteAdmin_Apply.UseVisualStyleBackColor = True
        '
        'RB_Set_RemoteAdmin_Cloud
        '
        resources.ApplyResources(Me.RB_Set_RemoteAdmin_Cloud, "RB_Set_RemoteAdmin_Cloud")
        Me.RB_Set_RemoteAdmin_Cloud.Name = "RB_Set_RemoteAdmin_Cloud"
        Me.RB_Set_RemoteAdmin_Cloud.TabStop = True
        Me.RB_Set_RemoteAdmin_Cloud.UseVisualStyleBackColor = True
        '
        'RB_Set_RemoteAdmin_Local
        '
        resources.ApplyResources(Me.RB_Set_RemoteAdmin_Local, "RB_Set_RemoteAdmin_Local")
        Me.RB_Set_RemoteAdmin_Local.Name = "RB_Set_RemoteAdmin_Local"
        Me.RB_Set_RemoteAdmin_Local.TabStop = True
        Me.RB_Set_RemoteAdmin_Local.UseVisualStyleBackColor = True
        '
        'CHK_Set_RemoteAdmin
        '
        resources.ApplyResources(Me.CHK_Set_RemoteAdmin, "CHK_Set_RemoteAdmin")
        Me.CHK_Set_RemoteAdmin.Name = "CHK_Set_RemoteAdmin"
        Me.CHK_Set_RemoteAdmin.UseVisualStyleBackColor = True
        '
        'PB_RemoteAdmin
        '
        resources.ApplyResources(Me.PB_RemoteAdmin, "PB_RemoteAdmin")
        Me.PB_RemoteAdmin.Name = "PB_RemoteAdmin"
        Me.PB_RemoteAdmin.TabStop = False
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewBackupJobToolStripMenuItem, Me.ViewLogsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'NewBackupJobToolStripMenuItem
        '
        resources.ApplyResources(Me.NewBackupJobToolStripMenuItem, "NewBackupJobToolStripMenuItem")
        Me.NewBackupJobToolStripMenuItem.Name = "NewBackupJobToolStripMenuItem"
        '
        'ViewLogsToolStripMenuItem
        '
        resources.ApplyResources(Me.ViewLogsToolStripMenuItem, "ViewLogsToolStripMenuItem")
        Me.ViewLogsToolStripMenuItem.Name = "ViewLogsToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmailNotTSMI, Me.BackupAndRestoreTSMI, Me.LicenseTSMI, Me.LanguageTSMI, Me.AppPassTSMI, Me.ServCredTSMI, Me.RemoteAdminTMSI})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        resources.ApplyResources(Me.SettingsToolStripMenuItem, "SettingsToolStripMenuItem")
        '
        'EmailNotTSMI
        '
        Me.EmailNotTSMI.Name = "EmailNotTSMI"
        resources.ApplyResources(Me.EmailNotTSMI, "EmailNotTSMI")
        '
        'BackupAndRestoreTSMI
        '
        Me.BackupAndRestoreTSMI.Name = "BackupAndRestoreTSMI"
        resources.ApplyResources(Me.BackupAndRestoreTSMI, "BackupAndRestoreTSMI")
        '
        'LicenseTSMI
        '
        Me.LicenseTSMI.Name = "LicenseTSMI"
        resources.ApplyResources(Me.LicenseTSMI, "LicenseTSMI")
        '
        'LanguageTSMI
        '
        Me.LanguageTSMI.Name = "LanguageTSMI"
        resources.ApplyResources(Me.LanguageTSMI, "LanguageTSMI")
        '
        'AppPassTSMI
        '
        Me.AppPassTSMI.Name = "AppPassTSMI"
        resources.ApplyResources(Me.AppPassTSMI, "AppPassTSMI")
        '
        'ServCredTSMI
        '
        Me.ServCredTSMI.Name = "ServCredTSMI"
        resources.ApplyResources(Me.ServCredTSMI, "ServCredTSMI")
        '
        'RemoteAdminTMSI
        '
        Me.RemoteAdminTMSI.Name = "RemoteAdminTMSI"
        resources.ApplyResources(Me.RemoteAdminTMSI, "RemoteAdminTMSI")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutDalneNexToolStripMenuItem, Me.CheckForUpdateToolStripMenuItem, Me.ContactSupportToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'AboutDalneNexToolStripMenuItem
        '
        Me.AboutDalneNexToolStripMenuItem.Name = "AboutDalneNexToolStripMenuItem"
        resources.ApplyResources(Me.AboutDalneNexToolStripMenuItem, "AboutDalneNexToolStripMenuItem")
        '
        'CheckForUpdateToolStripMenuItem
        '
        resources.ApplyResources(Me.CheckForUpdateToolStripMenuItem, "CheckForUpdateToolStripMenuItem")
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        '
        'ContactSupportToolStripMenuItem
        '
        Me.ContactSupportToolStripMenuItem.Name = "ContactSupportToolStripMenuItem"
        resources.ApplyResources(Me.ContactSupportToolStripMenuItem, "ContactSupportToolStripMenuItem")
        '
        'PanelFiller2
        '
        Me.PanelFiller2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelFiller2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PanelFiller2, "PanelFiller2")
        Me.PanelFiller2.Name = "PanelFiller2"
        '
        'LBL_Svr_ComName
        '
        resources.ApplyResources(Me.LBL_Svr_ComName, "LBL_Svr_ComName")
        Me.LBL_Svr_ComName.ForeColor = System.Drawing.Color.Black
        Me.LBL_Svr_ComName.Name = "LBL_Svr_ComName"
        '
        'LBL_Svr_Manufacturer
        '
        Me.LBL_Svr_Manufacturer.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.LBL_Svr_Manufacturer, "LBL_Svr_Manufacturer")
        Me.LBL_Svr_Manufacturer.Name = "LBL_Svr_Manufacturer"
        '
        'LBL_Svr_Model
        '
        Me.LBL_Svr_Model.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.LBL_Svr_Model, "LBL_Svr_Model")
        Me.LBL_Svr_Model.Name = "LBL_Svr_Model"
        '
        'LBL_Svr_OS
        '
        resources.ApplyResources(Me.LBL_Svr_OS, "LBL_Svr_OS")
        Me.LBL_Svr_OS.ForeColor = System.Drawing.Color.Black
        Me.LBL_Svr_OS.Name = "LBL_Svr_OS"
        '
        'LBL_Svr_MachineID
        '
        Me.LBL_Svr_MachineID.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.LBL_Svr_MachineID, "LBL_Svr_MachineID")
        Me.LBL_Svr_MachineID.Name = "LBL_Svr_MachineID"
        '
        'TimerDashBoard
        '
        Me.TimerDashBoard.Enabled = True
        Me.TimerDashBoard.Interval = 1000
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PanelFiller1
        '
        Me.PanelFiller1.BackColor = System.Drawing.Color.White
        Me.PanelFiller1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFiller1.Controls.Add(Me.PictureBox1)
        Me.PanelFiller1.Controls.Add(Me.LBL_Svr_MachineID)
        Me.PanelFiller1.Controls.Add(Me.LBL_Svr_Model)
        Me.PanelFiller1.Controls.Add(Me.LBL_Svr_OS)
        Me.PanelFiller1.Controls.Add(Me.LBL_Svr_Manufacturer)
        Me.PanelFiller1.Controls.Add(Me.LBL_Svr_ComName)
        resources.ApplyResources(Me.PanelFiller1, "PanelFiller1")
        Me.PanelFiller1.Name = "PanelFiller1"
        '
        'TimerMessage
        '
        Me.TimerMessage.Enabled = True
        Me.TimerMessage.Interval = 1000
        '
        'TimerBackup
        '
        Me.TimerBackup.Enabled = True
        Me.TimerBackup.Interval = 1000
        '
        'DalneNex
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.LBL_Dashboard)
        Me.Controls.Add(Me.LBL_Settings)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.LBL_Logs)
        Me.Controls.Add(Me.LBL_Backup)
        Me.Controls.Add(Me.PanelFiller1)
        Me.Controls.Add(Me.PanelFiller2)
        Me.Controls.Add(Me.Panel_Backup)
        Me.Controls.Add(Me.Panel_Dashboard)
        Me.Controls.Add(Me.Panel_Settings)
        Me.Controls.Add(Me.Panel_Logs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DalneNex"
        Me.Panel_Backup.ResumeLayout(False)
        CType(Me.DBGrid_Jobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Dashboard.ResumeLayout(False)
        Me.Panel_Dashboard.PerformLayout()
        CType(Me.DBGrid_Dash_Suggest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBGrid_Dash_Existing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Logs.ResumeLayout(False)
        CType(Me.DBGrid_Logs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Logs_Action.ResumeLayout(False)
        Me.Panel_LogSort.ResumeLayout(False)
        Me.Panel_LogSort.PerformLayout()
        Me.Panel_Settings.ResumeLayout(False)
        Me.Panel_Set_License.ResumeLayout(False)
        Me.Panel_Set_License.PerformLayout()
        CType(Me.PB_License, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Set_BR.ResumeLayout(False)
        Me.Panel_Set_BR.PerformLayout()
        CType(Me.PB_BR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Set_DefEmail.ResumeLayout(False)
        Me.Panel_Set_DefEmail.PerformLayout()
        CType(Me.PB_Email, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Set_Credential.ResumeLayout(False)
        Me.Panel_Set_Credential.PerformLayout()
        CType(Me.PB_ServCred, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Set_AppPass.ResumeLayout(False)
        Me.Panel_Set_AppPass.PerformLayout()
        CType(Me.PB_AppPass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Set_Lang.ResumeLayout(False)
        Me.Panel_Set_Lang.PerformLayout()
        CType(Me.PB_Language, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Set_RemoteAdmin.ResumeLayout(False)
        Me.Panel_Set_RemoteAdmin.PerformLayout()
        CType(Me.PB_RemoteAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFiller1.ResumeLayout(False)
        Me.PanelFiller1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
