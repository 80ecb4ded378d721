<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewJobWizard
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
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Txt_Step1_Name = New System.Windows.Forms.TextBox
        Me.Lbl_Step1_Name = New System.Windows.Forms.Label
        Me.Lbl_Step1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Lbl_Step2_Type = New System.Windows.Forms.Label
        Me.BTN_Step2_NF = New System.Windows.Forms.Button
        Me.BTN_Step2_File = New System.Windows.Forms.Button
        Me.BTN_Step2_LF = New System.Windows.Forms.Button
        Me.Lbl_Step2_Details = New System.Windows.Forms.Label
        Me.Lbl_Step2 = New System.Windows.Forms.Label
        Me.Panel2_FilePanel = New System.Windows.Forms.Panel
        Me.BTN_Step2_FileBrowse = New System.Windows.Forms.Button
        Me.Txt_Step2_FilePath = New System.Windows.Forms.TextBox
        Me.Lbl_Step2_File = New System.Windows.Forms.Label
        Me.Panel2_VMPanel = New System.Windows.Forms.Panel
        Me.Txt_Step2_NFPath = New System.Windows.Forms.TextBox
        Me.Lbl_Step2_VMSelect = New System.Windows.Forms.Label
        Me.Lbl_Step2_NF = New System.Windows.Forms.Label
        Me.Panel2_LFPanel = New System.Windows.Forms.Panel
        Me.Txt_Step2_LFPath = New System.Windows.Forms.TextBox
        Me.BTN_Step2_LFBrowse = New System.Windows.Forms.Button
        Me.Lbl_Step2_LF = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BTN_Step3_ED = New System.Windows.Forms.Button
        Me.BTN_Step3_RS = New System.Windows.Forms.Button
        Me.BTN_Step3_NF = New System.Windows.Forms.Button
        Me.BTN_Step3_LF = New System.Windows.Forms.Button
        Me.Lbl_Step3_Details = New System.Windows.Forms.Label
        Me.Lbl_Step3_Type = New System.Windows.Forms.Label
        Me.Lbl_Step3 = New System.Windows.Forms.Label
        Me.Panel3_NFPanel = New System.Windows.Forms.Panel
        Me.Txt_Step3_NFPW = New System.Windows.Forms.TextBox
        Me.Txt_Step3_NFUser = New System.Windows.Forms.TextBox
        Me.Txt_Step3_NFDomain = New System.Windows.Forms.TextBox
        Me.Lbl_Step3_NFPW = New System.Windows.Forms.Label
        Me.Lbl_Step3_NFUser = New System.Windows.Forms.Label
        Me.Lbl_Step3_NFDomain = New System.Windows.Forms.Label
        Me.Lbl_Step3_NFCred = New System.Windows.Forms.Label
        Me.Lbl_Step3_NFPath = New System.Windows.Forms.Label
        Me.Txt_Step3_NFPath = New System.Windows.Forms.TextBox
        Me.Lbl_Step3_NF = New System.Windows.Forms.Label
        Me.Panel3_RDPanel = New System.Windows.Forms.Panel
        Me.CB_Step3_RDFolder = New System.Windows.Forms.ComboBox
        Me.CB_Step3_RDDrive = New System.Windows.Forms.ComboBox
        Me.Chk_Step3_RDNewFolder = New System.Windows.Forms.CheckBox
        Me.Lbl_Step3_RDFolder = New System.Windows.Forms.Label
        Me.Lbl_Step3_RDDrive = New System.Windows.Forms.Label
        Me.Txt_Step3_RDNewFolder = New System.Windows.Forms.TextBox
        Me.Lbl_Step3_RD = New System.Windows.Forms.Label
        Me.Panel3_RSPanel = New System.Windows.Forms.Panel
        Me.BTN_Step3_RSTest = New System.Windows.Forms.Button
        Me.Lbl_Step3_RSPW = New System.Windows.Forms.Label
        Me.Lbl_Step3_RSDir = New System.Windows.Forms.Label
        Me.Lbl_Step3_RSUN = New System.Windows.Forms.Label
        Me.Lbl_Step3_RSHost = New System.Windows.Forms.Label
        Me.Txt_Step3_RSPW = New System.Windows.Forms.TextBox
        Me.Txt_Step3_RSDir = New System.Windows.Forms.TextBox
        Me.Txt_Step3_RSUN = New System.Windows.Forms.TextBox
        Me.Txt_Step3_RSHost = New System.Windows.Forms.TextBox
        Me.Lbl_Step3_RS = New System.Windows.Forms.Label
        Me.Panel3_LFPanel = New System.Windows.Forms.Panel
        Me.BTN_Step3_LFBrowse = New System.Windows.Forms.Button
        Me.Txt_Step3_LFPath = New System.Windows.Forms.TextBox
        Me.Lbl_Step3_LF = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.BTN_Step4_Cal = New System.Windows.Forms.Button
        Me.DTPicker_Step4 = New System.Windows.Forms.DateTimePicker
        Me.Lbl_Step4_hhmm = New System.Windows.Forms.Label
        Me.CB_Step4_mm = New System.Windows.Forms.ComboBox
        Me.CB_Step4_hh = New System.Windows.Forms.ComboBox
        Me.Lbl_Step4_DDMMYYYY = New System.Windows.Forms.Label
        Me.Txt_Step4_YYYY = New System.Windows.Forms.TextBox
        Me.Txt_Step4_MM = New System.Windows.Forms.TextBox
        Me.Txt_Step4_DD = New System.Windows.Forms.TextBox
        Me.Lbl_Step4_Time = New System.Windows.Forms.Label
        Me.Lbl_Step4_Date = New System.Windows.Forms.Label
        Me.RB_Step4_Weekly = New System.Windows.Forms.RadioButton
        Me.RB_Step4_Daily = New System.Windows.Forms.RadioButton
        Me.RB_Step4_Hourly = New System.Windows.Forms.RadioButton
        Me.RB_Step4_Monthly = New System.Windows.Forms.RadioButton
        Me.Lbl_Step4_DateTime = New System.Windows.Forms.Label
        Me.Lbl_Step4_Occur = New System.Windows.Forms.Label
        Me.Lbl_Step4 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Txt_Step5_STTime = New System.Windows.Forms.TextBox
        Me.Txt_Step5_STDate = New System.Windows.Forms.TextBox
        Me.Txt_Step5_Occur = New System.Windows.Forms.TextBox
        Me.Txt_Step5_Des = New System.Windows.Forms.TextBox
        Me.Txt_Step5_DesType = New System.Windows.Forms.TextBox
        Me.Txt_Step5_Src = New System.Windows.Forms.TextBox
        Me.Txt_Step5_SrcType = New System.Windows.Forms.TextBox
        Me.Txt_Step5_JobName = New System.Windows.Forms.TextBox
        Me.Lbl_Step5_STTime = New System.Windows.Forms.Label
        Me.Lbl_Step5_SourceType = New System.Windows.Forms.Label
        Me.Lbl_Step5_Source = New System.Windows.Forms.Label
        Me.Lbl_Step5_DesType = New System.Windows.Forms.Label
        Me.Lbl_Step5_Des = New System.Windows.Forms.Label
        Me.Lbl_Step5_Occur = New System.Windows.Forms.Label
        Me.Lbl_Step5_STDate = New System.Windows.Forms.Label
        Me.Lbl_Step5_JobName = New System.Windows.Forms.Label
        Me.Lbl_Step5 = New System.Windows.Forms.Label
        Me.BTN_Back = New System.Windows.Forms.Button
        Me.BTN_Next = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.Lbl_Message = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Lbl_Counter = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel2_FilePanel.SuspendLayout()
        Me.Panel2_VMPanel.SuspendLayout()
        Me.Panel2_LFPanel.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel3_NFPanel.SuspendLayout()
        Me.Panel3_RDPanel.SuspendLayout()
        Me.Panel3_RSPanel.SuspendLayout()
        Me.Panel3_LFPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Txt_Step1_Name)
        Me.Panel1.Controls.Add(Me.Lbl_Step1_Name)
        Me.Panel1.Controls.Add(Me.Lbl_Step1)
        Me.Panel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 442)
        Me.Panel1.TabIndex = 0
        '
        'Txt_Step1_Name
        '
        Me.Txt_Step1_Name.Location = New System.Drawing.Point(208, 186)
        Me.Txt_Step1_Name.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step1_Name.Name = "Txt_Step1_Name"
        Me.Txt_Step1_Name.Size = New System.Drawing.Size(246, 22)
        Me.Txt_Step1_Name.TabIndex = 1
        '
        'Lbl_Step1_Name
        '
        Me.Lbl_Step1_Name.AutoSize = True
        Me.Lbl_Step1_Name.Location = New System.Drawing.Point(112, 188)
        Me.Lbl_Step1_Name.Name = "Lbl_Step1_Name"
        Me.Lbl_Step1_Name.Size = New System.Drawing.Size(75, 16)
        Me.Lbl_Step1_Name.TabIndex = 0
        Me.Lbl_Step1_Name.Text = "JOB NAME"
        '
        'Lbl_Step1
        '
        Me.Lbl_Step1.AutoSize = True
        Me.Lbl_Step1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step1.Location = New System.Drawing.Point(30, 32)
        Me.Lbl_Step1.Name = "Lbl_Step1"
        Me.Lbl_Step1.Size = New System.Drawing.Size(148, 19)
        Me.Lbl_Step1.TabIndex = 0
        Me.Lbl_Step1.Text = "1. Enter Job Name"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Lbl_Step2_Type)
        Me.Panel2.Controls.Add(Me.BTN_Step2_NF)
        Me.Panel2.Controls.Add(Me.BTN_Step2_File)
        Me.Panel2.Controls.Add(Me.BTN_Step2_LF)
        Me.Panel2.Controls.Add(Me.Lbl_Step2_Details)
        Me.Panel2.Controls.Add(Me.Lbl_Step2)
        Me.Panel2.Controls.Add(Me.Panel2_FilePanel)
        Me.Panel2.Controls.Add(Me.Panel2_VMPanel)
        Me.Panel2.Controls.Add(Me.Panel2_LFPanel)
        Me.Panel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(600, 442)
        Me.Panel2.TabIndex = 0
        Me.Panel2.Visible = False
        '
        'Lbl_Step2_Type
        '
        Me.Lbl_Step2_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Step2_Type.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step2_Type.Location = New System.Drawing.Point(75, 75)
        Me.Lbl_Step2_Type.Name = "Lbl_Step2_Type"
        Me.Lbl_Step2_Type.Size = New System.Drawing.Size(460, 24)
        Me.Lbl_Step2_Type.TabIndex = 0
        Me.Lbl_Step2_Type.Text = "Type"
        Me.Lbl_Step2_Type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_Step2_NF
        '
        Me.BTN_Step2_NF.Location = New System.Drawing.Point(396, 113)
        Me.BTN_Step2_NF.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step2_NF.Name = "BTN_Step2_NF"
        Me.BTN_Step2_NF.Size = New System.Drawing.Size(92, 99)
        Me.BTN_Step2_NF.TabIndex = 2
        Me.BTN_Step2_NF.Text = "NETWORK FOLDER"
        Me.BTN_Step2_NF.UseVisualStyleBackColor = True
        '
        'BTN_Step2_File
        '
        Me.BTN_Step2_File.Location = New System.Drawing.Point(118, 113)
        Me.BTN_Step2_File.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step2_File.Name = "BTN_Step2_File"
        Me.BTN_Step2_File.Size = New System.Drawing.Size(92, 99)
        Me.BTN_Step2_File.TabIndex = 2
        Me.BTN_Step2_File.Text = "FILE"
        Me.BTN_Step2_File.UseVisualStyleBackColor = True
        '
        'BTN_Step2_LF
        '
        Me.BTN_Step2_LF.Location = New System.Drawing.Point(258, 113)
        Me.BTN_Step2_LF.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step2_LF.Name = "BTN_Step2_LF"
        Me.BTN_Step2_LF.Size = New System.Drawing.Size(92, 99)
        Me.BTN_Step2_LF.TabIndex = 2
        Me.BTN_Step2_LF.Text = "LOCAL FOLDER"
        Me.BTN_Step2_LF.UseVisualStyleBackColor = True
        '
        'Lbl_Step2_Details
        '
        Me.Lbl_Step2_Details.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Step2_Details.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step2_Details.Location = New System.Drawing.Point(75, 232)
        Me.Lbl_Step2_Details.Name = "Lbl_Step2_Details"
        Me.Lbl_Step2_Details.Size = New System.Drawing.Size(460, 24)
        Me.Lbl_Step2_Details.TabIndex = 0
        Me.Lbl_Step2_Details.Text = "Details"
        Me.Lbl_Step2_Details.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step2
        '
        Me.Lbl_Step2.AutoSize = True
        Me.Lbl_Step2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step2.Location = New System.Drawing.Point(30, 32)
        Me.Lbl_Step2.Name = "Lbl_Step2"
        Me.Lbl_Step2.Size = New System.Drawing.Size(132, 19)
        Me.Lbl_Step2.TabIndex = 0
        Me.Lbl_Step2.Text = "2. Select Source"
        '
        'Panel2_FilePanel
        '
        Me.Panel2_FilePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2_FilePanel.Controls.Add(Me.BTN_Step2_FileBrowse)
        Me.Panel2_FilePanel.Controls.Add(Me.Txt_Step2_FilePath)
        Me.Panel2_FilePanel.Controls.Add(Me.Lbl_Step2_File)
        Me.Panel2_FilePanel.Location = New System.Drawing.Point(118, 267)
        Me.Panel2_FilePanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2_FilePanel.Name = "Panel2_FilePanel"
        Me.Panel2_FilePanel.Size = New System.Drawing.Size(380, 142)
        Me.Panel2_FilePanel.TabIndex = 4
        '
        'BTN_Step2_FileBrowse
        '
        Me.BTN_Step2_FileBrowse.Location = New System.Drawing.Point(284, 84)
        Me.BTN_Step2_FileBrowse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step2_FileBrowse.Name = "BTN_Step2_FileBrowse"
        Me.BTN_Step2_FileBrowse.Size = New System.Drawing.Size(74, 26)
        Me.BTN_Step2_FileBrowse.TabIndex = 3
        Me.BTN_Step2_FileBrowse.Text = "Browse"
        Me.BTN_Step2_FileBrowse.UseVisualStyleBackColor = True
        '
        'Txt_Step2_FilePath
        '
        Me.Txt_Step2_FilePath.BackColor = System.Drawing.Color.White
        Me.Txt_Step2_FilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Step2_FilePath.Location = New System.Drawing.Point(21, 57)
        Me.Txt_Step2_FilePath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step2_FilePath.Name = "Txt_Step2_FilePath"
        Me.Txt_Step2_FilePath.ReadOnly = True
        Me.Txt_Step2_FilePath.Size = New System.Drawing.Size(337, 22)
        Me.Txt_Step2_FilePath.TabIndex = 1
        '
        'Lbl_Step2_File
        '
        Me.Lbl_Step2_File.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step2_File.Location = New System.Drawing.Point(10, 10)
        Me.Lbl_Step2_File.Name = "Lbl_Step2_File"
        Me.Lbl_Step2_File.Size = New System.Drawing.Size(157, 15)
        Me.Lbl_Step2_File.TabIndex = 0
        Me.Lbl_Step2_File.Text = "FILE"
        Me.Lbl_Step2_File.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2_VMPanel
        '
        Me.Panel2_VMPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2_VMPanel.Controls.Add(Me.Txt_Step2_NFPath)
        Me.Panel2_VMPanel.Controls.Add(Me.Lbl_Step2_VMSelect)
        Me.Panel2_VMPanel.Controls.Add(Me.Lbl_Step2_NF)
        Me.Panel2_VMPanel.Location = New System.Drawing.Point(118, 267)
        Me.Panel2_VMPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2_VMPanel.Name = "Panel2_VMPanel"
        Me.Panel2_VMPanel.Size = New System.Drawing.Size(380, 142)
        Me.Panel2_VMPanel.TabIndex = 5
        '
        'Txt_Step2_NFPath
        '
        Me.Txt_Step2_NFPath.BackColor = System.Drawing.Color.White
        Me.Txt_Step2_NFPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Step2_NFPath.Location = New System.Drawing.Point(21, 68)
        Me.Txt_Step2_NFPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step2_NFPath.Name = "Txt_Step2_NFPath"
        Me.Txt_Step2_NFPath.Size = New System.Drawing.Size(337, 22)
        Me.Txt_Step2_NFPath.TabIndex = 8
        '
        'Lbl_Step2_VMSelect
        '
        Me.Lbl_Step2_VMSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step2_VMSelect.Location = New System.Drawing.Point(18, 40)
        Me.Lbl_Step2_VMSelect.Name = "Lbl_Step2_VMSelect"
        Me.Lbl_Step2_VMSelect.Size = New System.Drawing.Size(241, 26)
        Me.Lbl_Step2_VMSelect.TabIndex = 0
        Me.Lbl_Step2_VMSelect.Text = "Enter network folder path"
        Me.Lbl_Step2_VMSelect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Step2_NF
        '
        Me.Lbl_Step2_NF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step2_NF.Location = New System.Drawing.Point(10, 10)
        Me.Lbl_Step2_NF.Name = "Lbl_Step2_NF"
        Me.Lbl_Step2_NF.Size = New System.Drawing.Size(157, 15)
        Me.Lbl_Step2_NF.TabIndex = 0
        Me.Lbl_Step2_NF.Text = "NETWORK FOLDER"
        Me.Lbl_Step2_NF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2_LFPanel
        '
        Me.Panel2_LFPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2_LFPanel.Controls.Add(Me.Txt_Step2_LFPath)
        Me.Panel2_LFPanel.Controls.Add(Me.BTN_Step2_LFBrowse)
        Me.Panel2_LFPanel.Controls.Add(Me.Lbl_Step2_LF)
        Me.Panel2_LFPanel.Location = New System.Drawing.Point(118, 267)
        Me.Panel2_LFPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2_LFPanel.Name = "Panel2_LFPanel"
        Me.Panel2_LFPanel.Size = New System.Drawing.Size(380, 142)
        Me.Panel2_LFPanel.TabIndex = 3
        '
        'Txt_Step2_LFPath
        '
        Me.Txt_Step2_LFPath.BackColor = System.Drawing.Color.White
        Me.Txt_Step2_LFPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Step2_LFPath.Location = New System.Drawing.Point(21, 57)
        Me.Txt_Step2_LFPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step2_LFPath.Name = "Txt_Step2_LFPath"
        Me.Txt_Step2_LFPath.ReadOnly = True
        Me.Txt_Step2_LFPath.Size = New System.Drawing.Size(337, 22)
        Me.Txt_Step2_LFPath.TabIndex = 7
        '
        'BTN_Step2_LFBrowse
        '
        Me.BTN_Step2_LFBrowse.Location = New System.Drawing.Point(284, 86)
        Me.BTN_Step2_LFBrowse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step2_LFBrowse.Name = "BTN_Step2_LFBrowse"
        Me.BTN_Step2_LFBrowse.Size = New System.Drawing.Size(74, 24)
        Me.BTN_Step2_LFBrowse.TabIndex = 2
        Me.BTN_Step2_LFBrowse.Text = "Browse"
        Me.BTN_Step2_LFBrowse.UseVisualStyleBackColor = True
        '
        'Lbl_Step2_LF
        '
        Me.Lbl_Step2_LF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step2_LF.Location = New System.Drawing.Point(10, 10)
        Me.Lbl_Step2_LF.Name = "Lbl_Step2_LF"
        Me.Lbl_Step2_LF.Size = New System.Drawing.Size(120, 15)
        Me.Lbl_Step2_LF.TabIndex = 0
        Me.Lbl_Step2_LF.Text = "LOCAL FOLDER"
        Me.Lbl_Step2_LF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.BTN_Step3_ED)
        Me.Panel3.Controls.Add(Me.BTN_Step3_RS)
        Me.Panel3.Controls.Add(Me.BTN_Step3_NF)
        Me.Panel3.Controls.Add(Me.BTN_Step3_LF)
        Me.Panel3.Controls.Add(Me.Lbl_Step3_Details)
        Me.Panel3.Controls.Add(Me.Lbl_Step3_Type)
        Me.Panel3.Controls.Add(Me.Lbl_Step3)
        Me.Panel3.Controls.Add(Me.Panel3_NFPanel)
        Me.Panel3.Controls.Add(Me.Panel3_RDPanel)
        Me.Panel3.Controls.Add(Me.Panel3_RSPanel)
        Me.Panel3.Controls.Add(Me.Panel3_LFPanel)
        Me.Panel3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(600, 442)
        Me.Panel3.TabIndex = 0
        Me.Panel3.Visible = False
        '
        'BTN_Step3_ED
        '
        Me.BTN_Step3_ED.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Step3_ED.Location = New System.Drawing.Point(412, 113)
        Me.BTN_Step3_ED.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step3_ED.Name = "BTN_Step3_ED"
        Me.BTN_Step3_ED.Size = New System.Drawing.Size(92, 99)
        Me.BTN_Step3_ED.TabIndex = 5
        Me.BTN_Step3_ED.Text = "REMOVABLE STORAGE"
        Me.BTN_Step3_ED.UseVisualStyleBackColor = True
        '
        'BTN_Step3_RS
        '
        Me.BTN_Step3_RS.Location = New System.Drawing.Point(314, 113)
        Me.BTN_Step3_RS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step3_RS.Name = "BTN_Step3_RS"
        Me.BTN_Step3_RS.Size = New System.Drawing.Size(92, 99)
        Me.BTN_Step3_RS.TabIndex = 5
        Me.BTN_Step3_RS.Text = "RSYNC SERVER"
        Me.BTN_Step3_RS.UseVisualStyleBackColor = True
        '
        'BTN_Step3_NF
        '
        Me.BTN_Step3_NF.Location = New System.Drawing.Point(216, 113)
        Me.BTN_Step3_NF.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step3_NF.Name = "BTN_Step3_NF"
        Me.BTN_Step3_NF.Size = New System.Drawing.Size(92, 99)
        Me.BTN_Step3_NF.TabIndex = 6
        Me.BTN_Step3_NF.Text = "NETWORK FOLDER"
        Me.BTN_Step3_NF.UseVisualStyleBackColor = True
        '
        'BTN_Step3_LF
        '
        Me.BTN_Step3_LF.Location = New System.Drawing.Point(118, 113)
        Me.BTN_Step3_LF.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step3_LF.Name = "BTN_Step3_LF"
        Me.BTN_Step3_LF.Size = New System.Drawing.Size(92, 99)
        Me.BTN_Step3_LF.TabIndex = 7
        Me.BTN_Step3_LF.Text = "LOCAL FOLDER"
        Me.BTN_Step3_LF.UseVisualStyleBackColor = True
        '
        'Lbl_Step3_Details
        '
        Me.Lbl_Step3_Details.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Step3_Details.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step3_Details.Location = New System.Drawing.Point(75, 232)
        Me.Lbl_Step3_Details.Name = "Lbl_Step3_Details"
        Me.Lbl_Step3_Details.Size = New System.Drawing.Size(460, 24)
        Me.Lbl_Step3_Details.TabIndex = 3
        Me.Lbl_Step3_Details.Text = "Details"
        Me.Lbl_Step3_Details.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step3_Type
        '
        Me.Lbl_Step3_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Step3_Type.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step3_Type.Location = New System.Drawing.Point(75, 75)
        Me.Lbl_Step3_Type.Name = "Lbl_Step3_Type"
        Me.Lbl_Step3_Type.Size = New System.Drawing.Size(460, 24)
        Me.Lbl_Step3_Type.TabIndex = 4
        Me.Lbl_Step3_Type.Text = "Type"
        Me.Lbl_Step3_Type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step3
        '
        Me.Lbl_Step3.AutoSize = True
        Me.Lbl_Step3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step3.Location = New System.Drawing.Point(30, 32)
        Me.Lbl_Step3.Name = "Lbl_Step3"
        Me.Lbl_Step3.Size = New System.Drawing.Size(162, 19)
        Me.Lbl_Step3.TabIndex = 0
        Me.Lbl_Step3.Text = "3. Select destination"
        '
        'Panel3_NFPanel
        '
        Me.Panel3_NFPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3_NFPanel.Controls.Add(Me.Txt_Step3_NFPW)
        Me.Panel3_NFPanel.Controls.Add(Me.Txt_Step3_NFUser)
        Me.Panel3_NFPanel.Controls.Add(Me.Txt_Step3_NFDomain)
        Me.Panel3_NFPanel.Controls.Add(Me.Lbl_Step3_NFPW)
        Me.Panel3_NFPanel.Controls.Add(Me.Lbl_Step3_NFUser)
        Me.Panel3_NFPanel.Controls.Add(Me.Lbl_Step3_NFDomain)
        Me.Panel3_NFPanel.Controls.Add(Me.Lbl_Step3_NFCred)
        Me.Panel3_NFPanel.Controls.Add(Me.Lbl_Step3_NFPath)
        Me.Panel3_NFPanel.Controls.Add(Me.Txt_Step3_NFPath)
        Me.Panel3_NFPanel.Controls.Add(Me.Lbl_Step3_NF)
        Me.Panel3_NFPanel.Location = New System.Drawing.Point(118, 267)
        Me.Panel3_NFPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3_NFPanel.Name = "Panel3_NFPanel"
        Me.Panel3_NFPanel.Size = New System.Drawing.Size(380, 142)
        Me.Panel3_NFPanel.TabIndex = 10
        Me.Panel3_NFPanel.Visible = False
        '
        'Txt_Step3_NFPW
        '
        Me.Txt_Step3_NFPW.Location = New System.Drawing.Point(187, 113)
        Me.Txt_Step3_NFPW.Name = "Txt_Step3_NFPW"
        Me.Txt_Step3_NFPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_Step3_NFPW.Size = New System.Drawing.Size(165, 22)
        Me.Txt_Step3_NFPW.TabIndex = 8
        '
        'Txt_Step3_NFUser
        '
        Me.Txt_Step3_NFUser.Location = New System.Drawing.Point(187, 90)
        Me.Txt_Step3_NFUser.Name = "Txt_Step3_NFUser"
        Me.Txt_Step3_NFUser.Size = New System.Drawing.Size(165, 22)
        Me.Txt_Step3_NFUser.TabIndex = 7
        '
        'Txt_Step3_NFDomain
        '
        Me.Txt_Step3_NFDomain.Location = New System.Drawing.Point(187, 67)
        Me.Txt_Step3_NFDomain.Name = "Txt_Step3_NFDomain"
        Me.Txt_Step3_NFDomain.Size = New System.Drawing.Size(165, 22)
        Me.Txt_Step3_NFDomain.TabIndex = 6
        '
        'Lbl_Step3_NFPW
        '
        Me.Lbl_Step3_NFPW.AutoSize = True
        Me.Lbl_Step3_NFPW.Location = New System.Drawing.Point(48, 116)
        Me.Lbl_Step3_NFPW.Name = "Lbl_Step3_NFPW"
        Me.Lbl_Step3_NFPW.Size = New System.Drawing.Size(65, 16)
        Me.Lbl_Step3_NFPW.TabIndex = 5
        Me.Lbl_Step3_NFPW.Text = "Password"
        '
        'Lbl_Step3_NFUser
        '
        Me.Lbl_Step3_NFUser.AutoSize = True
        Me.Lbl_Step3_NFUser.Location = New System.Drawing.Point(49, 93)
        Me.Lbl_Step3_NFUser.Name = "Lbl_Step3_NFUser"
        Me.Lbl_Step3_NFUser.Size = New System.Drawing.Size(67, 16)
        Me.Lbl_Step3_NFUser.TabIndex = 5
        Me.Lbl_Step3_NFUser.Text = "Username"
        '
        'Lbl_Step3_NFDomain
        '
        Me.Lbl_Step3_NFDomain.AutoSize = True
        Me.Lbl_Step3_NFDomain.Location = New System.Drawing.Point(49, 70)
        Me.Lbl_Step3_NFDomain.Name = "Lbl_Step3_NFDomain"
        Me.Lbl_Step3_NFDomain.Size = New System.Drawing.Size(120, 16)
        Me.Lbl_Step3_NFDomain.TabIndex = 5
        Me.Lbl_Step3_NFDomain.Text = "Domain / PC Name"
        '
        'Lbl_Step3_NFCred
        '
        Me.Lbl_Step3_NFCred.AutoSize = True
        Me.Lbl_Step3_NFCred.Location = New System.Drawing.Point(9, 52)
        Me.Lbl_Step3_NFCred.Name = "Lbl_Step3_NFCred"
        Me.Lbl_Step3_NFCred.Size = New System.Drawing.Size(66, 16)
        Me.Lbl_Step3_NFCred.TabIndex = 5
        Me.Lbl_Step3_NFCred.Text = "Credential"
        '
        'Lbl_Step3_NFPath
        '
        Me.Lbl_Step3_NFPath.AutoSize = True
        Me.Lbl_Step3_NFPath.Location = New System.Drawing.Point(9, 27)
        Me.Lbl_Step3_NFPath.Name = "Lbl_Step3_NFPath"
        Me.Lbl_Step3_NFPath.Size = New System.Drawing.Size(35, 16)
        Me.Lbl_Step3_NFPath.TabIndex = 5
        Me.Lbl_Step3_NFPath.Text = "Path"
        '
        'Txt_Step3_NFPath
        '
        Me.Txt_Step3_NFPath.Location = New System.Drawing.Point(52, 24)
        Me.Txt_Step3_NFPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step3_NFPath.Name = "Txt_Step3_NFPath"
        Me.Txt_Step3_NFPath.Size = New System.Drawing.Size(300, 22)
        Me.Txt_Step3_NFPath.TabIndex = 4
        '
        'Lbl_Step3_NF
        '
        Me.Lbl_Step3_NF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step3_NF.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_Step3_NF.Name = "Lbl_Step3_NF"
        Me.Lbl_Step3_NF.Size = New System.Drawing.Size(157, 15)
        Me.Lbl_Step3_NF.TabIndex = 3
        Me.Lbl_Step3_NF.Text = "NETWORK FOLDER"
        Me.Lbl_Step3_NF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3_RDPanel
        '
        Me.Panel3_RDPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3_RDPanel.Controls.Add(Me.CB_Step3_RDFolder)
        Me.Panel3_RDPanel.Controls.Add(Me.CB_Step3_RDDrive)
        Me.Panel3_RDPanel.Controls.Add(Me.Chk_Step3_RDNewFolder)
        Me.Panel3_RDPanel.Controls.Add(Me.Lbl_Step3_RDFolder)
        Me.Panel3_RDPanel.Controls.Add(Me.Lbl_Step3_RDDrive)
        Me.Panel3_RDPanel.Controls.Add(Me.Txt_Step3_RDNewFolder)
        Me.Panel3_RDPanel.Controls.Add(Me.Lbl_Step3_RD)
        Me.Panel3_RDPanel.Location = New System.Drawing.Point(118, 267)
        Me.Panel3_RDPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3_RDPanel.Name = "Panel3_RDPanel"
        Me.Panel3_RDPanel.Size = New System.Drawing.Size(380, 142)
        Me.Panel3_RDPanel.TabIndex = 12
        Me.Panel3_RDPanel.Visible = False
        '
        'CB_Step3_RDFolder
        '
        Me.CB_Step3_RDFolder.FormattingEnabled = True
        Me.CB_Step3_RDFolder.Location = New System.Drawing.Point(184, 46)
        Me.CB_Step3_RDFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Step3_RDFolder.Name = "CB_Step3_RDFolder"
        Me.CB_Step3_RDFolder.Size = New System.Drawing.Size(174, 24)
        Me.CB_Step3_RDFolder.TabIndex = 7
        '
        'CB_Step3_RDDrive
        '
        Me.CB_Step3_RDDrive.FormattingEnabled = True
        Me.CB_Step3_RDDrive.Location = New System.Drawing.Point(83, 46)
        Me.CB_Step3_RDDrive.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Step3_RDDrive.Name = "CB_Step3_RDDrive"
        Me.CB_Step3_RDDrive.Size = New System.Drawing.Size(35, 24)
        Me.CB_Step3_RDDrive.TabIndex = 7
        '
        'Chk_Step3_RDNewFolder
        '
        Me.Chk_Step3_RDNewFolder.AutoSize = True
        Me.Chk_Step3_RDNewFolder.Location = New System.Drawing.Point(88, 90)
        Me.Chk_Step3_RDNewFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Chk_Step3_RDNewFolder.Name = "Chk_Step3_RDNewFolder"
        Me.Chk_Step3_RDNewFolder.Size = New System.Drawing.Size(92, 20)
        Me.Chk_Step3_RDNewFolder.TabIndex = 6
        Me.Chk_Step3_RDNewFolder.Text = "New Folder"
        Me.Chk_Step3_RDNewFolder.UseVisualStyleBackColor = True
        '
        'Lbl_Step3_RDFolder
        '
        Me.Lbl_Step3_RDFolder.AutoSize = True
        Me.Lbl_Step3_RDFolder.Location = New System.Drawing.Point(129, 48)
        Me.Lbl_Step3_RDFolder.Name = "Lbl_Step3_RDFolder"
        Me.Lbl_Step3_RDFolder.Size = New System.Drawing.Size(44, 16)
        Me.Lbl_Step3_RDFolder.TabIndex = 5
        Me.Lbl_Step3_RDFolder.Text = "Folder"
        '
        'Lbl_Step3_RDDrive
        '
        Me.Lbl_Step3_RDDrive.AutoSize = True
        Me.Lbl_Step3_RDDrive.Location = New System.Drawing.Point(38, 48)
        Me.Lbl_Step3_RDDrive.Name = "Lbl_Step3_RDDrive"
        Me.Lbl_Step3_RDDrive.Size = New System.Drawing.Size(40, 16)
        Me.Lbl_Step3_RDDrive.TabIndex = 5
        Me.Lbl_Step3_RDDrive.Text = "Drive:"
        '
        'Txt_Step3_RDNewFolder
        '
        Me.Txt_Step3_RDNewFolder.Location = New System.Drawing.Point(184, 88)
        Me.Txt_Step3_RDNewFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step3_RDNewFolder.Name = "Txt_Step3_RDNewFolder"
        Me.Txt_Step3_RDNewFolder.Size = New System.Drawing.Size(174, 22)
        Me.Txt_Step3_RDNewFolder.TabIndex = 4
        '
        'Lbl_Step3_RD
        '
        Me.Lbl_Step3_RD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step3_RD.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_Step3_RD.Name = "Lbl_Step3_RD"
        Me.Lbl_Step3_RD.Size = New System.Drawing.Size(157, 15)
        Me.Lbl_Step3_RD.TabIndex = 3
        Me.Lbl_Step3_RD.Text = "REMOVABLE STORAGE"
        Me.Lbl_Step3_RD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3_RSPanel
        '
        Me.Panel3_RSPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3_RSPanel.Controls.Add(Me.BTN_Step3_RSTest)
        Me.Panel3_RSPanel.Controls.Add(Me.Lbl_Step3_RSPW)
        Me.Panel3_RSPanel.Controls.Add(Me.Lbl_Step3_RSDir)
        Me.Panel3_RSPanel.Controls.Add(Me.Lbl_Step3_RSUN)
        Me.Panel3_RSPanel.Controls.Add(Me.Lbl_Step3_RSHost)
        Me.Panel3_RSPanel.Controls.Add(Me.Txt_Step3_RSPW)
        Me.Panel3_RSPanel.Controls.Add(Me.Txt_Step3_RSDir)
        Me.Panel3_RSPanel.Controls.Add(Me.Txt_Step3_RSUN)
        Me.Panel3_RSPanel.Controls.Add(Me.Txt_Step3_RSHost)
        Me.Panel3_RSPanel.Controls.Add(Me.Lbl_Step3_RS)
        Me.Panel3_RSPanel.Location = New System.Drawing.Point(118, 267)
        Me.Panel3_RSPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3_RSPanel.Name = "Panel3_RSPanel"
        Me.Panel3_RSPanel.Size = New System.Drawing.Size(380, 142)
        Me.Panel3_RSPanel.TabIndex = 11
        Me.Panel3_RSPanel.Visible = False
        '
        'BTN_Step3_RSTest
        '
        Me.BTN_Step3_RSTest.Location = New System.Drawing.Point(253, 103)
        Me.BTN_Step3_RSTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step3_RSTest.Name = "BTN_Step3_RSTest"
        Me.BTN_Step3_RSTest.Size = New System.Drawing.Size(122, 24)
        Me.BTN_Step3_RSTest.TabIndex = 6
        Me.BTN_Step3_RSTest.Text = "Test Connection"
        Me.BTN_Step3_RSTest.UseVisualStyleBackColor = True
        Me.BTN_Step3_RSTest.Visible = False
        '
        'Lbl_Step3_RSPW
        '
        Me.Lbl_Step3_RSPW.AutoSize = True
        Me.Lbl_Step3_RSPW.Location = New System.Drawing.Point(204, 72)
        Me.Lbl_Step3_RSPW.Name = "Lbl_Step3_RSPW"
        Me.Lbl_Step3_RSPW.Size = New System.Drawing.Size(65, 16)
        Me.Lbl_Step3_RSPW.TabIndex = 5
        Me.Lbl_Step3_RSPW.Text = "Password"
        '
        'Lbl_Step3_RSDir
        '
        Me.Lbl_Step3_RSDir.AutoSize = True
        Me.Lbl_Step3_RSDir.Location = New System.Drawing.Point(204, 38)
        Me.Lbl_Step3_RSDir.Name = "Lbl_Step3_RSDir"
        Me.Lbl_Step3_RSDir.Size = New System.Drawing.Size(60, 16)
        Me.Lbl_Step3_RSDir.TabIndex = 5
        Me.Lbl_Step3_RSDir.Text = "Directory"
        '
        'Lbl_Step3_RSUN
        '
        Me.Lbl_Step3_RSUN.AutoSize = True
        Me.Lbl_Step3_RSUN.Location = New System.Drawing.Point(24, 72)
        Me.Lbl_Step3_RSUN.Name = "Lbl_Step3_RSUN"
        Me.Lbl_Step3_RSUN.Size = New System.Drawing.Size(67, 16)
        Me.Lbl_Step3_RSUN.TabIndex = 5
        Me.Lbl_Step3_RSUN.Text = "Username"
        '
        'Lbl_Step3_RSHost
        '
        Me.Lbl_Step3_RSHost.AutoSize = True
        Me.Lbl_Step3_RSHost.Location = New System.Drawing.Point(28, 38)
        Me.Lbl_Step3_RSHost.Name = "Lbl_Step3_RSHost"
        Me.Lbl_Step3_RSHost.Size = New System.Drawing.Size(35, 16)
        Me.Lbl_Step3_RSHost.TabIndex = 5
        Me.Lbl_Step3_RSHost.Text = "Host"
        '
        'Txt_Step3_RSPW
        '
        Me.Txt_Step3_RSPW.Location = New System.Drawing.Point(270, 68)
        Me.Txt_Step3_RSPW.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step3_RSPW.Name = "Txt_Step3_RSPW"
        Me.Txt_Step3_RSPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_Step3_RSPW.Size = New System.Drawing.Size(100, 22)
        Me.Txt_Step3_RSPW.TabIndex = 3
        '
        'Txt_Step3_RSDir
        '
        Me.Txt_Step3_RSDir.Location = New System.Drawing.Point(271, 35)
        Me.Txt_Step3_RSDir.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step3_RSDir.Name = "Txt_Step3_RSDir"
        Me.Txt_Step3_RSDir.Size = New System.Drawing.Size(100, 22)
        Me.Txt_Step3_RSDir.TabIndex = 1
        '
        'Txt_Step3_RSUN
        '
        Me.Txt_Step3_RSUN.Location = New System.Drawing.Point(98, 69)
        Me.Txt_Step3_RSUN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step3_RSUN.Name = "Txt_Step3_RSUN"
        Me.Txt_Step3_RSUN.Size = New System.Drawing.Size(100, 22)
        Me.Txt_Step3_RSUN.TabIndex = 2
        '
        'Txt_Step3_RSHost
        '
        Me.Txt_Step3_RSHost.Location = New System.Drawing.Point(98, 37)
        Me.Txt_Step3_RSHost.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step3_RSHost.Name = "Txt_Step3_RSHost"
        Me.Txt_Step3_RSHost.Size = New System.Drawing.Size(100, 22)
        Me.Txt_Step3_RSHost.TabIndex = 0
        '
        'Lbl_Step3_RS
        '
        Me.Lbl_Step3_RS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step3_RS.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_Step3_RS.Name = "Lbl_Step3_RS"
        Me.Lbl_Step3_RS.Size = New System.Drawing.Size(157, 15)
        Me.Lbl_Step3_RS.TabIndex = 3
        Me.Lbl_Step3_RS.Text = "RSYNC SERVER"
        Me.Lbl_Step3_RS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3_LFPanel
        '
        Me.Panel3_LFPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3_LFPanel.Controls.Add(Me.BTN_Step3_LFBrowse)
        Me.Panel3_LFPanel.Controls.Add(Me.Txt_Step3_LFPath)
        Me.Panel3_LFPanel.Controls.Add(Me.Lbl_Step3_LF)
        Me.Panel3_LFPanel.Location = New System.Drawing.Point(118, 267)
        Me.Panel3_LFPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3_LFPanel.Name = "Panel3_LFPanel"
        Me.Panel3_LFPanel.Size = New System.Drawing.Size(380, 142)
        Me.Panel3_LFPanel.TabIndex = 9
        Me.Panel3_LFPanel.Visible = False
        '
        'BTN_Step3_LFBrowse
        '
        Me.BTN_Step3_LFBrowse.Location = New System.Drawing.Point(277, 46)
        Me.BTN_Step3_LFBrowse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step3_LFBrowse.Name = "BTN_Step3_LFBrowse"
        Me.BTN_Step3_LFBrowse.Size = New System.Drawing.Size(75, 52)
        Me.BTN_Step3_LFBrowse.TabIndex = 5
        Me.BTN_Step3_LFBrowse.Text = "Browse"
        Me.BTN_Step3_LFBrowse.UseVisualStyleBackColor = True
        '
        'Txt_Step3_LFPath
        '
        Me.Txt_Step3_LFPath.Enabled = False
        Me.Txt_Step3_LFPath.Location = New System.Drawing.Point(42, 64)
        Me.Txt_Step3_LFPath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step3_LFPath.Name = "Txt_Step3_LFPath"
        Me.Txt_Step3_LFPath.Size = New System.Drawing.Size(224, 22)
        Me.Txt_Step3_LFPath.TabIndex = 4
        '
        'Lbl_Step3_LF
        '
        Me.Lbl_Step3_LF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step3_LF.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_Step3_LF.Name = "Lbl_Step3_LF"
        Me.Lbl_Step3_LF.Size = New System.Drawing.Size(157, 15)
        Me.Lbl_Step3_LF.TabIndex = 3
        Me.Lbl_Step3_LF.Text = "LOCAL FOLDER"
        Me.Lbl_Step3_LF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.BTN_Step4_Cal)
        Me.Panel4.Controls.Add(Me.DTPicker_Step4)
        Me.Panel4.Controls.Add(Me.Lbl_Step4_hhmm)
        Me.Panel4.Controls.Add(Me.CB_Step4_mm)
        Me.Panel4.Controls.Add(Me.CB_Step4_hh)
        Me.Panel4.Controls.Add(Me.Lbl_Step4_DDMMYYYY)
        Me.Panel4.Controls.Add(Me.Txt_Step4_YYYY)
        Me.Panel4.Controls.Add(Me.Txt_Step4_MM)
        Me.Panel4.Controls.Add(Me.Txt_Step4_DD)
        Me.Panel4.Controls.Add(Me.Lbl_Step4_Time)
        Me.Panel4.Controls.Add(Me.Lbl_Step4_Date)
        Me.Panel4.Controls.Add(Me.RB_Step4_Weekly)
        Me.Panel4.Controls.Add(Me.RB_Step4_Daily)
        Me.Panel4.Controls.Add(Me.RB_Step4_Hourly)
        Me.Panel4.Controls.Add(Me.RB_Step4_Monthly)
        Me.Panel4.Controls.Add(Me.Lbl_Step4_DateTime)
        Me.Panel4.Controls.Add(Me.Lbl_Step4_Occur)
        Me.Panel4.Controls.Add(Me.Lbl_Step4)
        Me.Panel4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(600, 442)
        Me.Panel4.TabIndex = 0
        Me.Panel4.Visible = False
        '
        'BTN_Step4_Cal
        '
        Me.BTN_Step4_Cal.Location = New System.Drawing.Point(379, 262)
        Me.BTN_Step4_Cal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Step4_Cal.Name = "BTN_Step4_Cal"
        Me.BTN_Step4_Cal.Size = New System.Drawing.Size(45, 26)
        Me.BTN_Step4_Cal.TabIndex = 1
        Me.BTN_Step4_Cal.Text = "...."
        Me.BTN_Step4_Cal.UseVisualStyleBackColor = True
        '
        'DTPicker_Step4
        '
        Me.DTPicker_Step4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPicker_Step4.Location = New System.Drawing.Point(379, 264)
        Me.DTPicker_Step4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DTPicker_Step4.Name = "DTPicker_Step4"
        Me.DTPicker_Step4.Size = New System.Drawing.Size(27, 22)
        Me.DTPicker_Step4.TabIndex = 10
        '
        'Lbl_Step4_hhmm
        '
        Me.Lbl_Step4_hhmm.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step4_hhmm.Location = New System.Drawing.Point(236, 356)
        Me.Lbl_Step4_hhmm.Name = "Lbl_Step4_hhmm"
        Me.Lbl_Step4_hhmm.Size = New System.Drawing.Size(52, 22)
        Me.Lbl_Step4_hhmm.TabIndex = 5
        Me.Lbl_Step4_hhmm.Text = "hh/mm"
        Me.Lbl_Step4_hhmm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Step4_mm
        '
        Me.CB_Step4_mm.DropDownHeight = 80
        Me.CB_Step4_mm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Step4_mm.DropDownWidth = 55
        Me.CB_Step4_mm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Step4_mm.FormattingEnabled = True
        Me.CB_Step4_mm.IntegralHeight = False
        Me.CB_Step4_mm.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.CB_Step4_mm.Location = New System.Drawing.Point(288, 331)
        Me.CB_Step4_mm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Step4_mm.Name = "CB_Step4_mm"
        Me.CB_Step4_mm.Size = New System.Drawing.Size(51, 24)
        Me.CB_Step4_mm.TabIndex = 9
        '
        'CB_Step4_hh
        '
        Me.CB_Step4_hh.DropDownHeight = 80
        Me.CB_Step4_hh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Step4_hh.DropDownWidth = 55
        Me.CB_Step4_hh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Step4_hh.FormattingEnabled = True
        Me.CB_Step4_hh.IntegralHeight = False
        Me.CB_Step4_hh.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.CB_Step4_hh.Location = New System.Drawing.Point(234, 331)
        Me.CB_Step4_hh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CB_Step4_hh.Name = "CB_Step4_hh"
        Me.CB_Step4_hh.Size = New System.Drawing.Size(51, 24)
        Me.CB_Step4_hh.TabIndex = 9
        '
        'Lbl_Step4_DDMMYYYY
        '
        Me.Lbl_Step4_DDMMYYYY.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step4_DDMMYYYY.Location = New System.Drawing.Point(234, 289)
        Me.Lbl_Step4_DDMMYYYY.Name = "Lbl_Step4_DDMMYYYY"
        Me.Lbl_Step4_DDMMYYYY.Size = New System.Drawing.Size(101, 22)
        Me.Lbl_Step4_DDMMYYYY.TabIndex = 5
        Me.Lbl_Step4_DDMMYYYY.Text = "DD/MM/YYYY"
        Me.Lbl_Step4_DDMMYYYY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_Step4_YYYY
        '
        Me.Txt_Step4_YYYY.Location = New System.Drawing.Point(317, 264)
        Me.Txt_Step4_YYYY.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step4_YYYY.MaxLength = 4
        Me.Txt_Step4_YYYY.Name = "Txt_Step4_YYYY"
        Me.Txt_Step4_YYYY.Size = New System.Drawing.Size(59, 22)
        Me.Txt_Step4_YYYY.TabIndex = 8
        '
        'Txt_Step4_MM
        '
        Me.Txt_Step4_MM.Location = New System.Drawing.Point(275, 264)
        Me.Txt_Step4_MM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step4_MM.MaxLength = 2
        Me.Txt_Step4_MM.Name = "Txt_Step4_MM"
        Me.Txt_Step4_MM.Size = New System.Drawing.Size(39, 22)
        Me.Txt_Step4_MM.TabIndex = 8
        '
        'Txt_Step4_DD
        '
        Me.Txt_Step4_DD.Location = New System.Drawing.Point(234, 264)
        Me.Txt_Step4_DD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step4_DD.MaxLength = 2
        Me.Txt_Step4_DD.Name = "Txt_Step4_DD"
        Me.Txt_Step4_DD.Size = New System.Drawing.Size(38, 22)
        Me.Txt_Step4_DD.TabIndex = 8
        '
        'Lbl_Step4_Time
        '
        Me.Lbl_Step4_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Step4_Time.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step4_Time.Location = New System.Drawing.Point(135, 332)
        Me.Lbl_Step4_Time.Name = "Lbl_Step4_Time"
        Me.Lbl_Step4_Time.Size = New System.Drawing.Size(80, 21)
        Me.Lbl_Step4_Time.TabIndex = 5
        Me.Lbl_Step4_Time.Text = "Time"
        Me.Lbl_Step4_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step4_Date
        '
        Me.Lbl_Step4_Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Step4_Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step4_Date.Location = New System.Drawing.Point(135, 267)
        Me.Lbl_Step4_Date.Name = "Lbl_Step4_Date"
        Me.Lbl_Step4_Date.Size = New System.Drawing.Size(80, 21)
        Me.Lbl_Step4_Date.TabIndex = 5
        Me.Lbl_Step4_Date.Text = "Start Date"
        Me.Lbl_Step4_Date.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RB_Step4_Weekly
        '
        Me.RB_Step4_Weekly.AutoSize = True
        Me.RB_Step4_Weekly.Location = New System.Drawing.Point(150, 165)
        Me.RB_Step4_Weekly.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_Step4_Weekly.Name = "RB_Step4_Weekly"
        Me.RB_Step4_Weekly.Size = New System.Drawing.Size(70, 20)
        Me.RB_Step4_Weekly.TabIndex = 7
        Me.RB_Step4_Weekly.TabStop = True
        Me.RB_Step4_Weekly.Text = "Weekly"
        Me.RB_Step4_Weekly.UseVisualStyleBackColor = True
        '
        'RB_Step4_Daily
        '
        Me.RB_Step4_Daily.AutoSize = True
        Me.RB_Step4_Daily.Location = New System.Drawing.Point(150, 139)
        Me.RB_Step4_Daily.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_Step4_Daily.Name = "RB_Step4_Daily"
        Me.RB_Step4_Daily.Size = New System.Drawing.Size(55, 20)
        Me.RB_Step4_Daily.TabIndex = 7
        Me.RB_Step4_Daily.TabStop = True
        Me.RB_Step4_Daily.Text = "Daily"
        Me.RB_Step4_Daily.UseVisualStyleBackColor = True
        '
        'RB_Step4_Hourly
        '
        Me.RB_Step4_Hourly.AutoSize = True
        Me.RB_Step4_Hourly.Location = New System.Drawing.Point(150, 112)
        Me.RB_Step4_Hourly.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_Step4_Hourly.Name = "RB_Step4_Hourly"
        Me.RB_Step4_Hourly.Size = New System.Drawing.Size(63, 20)
        Me.RB_Step4_Hourly.TabIndex = 7
        Me.RB_Step4_Hourly.TabStop = True
        Me.RB_Step4_Hourly.Text = "Hourly"
        Me.RB_Step4_Hourly.UseVisualStyleBackColor = True
        '
        'RB_Step4_Monthly
        '
        Me.RB_Step4_Monthly.AutoSize = True
        Me.RB_Step4_Monthly.Location = New System.Drawing.Point(150, 191)
        Me.RB_Step4_Monthly.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_Step4_Monthly.Name = "RB_Step4_Monthly"
        Me.RB_Step4_Monthly.Size = New System.Drawing.Size(72, 20)
        Me.RB_Step4_Monthly.TabIndex = 7
        Me.RB_Step4_Monthly.TabStop = True
        Me.RB_Step4_Monthly.Text = "Monthly"
        Me.RB_Step4_Monthly.UseVisualStyleBackColor = True
        '
        'Lbl_Step4_DateTime
        '
        Me.Lbl_Step4_DateTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step4_DateTime.Location = New System.Drawing.Point(115, 226)
        Me.Lbl_Step4_DateTime.Name = "Lbl_Step4_DateTime"
        Me.Lbl_Step4_DateTime.Size = New System.Drawing.Size(86, 23)
        Me.Lbl_Step4_DateTime.TabIndex = 5
        Me.Lbl_Step4_DateTime.Text = "Date/Time"
        Me.Lbl_Step4_DateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step4_Occur
        '
        Me.Lbl_Step4_Occur.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step4_Occur.Location = New System.Drawing.Point(115, 74)
        Me.Lbl_Step4_Occur.Name = "Lbl_Step4_Occur"
        Me.Lbl_Step4_Occur.Size = New System.Drawing.Size(86, 24)
        Me.Lbl_Step4_Occur.TabIndex = 6
        Me.Lbl_Step4_Occur.Text = "Occurence"
        Me.Lbl_Step4_Occur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step4
        '
        Me.Lbl_Step4.AutoSize = True
        Me.Lbl_Step4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step4.Location = New System.Drawing.Point(30, 32)
        Me.Lbl_Step4.Name = "Lbl_Step4"
        Me.Lbl_Step4.Size = New System.Drawing.Size(127, 19)
        Me.Lbl_Step4.TabIndex = 0
        Me.Lbl_Step4.Text = "4. Set Schedule"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.Txt_Step5_STTime)
        Me.Panel5.Controls.Add(Me.Txt_Step5_STDate)
        Me.Panel5.Controls.Add(Me.Txt_Step5_Occur)
        Me.Panel5.Controls.Add(Me.Txt_Step5_Des)
        Me.Panel5.Controls.Add(Me.Txt_Step5_DesType)
        Me.Panel5.Controls.Add(Me.Txt_Step5_Src)
        Me.Panel5.Controls.Add(Me.Txt_Step5_SrcType)
        Me.Panel5.Controls.Add(Me.Txt_Step5_JobName)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_STTime)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_SourceType)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_Source)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_DesType)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_Des)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_Occur)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_STDate)
        Me.Panel5.Controls.Add(Me.Lbl_Step5_JobName)
        Me.Panel5.Controls.Add(Me.Lbl_Step5)
        Me.Panel5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(600, 442)
        Me.Panel5.TabIndex = 0
        Me.Panel5.Visible = False
        '
        'Txt_Step5_STTime
        '
        Me.Txt_Step5_STTime.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_STTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_STTime.Enabled = False
        Me.Txt_Step5_STTime.Location = New System.Drawing.Point(258, 340)
        Me.Txt_Step5_STTime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_STTime.Name = "Txt_Step5_STTime"
        Me.Txt_Step5_STTime.ReadOnly = True
        Me.Txt_Step5_STTime.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_STTime.TabIndex = 19
        '
        'Txt_Step5_STDate
        '
        Me.Txt_Step5_STDate.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_STDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_STDate.Enabled = False
        Me.Txt_Step5_STDate.Location = New System.Drawing.Point(258, 302)
        Me.Txt_Step5_STDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_STDate.Name = "Txt_Step5_STDate"
        Me.Txt_Step5_STDate.ReadOnly = True
        Me.Txt_Step5_STDate.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_STDate.TabIndex = 18
        '
        'Txt_Step5_Occur
        '
        Me.Txt_Step5_Occur.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_Occur.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_Occur.Enabled = False
        Me.Txt_Step5_Occur.Location = New System.Drawing.Point(258, 264)
        Me.Txt_Step5_Occur.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_Occur.Name = "Txt_Step5_Occur"
        Me.Txt_Step5_Occur.ReadOnly = True
        Me.Txt_Step5_Occur.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_Occur.TabIndex = 17
        '
        'Txt_Step5_Des
        '
        Me.Txt_Step5_Des.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_Des.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_Des.Enabled = False
        Me.Txt_Step5_Des.Location = New System.Drawing.Point(258, 226)
        Me.Txt_Step5_Des.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_Des.Name = "Txt_Step5_Des"
        Me.Txt_Step5_Des.ReadOnly = True
        Me.Txt_Step5_Des.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_Des.TabIndex = 16
        '
        'Txt_Step5_DesType
        '
        Me.Txt_Step5_DesType.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_DesType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_DesType.Enabled = False
        Me.Txt_Step5_DesType.Location = New System.Drawing.Point(258, 188)
        Me.Txt_Step5_DesType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_DesType.Name = "Txt_Step5_DesType"
        Me.Txt_Step5_DesType.ReadOnly = True
        Me.Txt_Step5_DesType.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_DesType.TabIndex = 15
        '
        'Txt_Step5_Src
        '
        Me.Txt_Step5_Src.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_Src.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_Src.Enabled = False
        Me.Txt_Step5_Src.Location = New System.Drawing.Point(258, 150)
        Me.Txt_Step5_Src.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_Src.Name = "Txt_Step5_Src"
        Me.Txt_Step5_Src.ReadOnly = True
        Me.Txt_Step5_Src.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_Src.TabIndex = 14
        '
        'Txt_Step5_SrcType
        '
        Me.Txt_Step5_SrcType.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_SrcType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_SrcType.Enabled = False
        Me.Txt_Step5_SrcType.Location = New System.Drawing.Point(258, 113)
        Me.Txt_Step5_SrcType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_SrcType.Name = "Txt_Step5_SrcType"
        Me.Txt_Step5_SrcType.ReadOnly = True
        Me.Txt_Step5_SrcType.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_SrcType.TabIndex = 14
        '
        'Txt_Step5_JobName
        '
        Me.Txt_Step5_JobName.BackColor = System.Drawing.Color.White
        Me.Txt_Step5_JobName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Step5_JobName.Enabled = False
        Me.Txt_Step5_JobName.Location = New System.Drawing.Point(258, 75)
        Me.Txt_Step5_JobName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Txt_Step5_JobName.Name = "Txt_Step5_JobName"
        Me.Txt_Step5_JobName.ReadOnly = True
        Me.Txt_Step5_JobName.Size = New System.Drawing.Size(312, 15)
        Me.Txt_Step5_JobName.TabIndex = 14
        '
        'Lbl_Step5_STTime
        '
        Me.Lbl_Step5_STTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_STTime.Location = New System.Drawing.Point(104, 340)
        Me.Lbl_Step5_STTime.Name = "Lbl_Step5_STTime"
        Me.Lbl_Step5_STTime.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_STTime.TabIndex = 8
        Me.Lbl_Step5_STTime.Text = "Start Time"
        Me.Lbl_Step5_STTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5_SourceType
        '
        Me.Lbl_Step5_SourceType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_SourceType.Location = New System.Drawing.Point(104, 113)
        Me.Lbl_Step5_SourceType.Name = "Lbl_Step5_SourceType"
        Me.Lbl_Step5_SourceType.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_SourceType.TabIndex = 13
        Me.Lbl_Step5_SourceType.Text = "Source Type"
        Me.Lbl_Step5_SourceType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5_Source
        '
        Me.Lbl_Step5_Source.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_Source.Location = New System.Drawing.Point(104, 150)
        Me.Lbl_Step5_Source.Name = "Lbl_Step5_Source"
        Me.Lbl_Step5_Source.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_Source.TabIndex = 12
        Me.Lbl_Step5_Source.Text = "Source"
        Me.Lbl_Step5_Source.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5_DesType
        '
        Me.Lbl_Step5_DesType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_DesType.Location = New System.Drawing.Point(104, 188)
        Me.Lbl_Step5_DesType.Name = "Lbl_Step5_DesType"
        Me.Lbl_Step5_DesType.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_DesType.TabIndex = 11
        Me.Lbl_Step5_DesType.Text = "Destination Type"
        Me.Lbl_Step5_DesType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5_Des
        '
        Me.Lbl_Step5_Des.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_Des.Location = New System.Drawing.Point(104, 226)
        Me.Lbl_Step5_Des.Name = "Lbl_Step5_Des"
        Me.Lbl_Step5_Des.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_Des.TabIndex = 10
        Me.Lbl_Step5_Des.Text = "Destination"
        Me.Lbl_Step5_Des.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5_Occur
        '
        Me.Lbl_Step5_Occur.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_Occur.Location = New System.Drawing.Point(104, 264)
        Me.Lbl_Step5_Occur.Name = "Lbl_Step5_Occur"
        Me.Lbl_Step5_Occur.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_Occur.TabIndex = 9
        Me.Lbl_Step5_Occur.Text = "Occurence"
        Me.Lbl_Step5_Occur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5_STDate
        '
        Me.Lbl_Step5_STDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_STDate.Location = New System.Drawing.Point(104, 302)
        Me.Lbl_Step5_STDate.Name = "Lbl_Step5_STDate"
        Me.Lbl_Step5_STDate.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_STDate.TabIndex = 8
        Me.Lbl_Step5_STDate.Text = "Start Date"
        Me.Lbl_Step5_STDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5_JobName
        '
        Me.Lbl_Step5_JobName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5_JobName.Location = New System.Drawing.Point(104, 75)
        Me.Lbl_Step5_JobName.Name = "Lbl_Step5_JobName"
        Me.Lbl_Step5_JobName.Size = New System.Drawing.Size(120, 24)
        Me.Lbl_Step5_JobName.TabIndex = 7
        Me.Lbl_Step5_JobName.Text = "Job Name"
        Me.Lbl_Step5_JobName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Step5
        '
        Me.Lbl_Step5.AutoSize = True
        Me.Lbl_Step5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Step5.Location = New System.Drawing.Point(30, 32)
        Me.Lbl_Step5.Name = "Lbl_Step5"
        Me.Lbl_Step5.Size = New System.Drawing.Size(99, 19)
        Me.Lbl_Step5.TabIndex = 0
        Me.Lbl_Step5.Text = "5. Summary"
        '
        'BTN_Back
        '
        Me.BTN_Back.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Back.Location = New System.Drawing.Point(359, 446)
        Me.BTN_Back.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Back.Name = "BTN_Back"
        Me.BTN_Back.Size = New System.Drawing.Size(75, 44)
        Me.BTN_Back.TabIndex = 1
        Me.BTN_Back.Text = "Back"
        Me.BTN_Back.UseVisualStyleBackColor = True
        '
        'BTN_Next
        '
        Me.BTN_Next.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Next.Location = New System.Drawing.Point(440, 446)
        Me.BTN_Next.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Next.Name = "BTN_Next"
        Me.BTN_Next.Size = New System.Drawing.Size(75, 44)
        Me.BTN_Next.TabIndex = 1
        Me.BTN_Next.Text = "Next"
        Me.BTN_Next.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Cancel.Location = New System.Drawing.Point(521, 446)
        Me.BTN_Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 44)
        Me.BTN_Cancel.TabIndex = 1
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'Lbl_Message
        '
        Me.Lbl_Message.AutoSize = True
        Me.Lbl_Message.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Message.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Message.Location = New System.Drawing.Point(12, 463)
        Me.Lbl_Message.Name = "Lbl_Message"
        Me.Lbl_Message.Size = New System.Drawing.Size(0, 16)
        Me.Lbl_Message.TabIndex = 2
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Lbl_Counter
        '
        Me.Lbl_Counter.AutoSize = True
        Me.Lbl_Counter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Counter.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Counter.Location = New System.Drawing.Point(178, 463)
        Me.Lbl_Counter.Name = "Lbl_Counter"
        Me.Lbl_Counter.Size = New System.Drawing.Size(0, 16)
        Me.Lbl_Counter.TabIndex = 2
        '
        'NewJobWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 495)
        Me.Controls.Add(Me.Lbl_Counter)
        Me.Controls.Add(Me.Lbl_Message)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_Next)
        Me.Controls.Add(Me.BTN_Back)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewJobWizard"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NEW BACKUP JOB WIZARD"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel2_FilePanel.ResumeLayout(False)
        Me.Panel2_FilePanel.PerformLayout()
        Me.Panel2_VMPanel.ResumeLayout(False)
        Me.Panel2_VMPanel.PerformLayout()
        Me.Panel2_LFPanel.ResumeLayout(False)
        Me.Panel2_LFPanel.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel3_NFPanel.ResumeLayout(False)
        Me.Panel3_NFPanel.PerformLayout()
        Me.Panel3_RDPanel.ResumeLayout(False)
        Me.Panel3_RDPanel.PerformLayout()
        Me.Panel3_RSPanel.ResumeLayout(False)
        Me.Panel3_RSPanel.PerformLayout()
        Me.Panel3_LFPanel.ResumeLayout(False)
        Me.Panel3_LFPanel.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Step2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5 As System.Windows.Forms.Label
    Friend WithEvents BTN_Back As System.Windows.Forms.Button
    Friend WithEvents BTN_Next As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents Txt_Step1_Name As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step1_Name As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step1 As System.Windows.Forms.Label
    Friend WithEvents Panel2_FilePanel As System.Windows.Forms.Panel
    Friend WithEvents Txt_Step2_FilePath As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step2_File As System.Windows.Forms.Label
    Friend WithEvents Panel2_VMPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel2_LFPanel As System.Windows.Forms.Panel
    Friend WithEvents Txt_Step2_LFPath As System.Windows.Forms.TextBox
    Friend WithEvents BTN_Step2_LFBrowse As System.Windows.Forms.Button
    Friend WithEvents Lbl_Step2_LF As System.Windows.Forms.Label
    Friend WithEvents BTN_Step2_NF As System.Windows.Forms.Button
    Friend WithEvents BTN_Step2_File As System.Windows.Forms.Button
    Friend WithEvents BTN_Step2_LF As System.Windows.Forms.Button
    Friend WithEvents Lbl_Step2_Details As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step2_Type As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step2_VMSelect As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step2_NF As System.Windows.Forms.Label
    Friend WithEvents BTN_Step3_RS As System.Windows.Forms.Button
    Friend WithEvents BTN_Step3_NF As System.Windows.Forms.Button
    Friend WithEvents BTN_Step3_LF As System.Windows.Forms.Button
    Friend WithEvents Lbl_Step3_Details As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_Type As System.Windows.Forms.Label
    Friend WithEvents BTN_Step3_ED As System.Windows.Forms.Button
    Friend WithEvents Panel3_NFPanel As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Step3_NFPath As System.Windows.Forms.Label
    Friend WithEvents Txt_Step3_NFPath As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step3_NF As System.Windows.Forms.Label
    Friend WithEvents Panel3_RSPanel As System.Windows.Forms.Panel
    Friend WithEvents BTN_Step3_RSTest As System.Windows.Forms.Button
    Friend WithEvents Lbl_Step3_RSPW As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_RSDir As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_RSUN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_RSHost As System.Windows.Forms.Label
    Friend WithEvents Txt_Step3_RSPW As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step3_RSDir As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step3_RSUN As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step3_RSHost As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step3_RS As System.Windows.Forms.Label
    Friend WithEvents Panel3_RDPanel As System.Windows.Forms.Panel
    Friend WithEvents CB_Step3_RDFolder As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Step3_RDDrive As System.Windows.Forms.ComboBox
    Friend WithEvents Chk_Step3_RDNewFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Step3_RDFolder As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_RDDrive As System.Windows.Forms.Label
    Friend WithEvents Txt_Step3_RDNewFolder As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step3_RD As System.Windows.Forms.Label
    Friend WithEvents Panel3_LFPanel As System.Windows.Forms.Panel
    Friend WithEvents BTN_Step3_LFBrowse As System.Windows.Forms.Button
    Friend WithEvents Txt_Step3_LFPath As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step3_LF As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step4_DateTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step4_Occur As System.Windows.Forms.Label
    Friend WithEvents BTN_Step4_Cal As System.Windows.Forms.Button
    Friend WithEvents DTPicker_Step4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_Step4_hhmm As System.Windows.Forms.Label
    Friend WithEvents CB_Step4_mm As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Step4_hh As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Step4_DDMMYYYY As System.Windows.Forms.Label
    Friend WithEvents Txt_Step4_YYYY As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step4_MM As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step4_DD As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step4_Time As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step4_Date As System.Windows.Forms.Label
    Friend WithEvents RB_Step4_Weekly As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Step4_Daily As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Step4_Hourly As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Step4_Monthly As System.Windows.Forms.RadioButton
    Friend WithEvents Txt_Step5_Src As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step5_SrcType As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step5_JobName As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step5_STTime As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5_SourceType As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5_Source As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5_DesType As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5_Des As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5_Occur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5_STDate As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step5_JobName As System.Windows.Forms.Label
    Friend WithEvents Txt_Step5_STTime As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step5_STDate As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step5_Occur As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step5_Des As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step5_DesType As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Message As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Lbl_Counter As System.Windows.Forms.Label
    Friend WithEvents BTN_Step2_FileBrowse As System.Windows.Forms.Button
    Friend WithEvents Txt_Step2_NFPath As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Step3_NFPW As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_NFUser As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_NFDomain As System.Windows.Forms.Label
    Friend WithEvents Lbl_Step3_NFCred As System.Windows.Forms.Label
    Friend WithEvents Txt_Step3_NFPW As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step3_NFUser As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Step3_NFDomain As System.Windows.Forms.TextBox
End Class
