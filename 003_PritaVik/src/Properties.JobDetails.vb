' Shows one backup job, read from the shared DalneNex fields, either as a read-only summary or as
' editable tabs for name, source, destination, schedule, other options and notification. Load
' chooses the pages from Mode and fills them. While editing, the source and destination combo
' boxes each show one matching panel and record the choice in SrcPanel and DesPanel, which
' GetSource reads back. Removable-storage destinations list the removable drives and then the
' folders of the chosen drive. DalneNex.TimerBackup is stopped on load and restarted on close, and
' closing empties the entered values.
Imports System.IO
Imports Microsoft.Win32
Imports System.Management

Partial Public Class Properties
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Empties every entry field and the two removable-drive lists, so a later showing of the same
   ''' form instance starts blank.
   ''' </summary>
   Private Sub Properties_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      Txt_JobName.Text = ""
      Txt_SrcFile_Filename.Text = ""
      Txt_SrcLF_Path.Text = ""
      Txt_SrcNF_Path.Text = ""
      Txt_DesLF_Path.Text = ""
      Txt_DesNF_Path.Text = ""
      Txt_DesRS_Host.Text = ""
      Txt_DesRS_Dir.Text = ""
      Txt_DesRS_UN.Text = ""
      Txt_DesRS_PW.Text = ""
      CB_DesRD_Drive.Items.Clear()
      CB_DesRD_Folders.Items.Clear()
      Txt_DesRD_NewFolder.Text = ""
      txt_Not_Sender.Text = ""
      txt_Not_Recipient.Text = ""
      txt_Not_SMTP.Text = ""
      txt_Not_UN.Text = ""
      txt_Not_PW.Text = ""
      ' Load stops this timer, so it stays paused for as long as the form is open.
      DalneNex.TimerBackup.Start()
   End Sub

#Region "Load Functions"
   Private Sub Properties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Mode picks the tab pages. Any value other than "Summary" or "Properties" adds no tab pages.
      If Mode = "Summary" Then
         Properties_TabControl.TabPages.Add(TP_Summary)
         FillSummary()
      ElseIf Mode = "Properties" Then
         Properties_TabControl.TabPages.Add(TP_JobName)
         Properties_TabControl.TabPages.Add(TP_Source)
         Properties_TabControl.TabPages.Add(TP_Des)
         Properties_TabControl.TabPages.Add(TP_Schedule)
         Properties_TabControl.TabPages.Add(TP_Others)
         Properties_TabControl.TabPages.Add(TP_Notification)
         Properties_TabControl.SelectedTab = TP_JobName
         FillJobDetails()
      End If

      ' This runs after the fill methods, so a message set during filling is wiped. One example is
      ' "No Removable Storage Found!" from the destination handler.
      Lbl_Message.Text = ""

      DalneNex.TimerBackup.Stop()

      ' If the icon file is missing or unreadable, the error is ignored and the form keeps its
      ' default icon.
      Try
         Me.Icon = New Icon(System.AppDomain.CurrentDomain.BaseDirectory + "Images\DalneNex-logo-square.ico")
      Catch ex As Exception

      End Try


   End Sub
#End Region


#Region "Summary Sections"
   ''' <summary>
   ''' Copies the job fields as text into the summary boxes and hides Apply, so this mode offers no
   ''' way to save.
   ''' </summary>
   Public Sub FillSummary()
      JobID = DalneNex.JobID
      Txt_Sum_JobName.Text = DalneNex.JobName
      Txt_Sum_SrcType.Text = DalneNex.JobSrcType
      Txt_Sum_Src.Text = DalneNex.JobSource
      Txt_Sum_DesType.Text = DalneNex.JobDesType
      Txt_Sum_Des.Text = DalneNex.JobDes
      Txt_Sum_Occur.Text = DalneNex.JobSched
      Txt_Sum_STDate.Text = DalneNex.JobDate
      Txt_Sum_STTime.Text = DalneNex.JobTime
      BTN_Apply.Visible = False

   End Sub
#End Region

#Region "Job Details Sections"
   Public Sub FillJobDetails()
      JobID = DalneNex.JobID
      Txt_JobName.Text = DalneNex.JobName
      ' Setting SelectedItem raises CB_SrcType_SelectedIndexChanged, which sets SrcPanel.
      ' DalneNex.JobSrcType must match a list item; otherwise SelectedItem stays Nothing and
      ' SetSourceDetails throws on ToString.
      CB_SrcType.SelectedItem = (DalneNex.JobSrcType)
      SetSourceDetails()
      ' The same rule applies here: DalneNex.JobDesType must match an item in CB_DesType.
      CB_DesType.SelectedItem = (DalneNex.JobDesType)
      SetDesDetails()
      SetSchedule()
      SetNotificationdetails()
      SetVSS()
      SetRsyncCommands()
      BTN_Apply.Visible = True

   End Sub
#End Region

#Region "Source Sections"
   ''' <summary>
   ''' Shows only the panel for the chosen source type and stores that type in SrcPanel, which
   ''' GetSource uses later. An item outside the three known names changes neither the panels nor
   ''' SrcPanel.
   ''' </summary>
   Private Sub CB_SrcType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_SrcType.SelectedIndexChanged
      Dim CB_Item As String = CB_SrcType.SelectedItem.ToString
      If CB_Item = "Local Folder" Then
         Panel_SrcLF.Visible = True
         Panel_SrcFile.Visible = False
         Panel_SrcNF.Visible = False
         SrcPanel = "Local Folder"

      ElseIf CB_Item = "File" Then
         Panel_SrcLF.Visible = False
         Panel_SrcFile.Visible = True
         Panel_SrcNF.Visible = False
         SrcPanel = "File"
      ElseIf CB_Item = "Network Folder" Then
         Panel_SrcLF.Visible = False
         Panel_SrcFile.Visible = False
         Panel_SrcNF.Visible = True
         SrcPanel = "Network Folder"

      End If

   End Sub

   ''' <summary>
   ''' Sets the same panel visibility as the handler but does not touch SrcPanel. The stored path
   ''' goes into the box only when the job's saved type equals the current selection. FillJobDetails
   ''' selects JobSrcType first, so from there the two always match.
   ''' </summary>
   Public Sub SetSourceDetails()

      If CB_SrcType.SelectedItem.ToString = "Local Folder" Then
         Panel_SrcLF.Visible = True
         Panel_SrcFile.Visible = False
         Panel_SrcNF.Visible = False
         If DalneNex.JobSrcType = "Local Folder" Then
            Txt_SrcLF_Path.Text = DalneNex.JobSource
         End If

      ElseIf CB_SrcType.SelectedItem.ToString = "File" Then
         Panel_SrcLF.Visible = False
         Panel_SrcFile.Visible = True
         Panel_SrcNF.Visible = False
         If DalneNex.JobSrcType = "File" Then
            Txt_SrcFile_Filename.Text = DalneNex.JobSource
         End If
      ElseIf CB_SrcType.SelectedItem.ToString = "Network Folder" Then
         Panel_SrcLF.Visible = False
         Panel_SrcFile.Visible = False
         Panel_SrcNF.Visible = True
         If DalneNex.JobSrcType = "Network Folder" Then
            Txt_SrcNF_Path.Text = DalneNex.JobSource
         End If


      End If


   End Sub


   ''' <summary>
   ''' Returns the path from the box that belongs to SrcPanel. If SrcPanel was never set, or holds
   ''' another value, the result is "".
   ''' </summary>
   Public Function GetSource() As String

      Dim StrPath As String = ""

      If SrcPanel = "Local Folder" Then
         StrPath = Txt_SrcLF_Path.Text
      End If

      If SrcPanel = "File" Then
         StrPath = Txt_SrcFile_Filename.Text
      End If

      If SrcPanel = "Network Folder" Then
         StrPath = Txt_SrcNF_Path.Text

      End If

      Return StrPath

   End Function

   Private Sub BTN_SrcLF_Change_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_SrcLF_Change.Click


      ' Cancelling either dialog leaves the current path unchanged.
      Dim fb As New FolderBrowserDialog      'Choose folder

      If fb.ShowDialog() = Windows.Forms.DialogResult.OK Then
         Txt_SrcLF_Path.Text = fb.SelectedPath
      End If
   End Sub

   Private Sub BTN_SrcFile_Change_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_SrcFile_Change.Click
      Dim fd As New OpenFileDialog
      If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
         Txt_SrcFile_Filename.Text = fd.FileName
      End If
   End Sub
#End Region

#Region "Destination Sections"
   ''' <summary>
   ''' Shows only the panel for the chosen destination and stores the type in DesPanel. Choosing
   ''' "Removable Storage" also scans the drives here, so selecting it from FillJobDetails fills the
   ''' drive list before SetDesDetails runs.
   ''' </summary>
   Private Sub CB_DesType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_DesType.SelectedIndexChanged
      Dim CB_Item As String = CB_DesType.SelectedItem.ToString

      If CB_Item = "Local Folder" Then
         Panel_DesLF.Visible = True
         Panel_DesNF.Visible = False
         Panel_DesRS.Visible = False
         Panel_DesRD.Visible = False
         DesPanel = "Local Folder"
         Lbl_Message.Text = ""


      ElseIf CB_Item = "Network Folder" Then
         Panel_DesLF.Visible = False
         Panel_DesNF.Visible = True
         Panel_DesRS.Visible = False
         Panel_DesRD.Visible = False
         DesPanel = "Network Folder"
         Lbl_Message.Text = ""


      ElseIf CB_Item = "Rsync Server" Then
         Panel_DesLF.Visible = False
         Panel_DesNF.Visible = False
         Panel_DesRS.Visible = True
         Panel_DesRD.Visible = False
         DesPanel = "Rsync Server"
         Lbl_Message.Text = ""


      ElseIf CB_Item = "Removable Storage" Then
         Panel_DesLF.Visible = False
         Panel_DesNF.Visible = False
         Panel_DesRS.Visible = False
         Panel_DesRD.Visible = True
         DesPanel = "Removable Storage"

         Try
            For Each Disk As DriveInfo In My.Computer.FileSystem.Drives
               If Disk.DriveType = DriveType.Removable Then
                  ' Drive names have the form "E:\". Drive "A:\" is skipped even when it reports
                  ' as removable.
                  If Disk.Name.ToString <> "A:\" Then
                     CB_DesRD_Drive.Items.Add(Disk.Name.ToString)
                  End If
               End If
            Next

            ' The message appears only when the scan adds nothing and the list held no entries
            ' before it.
            If CB_DesRD_Drive.Items.Count = 0 Then
               Lbl_Message.Text = "No Removable Storage Found!"
            End If
         Catch ex As Exception

         End Try
      End If

   End Sub

   ''' <summary>
   ''' Exactly one of the two folder inputs is enabled: pick an existing folder, or type a new
   ''' folder name when checked.
   ''' </summary>
   Private Sub Chk_DesRD_NewFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_DesRD_NewFolder.CheckedChanged

      If Chk_DesRD_NewFolder.CheckState = CheckState.Checked Then
         CB_DesRD_Folders.Enabled = False
         Txt_DesRD_NewFolder.Enabled = True

      Else
         CB_DesRD_Folders.Enabled = True
         Txt_DesRD_NewFolder.Enabled = False
      End If

   End Sub

   ''' <summary>
   ''' Lists the top-level folders of the selected drive. Any error, such as a drive that is not
   ''' ready, is swallowed.
   ''' </summary>
   Private Sub CB_DesRD_Drive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_DesRD_Drive.SelectedIndexChanged
      Try
         Dim Path As String = CB_DesRD_Drive.SelectedItem.ToString

         Dim Dir As New DirectoryInfo(Path)

         Dim myList() As DirectoryInfo = Dir.GetDirectories

         ' The list is cleared only after GetDirectories succeeds, so on an error the previous
         ' folder list stays.
         CB_DesRD_Folders.Items.Clear()
         For Each DirItem As DirectoryInfo In myList
            CB_DesRD_Folders.Items.Add(DirItem)
         Next

      Catch ex As Exception


      End Try


   End Sub

   ''' <summary>
   ''' Matches on CB_DesType.Text, then shows the one panel for that type and splits the stored
   ''' destination and credentials into its boxes.
   ''' </summary>
   Public Sub SetDesDetails()

      If CB_DesType.Text = "Local Folder" Then
         Panel_DesLF.Visible = True
         Panel_DesRS.Visible = False
         Panel_DesNF.Visible = False
         Panel_DesRD.Visible = False
         Txt_DesLF_Path.Text = DalneNex.JobDes
      End If

      If CB_DesType.Text = "Rsync Server" Then
         Panel_DesLF.Visible = False
         Panel_DesRS.Visible = True
         Panel_DesNF.Visible = False
         Panel_DesRD.Visible = False
         Dim strDesRsyncPath As String = DalneNex.JobDes
         Try
            ' The destination is stored as host and directory. For "host\backup", Host becomes
            ' "host" and Dir becomes "backup". Without a backslash, IndexOf returns -1 and
            ' Substring throws before either box is set. The catch then splits on "/" instead, so
            ' "host/backup" gives the same result. A value with neither separator is all host.
            If strDesRsyncPath <> "" Then
               Txt_DesRS_Host.Text = strDesRsyncPath.Substring(0, strDesRsyncPath.IndexOf("\"))
               Txt_DesRS_Dir.Text = strDesRsyncPath.Substring(strDesRsyncPath.IndexOf("\") + 1)
            End If
         Catch ex As Exception
            If strDesRsyncPath <> "" Then
               Txt_DesRS_Host.Text = strDesRsyncPath.Split("/"c)(0)
               ' Mid counts from 1, so starting at host length plus 2 skips the host and the
               ' slash.
               Txt_DesRS_Dir.Text = Mid(strDesRsyncPath, Txt_DesRS_Host.Text.Length + 2)
            End If
         End Try

         Txt_DesRS_UN.Text = DalneNex.JobUserName
         Txt_DesRS_PW.Text = DalneNex.JobUserPW
      End If

      If CB_DesType.Text = "Network Folder" Then
         Panel_DesLF.Visible = False
         Panel_DesRS.Visible = False
         Panel_DesNF.Visible = True
         Panel_DesRD.Visible = False
         Txt_DesNF_Path.Text = DalneNex.JobDes
         Dim strDesNFCredentials As String = DalneNex.JobUserName
         Try
            If strDesNFCredentials <> "" Then
               Txt_DesNF_Domain.Text = strDesNFCredentials.Substring(0, strDesNFCredentials.IndexOf("\"))
               Txt_DesNF_User.Text = strDesNFCredentials.Substring(strDesNFCredentials.IndexOf("\") + 1)
            End If
         Catch ex As Exception
            If strDesNFCredentials <> "" Then
               ' Math.Max keeps the length at 0 when there is no "/". So "user" alone gives an
               ' empty Domain, and User is the whole string, because IndexOf + 1 is 0.
               Txt_DesNF_Domain.Text = strDesNFCredentials.Substring(0, Math.Max(strDesNFCredentials.IndexOf("/"), 0))
               Txt_DesNF_User.Text = strDesNFCredentials.Substring(strDesNFCredentials.IndexOf("/") + 1)
            End If
         End Try

         Txt_DesNF_PW.Text = DalneNex.JobUserPW
      End If

      If CB_DesType.Text = "Removable Storage" Then
         Panel_DesLF.Visible = False
         Panel_DesRS.Visible = False
         Panel_DesNF.Visible = False
         Panel_DesRD.Visible = True


         Dim StrDesRemDevice As String = DalneNex.JobDes
         ' Expects JobDes to begin with a three-character drive root. For "E:\Backup" the drive is
         ' "E:\" and the folder is "Backup".
         Dim SelectedDrive As String = StrDesRemDevice.Substring(0, 3)
         Dim SelectedDriveFolder As String = StrDesRemDevice.Substring(3)

         ' This replaces the drives that the type handler scanned in, leaving only the saved
         ' drive.
         CB_DesRD_Drive.Items.Clear()
         CB_DesRD_Drive.Items.Add(SelectedDrive)
         ' Selecting the drive raises CB_DesRD_Drive_SelectedIndexChanged, which lists that
         ' drive's real folders.
         CB_DesRD_Drive.SelectedIndex = 0

         ' Because it runs after the drive selection, this clear replaces that real folder listing
         ' with only the saved folder name.
         CB_DesRD_Folders.Items.Clear()
         CB_DesRD_Folders.Items.Add(SelectedDriveFolder)
         CB_DesRD_Folders.SelectedIndex = 0
      End If
   End Sub
#End Region
End Class
