<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DestinationWizard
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
        Me.BTN_Create = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Local = New System.Windows.Forms.TabPage()
        Me.Lbl_Local_Path = New System.Windows.Forms.Label()
        Me.BTN_Local_Browse = New System.Windows.Forms.Button()
        Me.Txt_Local_Path = New System.Windows.Forms.TextBox()
        Me.TabPage_Network = New System.Windows.Forms.TabPage()
        Me.Lbl_Network_Path = New System.Windows.Forms.Label()
        Me.Txt_Network_Path = New System.Windows.Forms.TextBox()
        Me.TabPage_RSYNC = New System.Windows.Forms.TabPage()
        Me.Txt_Rsync_PW = New System.Windows.Forms.TextBox()
        Me.Txt_Rsync_UN = New System.Windows.Forms.TextBox()
        Me.Txt_Rsync_Dir = New System.Windows.Forms.TextBox()
        Me.Txt_Rsync_Host = New System.Windows.Forms.TextBox()
        Me.Lbl_Rsync_PW = New System.Windows.Forms.Label()
        Me.Lbl_Rsync_UN = New System.Windows.Forms.Label()
        Me.Lbl_Rsync_Directory = New System.Windows.Forms.Label()
        Me.Lbl_Rsync_Host = New System.Windows.Forms.Label()
        Me.TabPage_USB = New System.Windows.Forms.TabPage()
        Me.CB_USB_Folder = New System.Windows.Forms.ComboBox()
        Me.Txt_USB_NewFolder = New System.Windows.Forms.TextBox()
        Me.CB_USB_Drive = New System.Windows.Forms.ComboBox()
        Me.Lbl_USB_Drive = New System.Windows.Forms.Label()
        Me.Chk_USB_NewFolder = New System.Windows.Forms.CheckBox()
        Me.Lbl_USB_Folder = New System.Windows.Forms.Label()
        Me.Lbl_Message = New System.Windows.Forms.Label()
        Me.BTN_Local = New System.Windows.Forms.Button()
        Me.BTN_Network = New System.Windows.Forms.Button()
        Me.BTN_Rsync = New System.Windows.Forms.Button()
        Me.BTN_USB = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Local.SuspendLayout()
        Me.TabPage_Network.SuspendLayout()
        Me.TabPage_RSYNC.SuspendLayout()
        Me.TabPage_USB.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTN_Create
        '
        Me.BTN_Create.Location = New System.Drawing.Point(214, 221)
        Me.BTN_Create.Name = "BTN_Create"
        Me.BTN_Create.Size = New System.Drawing.Size(81, 43)
        Me.BTN_Create.TabIndex = 4
        Me.BTN_Create.Text = "CREATE"
        Me.BTN_Create.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Local)
        Me.TabControl1.Controls.Add(Me.TabPage_RSYNC)
        Me.TabControl1.Controls.Add(Me.TabPage_USB)
        Me.TabControl1.Controls.Add(Me.TabPage_Network)
        Me.TabControl1.Location = New System.Drawing.Point(1, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(297, 182)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage_Local
        '
        Me.TabPage_Local.Controls.Add(Me.Lbl_Local_Path)
        Me.TabPage_Local.Controls.Add(Me.BTN_Local_Browse)
        Me.TabPage_Local.Controls.Add(Me.Txt_Local_Path)
        Me.TabPage_Local.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Local.Name = "TabPage_Local"
        Me.TabPage_Local.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Local.Size = New System.Drawing.Size(289, 156)
        Me.TabPage_Local.TabIndex = 0
        Me.TabPage_Local.Text = "Local"
        Me.TabPage_Local.UseVisualStyleBackColor = True
        '
        'Lbl_Local_Path
        '
        Me.Lbl_Local_Path.AutoSize = True
        Me.Lbl_Local_Path.Location = New System.Drawing.Point(9, 51)
        Me.Lbl_Local_Path.Name = "Lbl_Local_Path"
        Me.Lbl_Local_Path.Size = New System.Drawing.Size(29, 13)
        Me.Lbl_Local_Path.TabIndex = 0
        Me.Lbl_Local_Path.Text = "Path"
        '
        'BTN_Local_Browse
        '
        Me.BTN_Local_Browse.Location = New System.Drawing.Point(237, 66)
        Me.BTN_Local_Browse.Name = "BTN_Local_Browse"
        Me.BTN_Local_Browse.Size = New System.Drawing.Size(46, 23)
        Me.BTN_Local_Browse.TabIndex = 1
        Me.BTN_Local_Browse.Text = "..."
        Me.BTN_Local_Browse.UseVisualStyleBackColor = True
        '
        'Txt_Local_Path
        '
        Me.Txt_Local_Path.Location = New System.Drawing.Point(6, 68)
        Me.Txt_Local_Path.Name = "Txt_Local_Path"
        Me.Txt_Local_Path.ReadOnly = True
        Me.Txt_Local_Path.Size = New System.Drawing.Size(225, 20)
        Me.Txt_Local_Path.TabIndex = 0
        '
        'TabPage_Network
        '
        Me.TabPage_Network.Controls.Add(Me.Lbl_Network_Path)
        Me.TabPage_Network.Controls.Add(Me.Txt_Network_Path)
        Me.TabPage_Network.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Network.Name = "TabPage_Network"
        Me.TabPage_Network.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Network.Size = New System.Drawing.Size(289, 156)
        Me.TabPage_Network.TabIndex = 1
        Me.TabPage_Network.Text = "Network"
        Me.TabPage_Network.UseVisualStyleBackColor = True
        '
        'Lbl_Network_Path
        '
        Me.Lbl_Network_Path.AutoSize = True
        Me.Lbl_Network_Path.Location = New System.Drawing.Point(18, 42)
        Me.Lbl_Network_Path.Name = "Lbl_Network_Path"
        Me.Lbl_Network_Path.Size = New System.Drawing.Size(29, 13)
        Me.Lbl_Network_Path.TabIndex = 0
        Me.Lbl_Network_Path.Text = "Path"
        '
        'Txt_Network_Path
        '
        Me.Txt_Network_Path.Location = New System.Drawing.Point(16, 58)
        Me.Txt_Network_Path.Name = "Txt_Network_Path"
        Me.Txt_Network_Path.Size = New System.Drawing.Size(256, 20)
        Me.Txt_Network_Path.TabIndex = 1
        '
        'TabPage_RSYNC
        '
        Me.TabPage_RSYNC.Controls.Add(Me.Txt_Rsync_PW)
        Me.TabPage_RSYNC.Controls.Add(Me.Txt_Rsync_UN)
        Me.TabPage_RSYNC.Controls.Add(Me.Txt_Rsync_Dir)
        Me.TabPage_RSYNC.Controls.Add(Me.Txt_Rsync_Host)
        Me.TabPage_RSYNC.Controls.Add(Me.Lbl_Rsync_PW)
        Me.TabPage_RSYNC.Controls.Add(Me.Lbl_Rsync_UN)
        Me.TabPage_RSYNC.Controls.Add(Me.Lbl_Rsync_Directory)
        Me.TabPage_RSYNC.Controls.Add(Me.Lbl_Rsync_Host)
        Me.TabPage_RSYNC.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_RSYNC.Name = "TabPage_RSYNC"
        Me.TabPage_RSYNC.Size = New System.Drawing.Size(289, 156)
        Me.TabPage_RSYNC.TabIndex = 2
        Me.TabPage_RSYNC.Text = "Rsync"
        Me.TabPage_RSYNC.UseVisualStyleBackColor = True
        '
        'Txt_Rsync_PW
        '
        Me.Txt_Rsync_PW.Location = New System.Drawing.Point(142, 87)
        Me.Txt_Rsync_PW.Name = "Txt_Rsync_PW"
        Me.Txt_Rsync_PW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_Rsync_PW.Size = New System.Drawing.Size(142, 20)
        Me.Txt_Rsync_PW.TabIndex = 3
        '
        'Txt_Rsync_UN
        '
        Me.Txt_Rsync_UN.Location = New System.Drawing.Point(12, 87)
        Me.Txt_Rsync_UN.Name = "Txt_Rsync_UN"
        Me.Txt_Rsync_UN.Size = New System.Drawing.Size(124, 20)
        Me.Txt_Rsync_UN.TabIndex = 2
        '
        'Txt_Rsync_Dir
        '
        Me.Txt_Rsync_Dir.Location = New System.Drawing.Point(142, 45)
        Me.Txt_Rsync_Dir.Name = "Txt_Rsync_Dir"
        Me.Txt_Rsync_Dir.Size = New System.Drawing.Size(142, 20)
        Me.Txt_Rsync_Dir.TabIndex = 1
        '
        'Txt_Rsync_Host
        '
        Me.Txt_Rsync_Host.Location = New System.Drawing.Point(12, 45)
        Me.Txt_Rsync_Host.Name = "Txt_Rsync_Host"
        Me.Txt_Rsync_Host.Size = New System.Drawing.Size(124, 20)
        Me.Txt_Rsync_Host.TabIndex = 0
        '
        'Lbl_Rsync_PW
        '
        Me.Lbl_Rsync_PW.AutoSize = True
        Me.Lbl_Rsync_PW.Location = New System.Drawing.Point(139, 71)
        Me.Lbl_Rsync_PW.Name = "Lbl_Rsync_PW"
        Me.Lbl_Rsync_PW.Size = New System.Drawing.Size(53, 13)
        Me.Lbl_Rsync_PW.TabIndex = 0
        Me.Lbl_Rsync_PW.Text = "Password"
        '
        'Lbl_Rsync_UN
        '
        Me.Lbl_Rsync_UN.AutoSize = True
        Me.Lbl_Rsync_UN.Location = New System.Drawing.Point(9, 71)
        Me.Lbl_Rsync_UN.Name = "Lbl_Rsync_UN"
        Me.Lbl_Rsync_UN.Size = New System.Drawing.Size(55, 13)
        Me.Lbl_Rsync_UN.TabIndex = 0
        Me.Lbl_Rsync_UN.Text = "Username"
        '
        'Lbl_Rsync_Directory
        '
        Me.Lbl_Rsync_Directory.AutoSize = True
        Me.Lbl_Rsync_Directory.Location = New System.Drawing.Point(139, 29)
        Me.Lbl_Rsync_Directory.Name = "Lbl_Rsync_Directory"
        Me.Lbl_Rsync_Directory.Size = New System.Drawing.Size(49, 13)
        Me.Lbl_Rsync_Directory.TabIndex = 0
        Me.Lbl_Rsync_Directory.Text = "Directory"
        '
        'Lbl_Rsync_Host
        '
        Me.Lbl_Rsync_Host.AutoSize = True
        Me.Lbl_Rsync_Host.Location = New System.Drawing.Point(9, 29)
        Me.Lbl_Rsync_Host.Name = "Lbl_Rsync_Host"
        Me.Lbl_Rsync_Host.Size = New System.Drawing.Size(29, 13)
        Me.Lbl_Rsync_Host.TabIndex = 0
        Me.Lbl_Rsync_Host.Text = "Host"
        '
        'TabPage_USB
        '
        Me.TabPage_USB.Controls.Add(Me.CB_USB_Folder)
        Me.TabPage_USB.Controls.Add(Me.Txt_USB_NewFolder)
        Me.TabPage_USB.Controls.Add(Me.CB_USB_Drive)
        Me.TabPage_USB.Controls.Add(Me.Lbl_USB_Drive)
        Me.TabPage_USB.Controls.Add(Me.Chk_USB_NewFolder)
        Me.TabPage_USB.Controls.Add(Me.Lbl_USB_Folder)
        Me.TabPage_USB.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_USB.Name = "TabPage_USB"
        Me.TabPage_USB.Size = New System.Drawing.Size(289, 156)
        Me.TabPage_USB.TabIndex = 3
        Me.TabPage_USB.Text = "USB"
        Me.TabPage_USB.UseVisualStyleBackColor = True
        '
        'CB_USB_Folder
        '
        Me.CB_USB_Folder.FormattingEnabled = True
        Me.CB_USB_Folder.Location = New System.Drawing.Point(145, 32)
        Me.CB_USB_Folder.Name = "CB_USB_Folder"
        Me.CB_USB_Folder.Size = New System.Drawing.Size(127, 21)
        Me.CB_USB_Folder.TabIndex = 3
        '
        'Txt_USB_NewFolder
        '
        Me.Txt_USB_NewFolder.Location = New System.Drawing.Point(145, 72)
        Me.Txt_USB_NewFolder.Name = "Txt_USB_NewFolder"
        Me.Txt_USB_NewFolder.Size = New System.Drawing.Size(127, 20)
        Me.Txt_USB_NewFolder.TabIndex = 5
        '
        'CB_USB_Drive
        '
        Me.CB_USB_Drive.FormattingEnabled = True
        Me.CB_USB_Drive.Location = New System.Drawing.Point(59, 32)
        Me.CB_USB_Drive.Name = "CB_USB_Drive"
        Me.CB_USB_Drive.Size = New System.Drawing.Size(35, 21)
        Me.CB_USB_Drive.TabIndex = 1
        '
        'Lbl_USB_Drive
        '
        Me.Lbl_USB_Drive.AutoSize = True
        Me.Lbl_USB_Drive.Location = New System.Drawing.Point(14, 35)
        Me.Lbl_USB_Drive.Name = "Lbl_USB_Drive"
        Me.Lbl_USB_Drive.Size = New System.Drawing.Size(35, 13)
        Me.Lbl_USB_Drive.TabIndex = 0
        Me.Lbl_USB_Drive.Text = "Drive:"
        '
        'Chk_USB_NewFolder
        '
        Me.Chk_USB_NewFolder.AutoSize = True
        Me.Chk_USB_NewFolder.Location = New System.Drawing.Point(59, 75)
        Me.Chk_USB_NewFolder.Name = "Chk_USB_NewFolder"
        Me.Chk_USB_NewFolder.Size = New System.Drawing.Size(80, 17)
        Me.Chk_USB_NewFolder.TabIndex = 4
        Me.Chk_USB_NewFolder.Text = "New Folder"
        Me.Chk_USB_NewFolder.UseVisualStyleBackColor = True
        '
        'Lbl_USB_Folder
        '
        Me.Lbl_USB_Folder.AutoSize = True
        Me.Lbl_USB_Folder.Location = New System.Drawing.Point(103, 35)
        Me.Lbl_USB_Folder.Name = "Lbl_USB_Folder"
        Me.Lbl_USB_Folder.Size = New System.Drawing.Size(36, 13)
        Me.Lbl_USB_Folder.TabIndex = 2
        Me.Lbl_USB_Folder.Text = "Folder"
        '
        'Lbl_Message
        '
        Me.Lbl_Message.AutoSize = True
        Me.Lbl_Message.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Message.Location = New System.Drawing.Point(12, 238)
        Me.Lbl_Message.Name = "Lbl_Message"
        Me.Lbl_Message.Size = New System.Drawing.Size(0, 13)
        Me.Lbl_Message.TabIndex = 6
        '
        'BTN_Local
        '
        Me.BTN_Local.Location = New System.Drawing.Point(1, 1)
        Me.BTN_Local.Name = "BTN_Local"
        Me.BTN_Local.Size = New System.Drawing.Size(75, 54)
        Me.BTN_Local.TabIndex = 0
        Me.BTN_Local.Text = "LOCAL FOLDER"
        Me.BTN_Local.UseVisualStyleBackColor = True
        '
        'BTN_Network
        '
        Me.BTN_Network.Location = New System.Drawing.Point(75, 1)
        Me.BTN_Network.Name = "BTN_Network"
        Me.BTN_Network.Size = New System.Drawing.Size(75, 54)
        Me.BTN_Network.TabIndex = 1
        Me.BTN_Network.Text = "NETWORK FOLDER"
        Me.BTN_Network.UseVisualStyleBackColor = True
        '
        'BTN_Rsync
        '
        Me.BTN_Rsync.Location = New System.Drawing.Point(149, 1)
        Me.BTN_Rsync.Name = "BTN_Rsync"
        Me.BTN_Rsync.Size = New System.Drawing.Size(75, 54)
        Me.BTN_Rsync.TabIndex = 2
        Me.BTN_Rsync.Text = "RSYNC SERVER"
        Me.BTN_Rsync.UseVisualStyleBackColor = True
        '
        'BTN_USB
        '
        Me.BTN_USB.Location = New System.Drawing.Point(223, 1)
        Me.BTN_USB.Name = "BTN_USB"
        Me.BTN_USB.Size = New System.Drawing.Size(75, 54)
        Me.BTN_USB.TabIndex = 3
        Me.BTN_USB.Text = "USB DRIVE"
        Me.BTN_USB.UseVisualStyleBackColor = True
        '
        'DestinationWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 271)
        Me.Controls.Add(Me.Lbl_Message)
        Me.Controls.Add(Me.BTN_USB)
        Me.Controls.Add(Me.BTN_Rsync)
        Me.Controls.Add(Me.BTN_Network)
        Me.Controls.Add(Me.BTN_Local)
        Me.Controls.Add(Me.BTN_Create)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "DestinationWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DestinationWizard"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Local.ResumeLayout(False)
        Me.TabPage_Local.PerformLayout()
        Me.TabPage_Network.ResumeLayout(False)
        Me.TabPage_Network.PerformLayout()
        Me.TabPage_RSYNC.ResumeLayout(False)
        Me.TabPage_RSYNC.PerformLayout()
        Me.TabPage_USB.ResumeLayout(False)
        Me.TabPage_USB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BTN_Create As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Local As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Network As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_RSYNC As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_USB As System.Windows.Forms.TabPage
    Friend WithEvents BTN_Local As System.Windows.Forms.Button
    Friend WithEvents BTN_Network As System.Windows.Forms.Button
    Friend WithEvents BTN_Rsync As System.Windows.Forms.Button
    Friend WithEvents BTN_USB As System.Windows.Forms.Button
    Friend WithEvents Lbl_Local_Path As System.Windows.Forms.Label
    Friend WithEvents BTN_Local_Browse As System.Windows.Forms.Button
    Friend WithEvents Txt_Local_Path As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Network_Path As System.Windows.Forms.Label
    Friend WithEvents Txt_Network_Path As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rsync_PW As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rsync_UN As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rsync_Dir As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Rsync_Host As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Rsync_PW As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rsync_UN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rsync_Directory As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rsync_Host As System.Windows.Forms.Label
    Friend WithEvents CB_USB_Folder As System.Windows.Forms.ComboBox
    Friend WithEvents CB_USB_Drive As System.Windows.Forms.ComboBox
    Friend WithEvents Chk_USB_NewFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_USB_Folder As System.Windows.Forms.Label
    Friend WithEvents Lbl_USB_Drive As System.Windows.Forms.Label
    Friend WithEvents Txt_USB_NewFolder As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Message As System.Windows.Forms.Label
End Class
