<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Activation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Activation))
        Me.Panel_Expired = New System.Windows.Forms.Panel
        Me.BTN_Renew_ManualActivation = New System.Windows.Forms.Button
        Me.Label_Expired_LExp_Value = New System.Windows.Forms.Label
        Me.Label_Expired_LType_Value = New System.Windows.Forms.Label
        Me.Label_Expired_LExp = New System.Windows.Forms.Label
        Me.Label_Expired_LType = New System.Windows.Forms.Label
        Me.BTN_Exp_Close = New System.Windows.Forms.Button
        Me.BTN_Exp_Renew = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label_Expired = New System.Windows.Forms.Label
        Me.Panel_FailedToConnect = New System.Windows.Forms.Panel
        Me.Link_KB = New System.Windows.Forms.LinkLabel
        Me.TXT_FailedToConnect = New System.Windows.Forms.TextBox
        Me.BTN_Manual_Activation = New System.Windows.Forms.Button
        Me.BTN_Fail_Close = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label_FailedToConnect = New System.Windows.Forms.Label
        Me.Panel_Corrupted = New System.Windows.Forms.Panel
        Me.LBL_CorruptMessage = New System.Windows.Forms.Label
        Me.BTN_Corrupt_Close = New System.Windows.Forms.Button
        Me.BTN_Corrupt_Repair = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label_Corrupted = New System.Windows.Forms.Label
        Me.Panel_InvalidCompanyID = New System.Windows.Forms.Panel
        Me.LBL_INV_Message = New System.Windows.Forms.Label
        Me.LBL_INV_EnterComID = New System.Windows.Forms.Label
        Me.TXT_INV_ComID = New System.Windows.Forms.TextBox
        Me.BTN_INV_Close = New System.Windows.Forms.Button
        Me.BTN_INV_Retry = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label_InvalidComID = New System.Windows.Forms.Label
        Me.Panel_Filler = New System.Windows.Forms.Panel
        Me.Panel_ManualActivation = New System.Windows.Forms.Panel
        Me.Label_Manual_ID_Value = New System.Windows.Forms.TextBox
        Me.TXT_Manual_LKey_Value = New System.Windows.Forms.TextBox
        Me.Label_Manual_Message = New System.Windows.Forms.Label
        Me.Label_Manual_LKey = New System.Windows.Forms.Label
        Me.Label_Manual_ID = New System.Windows.Forms.Label
        Me.BTN_MAW_Cancel = New System.Windows.Forms.Button
        Me.BTN_MAW_Activate = New System.Windows.Forms.Button
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label_ManualActivation = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label_Trial_RedirectPage1 = New System.Windows.Forms.Label
        Me.Panel_Expired.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_FailedToConnect.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Corrupted.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_InvalidCompanyID.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Filler.SuspendLayout()
        Me.Panel_ManualActivation.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Expired
        '
        Me.Panel_Expired.Controls.Add(Me.BTN_Renew_ManualActivation)
        Me.Panel_Expired.Controls.Add(Me.Label_Expired_LExp_Value)
        Me.Panel_Expired.Controls.Add(Me.Label_Expired_LType_Value)
        Me.Panel_Expired.Controls.Add(Me.Label_Expired_LExp)
        Me.Panel_Expired.Controls.Add(Me.Label_Expired_LType)
        Me.Panel_Expired.Controls.Add(Me.BTN_Exp_Close)
        Me.Panel_Expired.Controls.Add(Me.BTN_Exp_Renew)
        Me.Panel_Expired.Controls.Add(Me.PictureBox1)
        Me.Panel_Expired.Controls.Add(Me.Label_Expired)
        Me.Panel_Expired.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Expired.Location = New System.Drawing.Point(12, 12)
        Me.Panel_Expired.Name = "Panel_Expired"
        Me.Panel_Expired.Size = New System.Drawing.Size(444, 270)
        Me.Panel_Expired.TabIndex = 0
        '
        'BTN_Renew_ManualActivation
        '
        Me.BTN_Renew_ManualActivation.Location = New System.Drawing.Point(131, 200)
        Me.BTN_Renew_ManualActivation.Name = "BTN_Renew_ManualActivation"
        Me.BTN_Renew_ManualActivation.Size = New System.Drawing.Size(133, 30)
        Me.BTN_Renew_ManualActivation.TabIndex = 5
        Me.BTN_Renew_ManualActivation.Text = "Manual Activation"
        Me.BTN_Renew_ManualActivation.UseVisualStyleBackColor = True
        '
        'Label_Expired_LExp_Value
        '
        Me.Label_Expired_LExp_Value.Location = New System.Drawing.Point(99, 134)
        Me.Label_Expired_LExp_Value.Name = "Label_Expired_LExp_Value"
        Me.Label_Expired_LExp_Value.Size = New System.Drawing.Size(133, 23)
        Me.Label_Expired_LExp_Value.TabIndex = 4
        Me.Label_Expired_LExp_Value.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Expired_LType_Value
        '
        Me.Label_Expired_LType_Value.Location = New System.Drawing.Point(99, 111)
        Me.Label_Expired_LType_Value.Name = "Label_Expired_LType_Value"
        Me.Label_Expired_LType_Value.Size = New System.Drawing.Size(133, 23)
        Me.Label_Expired_LType_Value.TabIndex = 4
        Me.Label_Expired_LType_Value.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Expired_LExp
        '
        Me.Label_Expired_LExp.Location = New System.Drawing.Point(20, 134)
        Me.Label_Expired_LExp.Name = "Label_Expired_LExp"
        Me.Label_Expired_LExp.Size = New System.Drawing.Size(73, 23)
        Me.Label_Expired_LExp.TabIndex = 4
        Me.Label_Expired_LExp.Text = "Expiry"
        Me.Label_Expired_LExp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Expired_LType
        '
        Me.Label_Expired_LType.Location = New System.Drawing.Point(21, 111)
        Me.Label_Expired_LType.Name = "Label_Expired_LType"
        Me.Label_Expired_LType.Size = New System.Drawing.Size(73, 23)
        Me.Label_Expired_LType.TabIndex = 4
        Me.Label_Expired_LType.Text = "Status"
        Me.Label_Expired_LType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTN_Exp_Close
        '
        Me.BTN_Exp_Close.Location = New System.Drawing.Point(353, 200)
        Me.BTN_Exp_Close.Name = "BTN_Exp_Close"
        Me.BTN_Exp_Close.Size = New System.Drawing.Size(75, 30)
        Me.BTN_Exp_Close.TabIndex = 3
        Me.BTN_Exp_Close.Text = "Close"
        Me.BTN_Exp_Close.UseVisualStyleBackColor = True
        '
        'BTN_Exp_Renew
        '
        Me.BTN_Exp_Renew.Location = New System.Drawing.Point(270, 200)
        Me.BTN_Exp_Renew.Name = "BTN_Exp_Renew"
        Me.BTN_Exp_Renew.Size = New System.Drawing.Size(77, 30)
        Me.BTN_Exp_Renew.TabIndex = 3
        Me.BTN_Exp_Renew.Text = "Renew"
        Me.BTN_Exp_Renew.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label_Expired
        '
        Me.Label_Expired.AutoSize = True
        Me.Label_Expired.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Expired.Location = New System.Drawing.Point(118, 45)
        Me.Label_Expired.Name = "Label_Expired"
        Me.Label_Expired.Size = New System.Drawing.Size(197, 22)
        Me.Label_Expired.TabIndex = 0
        Me.Label_Expired.Text = "License has expired"
        '
        'Panel_FailedToConnect
        '
        Me.Panel_FailedToConnect.Controls.Add(Me.Link_KB)
        Me.Panel_FailedToConnect.Controls.Add(Me.TXT_FailedToConnect)
        Me.Panel_FailedToConnect.Controls.Add(Me.BTN_Manual_Activation)
        Me.Panel_FailedToConnect.Controls.Add(Me.BTN_Fail_Close)
        Me.Panel_FailedToConnect.Controls.Add(Me.PictureBox4)
        Me.Panel_FailedToConnect.Controls.Add(Me.Label_FailedToConnect)
        Me.Panel_FailedToConnect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_FailedToConnect.Location = New System.Drawing.Point(12, 12)
        Me.Panel_FailedToConnect.Name = "Panel_FailedToConnect"
        Me.Panel_FailedToConnect.Size = New System.Drawing.Size(444, 270)
        Me.Panel_FailedToConnect.TabIndex = 0
        '
        'Link_KB
        '
        Me.Link_KB.ActiveLinkColor = System.Drawing.Color.DodgerBlue
        Me.Link_KB.AutoSize = True
        Me.Link_KB.Location = New System.Drawing.Point(67, 163)
        Me.Link_KB.Name = "Link_KB"
        Me.Link_KB.Size = New System.Drawing.Size(158, 16)
        Me.Link_KB.TabIndex = 5
        Me.Link_KB.TabStop = True
        Me.Link_KB.Text = "DalneNex Knowledgebase"
        '
        'TXT_FailedToConnect
        '
        Me.TXT_FailedToConnect.BackColor = System.Drawing.Color.White
        Me.TXT_FailedToConnect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_FailedToConnect.Location = New System.Drawing.Point(14, 100)
        Me.TXT_FailedToConnect.Multiline = True
        Me.TXT_FailedToConnect.Name = "TXT_FailedToConnect"
        Me.TXT_FailedToConnect.ReadOnly = True
        Me.TXT_FailedToConnect.Size = New System.Drawing.Size(414, 94)
        Me.TXT_FailedToConnect.TabIndex = 4
        Me.TXT_FailedToConnect.Text = resources.GetString("TXT_FailedToConnect.Text")
        '
        'BTN_Manual_Activation
        '
        Me.BTN_Manual_Activation.Location = New System.Drawing.Point(218, 200)
        Me.BTN_Manual_Activation.Name = "BTN_Manual_Activation"
        Me.BTN_Manual_Activation.Size = New System.Drawing.Size(133, 30)
        Me.BTN_Manual_Activation.TabIndex = 3
        Me.BTN_Manual_Activation.Text = "Manual Activation"
        Me.BTN_Manual_Activation.UseVisualStyleBackColor = True
        '
        'BTN_Fail_Close
        '
        Me.BTN_Fail_Close.Location = New System.Drawing.Point(353, 200)
        Me.BTN_Fail_Close.Name = "BTN_Fail_Close"
        Me.BTN_Fail_Close.Size = New System.Drawing.Size(75, 30)
        Me.BTN_Fail_Close.TabIndex = 3
        Me.BTN_Fail_Close.Text = "Close"
        Me.BTN_Fail_Close.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 2
        Me.PictureBox4.TabStop = False
        '
        'Label_FailedToConnect
        '
        Me.Label_FailedToConnect.AutoSize = True
        Me.Label_FailedToConnect.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FailedToConnect.Location = New System.Drawing.Point(118, 45)
        Me.Label_FailedToConnect.Name = "Label_FailedToConnect"
        Me.Label_FailedToConnect.Size = New System.Drawing.Size(283, 22)
        Me.Label_FailedToConnect.TabIndex = 0
        Me.Label_FailedToConnect.Text = "Failed to connect to the cloud"
        '
        'Panel_Corrupted
        '
        Me.Panel_Corrupted.Controls.Add(Me.LBL_CorruptMessage)
        Me.Panel_Corrupted.Controls.Add(Me.BTN_Corrupt_Close)
        Me.Panel_Corrupted.Controls.Add(Me.BTN_Corrupt_Repair)
        Me.Panel_Corrupted.Controls.Add(Me.PictureBox2)
        Me.Panel_Corrupted.Controls.Add(Me.Label_Corrupted)
        Me.Panel_Corrupted.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Corrupted.Location = New System.Drawing.Point(12, 12)
        Me.Panel_Corrupted.Name = "Panel_Corrupted"
        Me.Panel_Corrupted.Size = New System.Drawing.Size(444, 270)
        Me.Panel_Corrupted.TabIndex = 0
        '
        'LBL_CorruptMessage
        '
        Me.LBL_CorruptMessage.AutoSize = True
        Me.LBL_CorruptMessage.Location = New System.Drawing.Point(21, 126)
        Me.LBL_CorruptMessage.Name = "LBL_CorruptMessage"
        Me.LBL_CorruptMessage.Size = New System.Drawing.Size(0, 16)
        Me.LBL_CorruptMessage.TabIndex = 4
        '
        'BTN_Corrupt_Close
        '
        Me.BTN_Corrupt_Close.Location = New System.Drawing.Point(353, 200)
        Me.BTN_Corrupt_Close.Name = "BTN_Corrupt_Close"
        Me.BTN_Corrupt_Close.Size = New System.Drawing.Size(75, 30)
        Me.BTN_Corrupt_Close.TabIndex = 3
        Me.BTN_Corrupt_Close.Text = "Close"
        Me.BTN_Corrupt_Close.UseVisualStyleBackColor = True
        '
        'BTN_Corrupt_Repair
        '
        Me.BTN_Corrupt_Repair.Location = New System.Drawing.Point(270, 200)
        Me.BTN_Corrupt_Repair.Name = "BTN_Corrupt_Repair"
        Me.BTN_Corrupt_Repair.Size = New System.Drawing.Size(77, 30)
        Me.BTN_Corrupt_Repair.TabIndex = 3
        Me.BTN_Corrupt_Repair.Text = "Repair"
        Me.BTN_Corrupt_Repair.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'Label_Corrupted
        '
        Me.Label_Corrupted.AutoSize = True
        Me.Label_Corrupted.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Corrupted.Location = New System.Drawing.Point(118, 45)
        Me.Label_Corrupted.Name = "Label_Corrupted"
        Me.Label_Corrupted.Size = New System.Drawing.Size(233, 22)
        Me.Label_Corrupted.TabIndex = 0
        Me.Label_Corrupted.Text = "License file is corrupted"
        '
        'Panel_InvalidCompanyID
        '
        Me.Panel_InvalidCompanyID.Controls.Add(Me.LBL_INV_Message)
        Me.Panel_InvalidCompanyID.Controls.Add(Me.LBL_INV_EnterComID)
        Me.Panel_InvalidCompanyID.Controls.Add(Me.TXT_INV_ComID)
        Me.Panel_InvalidCompanyID.Controls.Add(Me.BTN_INV_Close)
        Me.Panel_InvalidCompanyID.Controls.Add(Me.BTN_INV_Retry)
        Me.Panel_InvalidCompanyID.Controls.Add(Me.PictureBox3)
        Me.Panel_InvalidCompanyID.Controls.Add(Me.Label_InvalidComID)
        Me.Panel_InvalidCompanyID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_InvalidCompanyID.Location = New System.Drawing.Point(12, 12)
        Me.Panel_InvalidCompanyID.Name = "Panel_InvalidCompanyID"
        Me.Panel_InvalidCompanyID.Size = New System.Drawing.Size(444, 270)
        Me.Panel_InvalidCompanyID.TabIndex = 0
        '
        'LBL_INV_Message
        '
        Me.LBL_INV_Message.AutoSize = True
        Me.LBL_INV_Message.Location = New System.Drawing.Point(36, 162)
        Me.LBL_INV_Message.Name = "LBL_INV_Message"
        Me.LBL_INV_Message.Size = New System.Drawing.Size(0, 16)
        Me.LBL_INV_Message.TabIndex = 5
        '
        'LBL_INV_EnterComID
        '
        Me.LBL_INV_EnterComID.AutoSize = True
        Me.LBL_INV_EnterComID.Location = New System.Drawing.Point(18, 123)
        Me.LBL_INV_EnterComID.Name = "LBL_INV_EnterComID"
        Me.LBL_INV_EnterComID.Size = New System.Drawing.Size(114, 16)
        Me.LBL_INV_EnterComID.TabIndex = 5
        Me.LBL_INV_EnterComID.Text = "Enter Company ID"
        '
        'TXT_INV_ComID
        '
        Me.TXT_INV_ComID.Location = New System.Drawing.Point(145, 120)
        Me.TXT_INV_ComID.Name = "TXT_INV_ComID"
        Me.TXT_INV_ComID.Size = New System.Drawing.Size(207, 22)
        Me.TXT_INV_ComID.TabIndex = 4
        '
        'BTN_INV_Close
        '
        Me.BTN_INV_Close.Location = New System.Drawing.Point(353, 200)
        Me.BTN_INV_Close.Name = "BTN_INV_Close"
        Me.BTN_INV_Close.Size = New System.Drawing.Size(75, 30)
        Me.BTN_INV_Close.TabIndex = 3
        Me.BTN_INV_Close.Text = "Close"
        Me.BTN_INV_Close.UseVisualStyleBackColor = True
        '
        'BTN_INV_Retry
        '
        Me.BTN_INV_Retry.Location = New System.Drawing.Point(270, 200)
        Me.BTN_INV_Retry.Name = "BTN_INV_Retry"
        Me.BTN_INV_Retry.Size = New System.Drawing.Size(77, 30)
        Me.BTN_INV_Retry.TabIndex = 3
        Me.BTN_INV_Retry.Text = "Retry"
        Me.BTN_INV_Retry.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'Label_InvalidComID
        '
        Me.Label_InvalidComID.AutoSize = True
        Me.Label_InvalidComID.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_InvalidComID.Location = New System.Drawing.Point(118, 45)
        Me.Label_InvalidComID.Name = "Label_InvalidComID"
        Me.Label_InvalidComID.Size = New System.Drawing.Size(189, 22)
        Me.Label_InvalidComID.TabIndex = 0
        Me.Label_InvalidComID.Text = "Invalid Company ID"
        '
        'Panel_Filler
        '
        Me.Panel_Filler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Filler.Controls.Add(Me.Panel_ManualActivation)
        Me.Panel_Filler.Controls.Add(Me.Panel_Expired)
        Me.Panel_Filler.Controls.Add(Me.Panel_InvalidCompanyID)
        Me.Panel_Filler.Controls.Add(Me.Panel_FailedToConnect)
        Me.Panel_Filler.Controls.Add(Me.Panel_Corrupted)
        Me.Panel_Filler.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Filler.Name = "Panel_Filler"
        Me.Panel_Filler.Size = New System.Drawing.Size(471, 295)
        Me.Panel_Filler.TabIndex = 1
        '
        'Panel_ManualActivation
        '
        Me.Panel_ManualActivation.Controls.Add(Me.Label_Trial_RedirectPage1)
        Me.Panel_ManualActivation.Controls.Add(Me.Label_Manual_ID_Value)
        Me.Panel_ManualActivation.Controls.Add(Me.TXT_Manual_LKey_Value)
        Me.Panel_ManualActivation.Controls.Add(Me.Label_Manual_Message)
        Me.Panel_ManualActivation.Controls.Add(Me.Label_Manual_LKey)
        Me.Panel_ManualActivation.Controls.Add(Me.Label_Manual_ID)
        Me.Panel_ManualActivation.Controls.Add(Me.BTN_MAW_Cancel)
        Me.Panel_ManualActivation.Controls.Add(Me.BTN_MAW_Activate)
        Me.Panel_ManualActivation.Controls.Add(Me.PictureBox5)
        Me.Panel_ManualActivation.Controls.Add(Me.Label_ManualActivation)
        Me.Panel_ManualActivation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_ManualActivation.Location = New System.Drawing.Point(12, 12)
        Me.Panel_ManualActivation.Name = "Panel_ManualActivation"
        Me.Panel_ManualActivation.Size = New System.Drawing.Size(444, 270)
        Me.Panel_ManualActivation.TabIndex = 0
        '
        'Label_Manual_ID_Value
        '
        Me.Label_Manual_ID_Value.AllowDrop = True
        Me.Label_Manual_ID_Value.BackColor = System.Drawing.Color.White
        Me.Label_Manual_ID_Value.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label_Manual_ID_Value.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Manual_ID_Value.Location = New System.Drawing.Point(84, 104)
        Me.Label_Manual_ID_Value.Name = "Label_Manual_ID_Value"
        Me.Label_Manual_ID_Value.ReadOnly = True
        Me.Label_Manual_ID_Value.Size = New System.Drawing.Size(231, 15)
        Me.Label_Manual_ID_Value.TabIndex = 5
        '
        'TXT_Manual_LKey_Value
        '
        Me.TXT_Manual_LKey_Value.AllowDrop = True
        Me.TXT_Manual_LKey_Value.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_Manual_LKey_Value.Location = New System.Drawing.Point(14, 148)
        Me.TXT_Manual_LKey_Value.Multiline = True
        Me.TXT_Manual_LKey_Value.Name = "TXT_Manual_LKey_Value"
        Me.TXT_Manual_LKey_Value.Size = New System.Drawing.Size(425, 41)
        Me.TXT_Manual_LKey_Value.TabIndex = 5
        '
        'Label_Manual_Message
        '
        Me.Label_Manual_Message.Location = New System.Drawing.Point(11, 227)
        Me.Label_Manual_Message.Name = "Label_Manual_Message"
        Me.Label_Manual_Message.Size = New System.Drawing.Size(233, 23)
        Me.Label_Manual_Message.TabIndex = 4
        '
        'Label_Manual_LKey
        '
        Me.Label_Manual_LKey.AutoSize = True
        Me.Label_Manual_LKey.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Manual_LKey.Location = New System.Drawing.Point(11, 124)
        Me.Label_Manual_LKey.Name = "Label_Manual_LKey"
        Me.Label_Manual_LKey.Size = New System.Drawing.Size(119, 16)
        Me.Label_Manual_LKey.TabIndex = 4
        Me.Label_Manual_LKey.Text = "Enter License Key:"
        '
        'Label_Manual_ID
        '
        Me.Label_Manual_ID.AutoSize = True
        Me.Label_Manual_ID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Manual_ID.Location = New System.Drawing.Point(11, 105)
        Me.Label_Manual_ID.Name = "Label_Manual_ID"
        Me.Label_Manual_ID.Size = New System.Drawing.Size(61, 16)
        Me.Label_Manual_ID.TabIndex = 4
        Me.Label_Manual_ID.Text = "Client ID:"
        '
        'BTN_MAW_Cancel
        '
        Me.BTN_MAW_Cancel.Location = New System.Drawing.Point(364, 227)
        Me.BTN_MAW_Cancel.Name = "BTN_MAW_Cancel"
        Me.BTN_MAW_Cancel.Size = New System.Drawing.Size(75, 30)
        Me.BTN_MAW_Cancel.TabIndex = 3
        Me.BTN_MAW_Cancel.Text = "Cancel"
        Me.BTN_MAW_Cancel.UseVisualStyleBackColor = True
        '
        'BTN_MAW_Activate
        '
        Me.BTN_MAW_Activate.Location = New System.Drawing.Point(250, 227)
        Me.BTN_MAW_Activate.Name = "BTN_MAW_Activate"
        Me.BTN_MAW_Activate.Size = New System.Drawing.Size(108, 30)
        Me.BTN_MAW_Activate.TabIndex = 3
        Me.BTN_MAW_Activate.Text = "Activate"
        Me.BTN_MAW_Activate.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 2
        Me.PictureBox5.TabStop = False
        '
        'Label_ManualActivation
        '
        Me.Label_ManualActivation.AutoSize = True
        Me.Label_ManualActivation.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ManualActivation.Location = New System.Drawing.Point(127, 45)
        Me.Label_ManualActivation.Name = "Label_ManualActivation"
        Me.Label_ManualActivation.Size = New System.Drawing.Size(174, 22)
        Me.Label_ManualActivation.TabIndex = 0
        Me.Label_ManualActivation.Text = "Manual Activation"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label_Trial_RedirectPage1
        '
        Me.Label_Trial_RedirectPage1.Location = New System.Drawing.Point(11, 197)
        Me.Label_Trial_RedirectPage1.Name = "Label_Trial_RedirectPage1"
        Me.Label_Trial_RedirectPage1.Size = New System.Drawing.Size(428, 23)
        Me.Label_Trial_RedirectPage1.TabIndex = 6
        Me.Label_Trial_RedirectPage1.Text = "Please visit"
        Me.Label_Trial_RedirectPage1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Activation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(472, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel_Filler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Activation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activation"
        Me.Panel_Expired.ResumeLayout(False)
        Me.Panel_Expired.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_FailedToConnect.ResumeLayout(False)
        Me.Panel_FailedToConnect.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Corrupted.ResumeLayout(False)
        Me.Panel_Corrupted.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_InvalidCompanyID.ResumeLayout(False)
        Me.Panel_InvalidCompanyID.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Filler.ResumeLayout(False)
        Me.Panel_ManualActivation.ResumeLayout(False)
        Me.Panel_ManualActivation.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Expired As System.Windows.Forms.Panel
    Friend WithEvents Panel_Corrupted As System.Windows.Forms.Panel
    Friend WithEvents Panel_InvalidCompanyID As System.Windows.Forms.Panel
    Friend WithEvents Label_Expired As System.Windows.Forms.Label
    Friend WithEvents Panel_FailedToConnect As System.Windows.Forms.Panel
    Friend WithEvents Label_FailedToConnect As System.Windows.Forms.Label
    Friend WithEvents Label_Corrupted As System.Windows.Forms.Label
    Friend WithEvents Label_InvalidComID As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents BTN_Exp_Close As System.Windows.Forms.Button
    Friend WithEvents BTN_Exp_Renew As System.Windows.Forms.Button
    Friend WithEvents BTN_Corrupt_Close As System.Windows.Forms.Button
    Friend WithEvents BTN_Corrupt_Repair As System.Windows.Forms.Button
    Friend WithEvents BTN_INV_Close As System.Windows.Forms.Button
    Friend WithEvents BTN_INV_Retry As System.Windows.Forms.Button
    Friend WithEvents BTN_Fail_Close As System.Windows.Forms.Button
    Friend WithEvents TXT_FailedToConnect As System.Windows.Forms.TextBox
    Friend WithEvents Link_KB As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel_Filler As System.Windows.Forms.Panel
    Friend WithEvents LBL_CorruptMessage As System.Windows.Forms.Label
    Friend WithEvents LBL_INV_EnterComID As System.Windows.Forms.Label
    Friend WithEvents TXT_INV_ComID As System.Windows.Forms.TextBox
    Friend WithEvents LBL_INV_Message As System.Windows.Forms.Label
    Friend WithEvents BTN_Manual_Activation As System.Windows.Forms.Button
    Friend WithEvents Panel_ManualActivation As System.Windows.Forms.Panel
    Friend WithEvents BTN_MAW_Activate As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_ManualActivation As System.Windows.Forms.Label
    Friend WithEvents BTN_MAW_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label_Expired_LExp As System.Windows.Forms.Label
    Friend WithEvents Label_Expired_LType As System.Windows.Forms.Label
    Friend WithEvents Label_Expired_LExp_Value As System.Windows.Forms.Label
    Friend WithEvents Label_Expired_LType_Value As System.Windows.Forms.Label
    Friend WithEvents TXT_Manual_LKey_Value As System.Windows.Forms.TextBox
    Friend WithEvents Label_Manual_LKey As System.Windows.Forms.Label
    Friend WithEvents Label_Manual_ID As System.Windows.Forms.Label
    Friend WithEvents BTN_Renew_ManualActivation As System.Windows.Forms.Button
    Friend WithEvents Label_Manual_Message As System.Windows.Forms.Label
    Friend WithEvents Label_Manual_ID_Value As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label_Trial_RedirectPage1 As System.Windows.Forms.Label
End Class
