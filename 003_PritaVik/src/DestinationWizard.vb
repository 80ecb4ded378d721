' Collects one destination from a tabbed form and hands it to the main DalneNex form as a
' pipe-delimited "type|details" entry. The side buttons switch to the Local, Network, Rsync or USB
' tab and clear the status label. The USB button also fills the drive list, and choosing a drive
' fills the folder list. BTN_Create_Click reads whichever tab is selected and returns without
' adding anything when required fields are missing. Otherwise it inserts the entry into
' DalneNex.CBColumn's items, refreshes DBGrid_Dash_Suggest and closes the form.
Imports System.IO
Imports JalreZa
Public Class DestinationWizard

    Private Sub DestinationWizard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub DestinationWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lbl_Message.Text = ""
        Try
            ' The icon is loaded from the Images folder under the application's base directory; if
            ' that file is missing or unreadable the form keeps its default icon.
            Me.Icon = New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\DalneNex-logo-square.ico")
        Catch ex As Exception
            'Just skip
        End Try

    End Sub

    Private Sub BTN_Create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Create.Click
        Dim newDestNameType As String
        newDestNameType = ""
        ' The tab caption decides which fields are read, so the captions must stay "Local",
        ' "Network", "Rsync" and "USB" for these branches to run. Each failed check exits silently
        ' without setting any message.
        Select Case TabControl1.SelectedTab.Text
            Case "Local"
                If Txt_Local_Path.Text = "" Then
                    Exit Sub
                Else
                    newDestNameType = "Local Folder|" & Txt_Local_Path.Text
                End If

            Case "Network"
                ' A network path must start with two backslashes and must exist when Create is
                ' clicked, e.g. "\\server\share".
                If Txt_Network_Path.Text = "" Or Mid(Txt_Network_Path.Text, 1, 2) <> "\\" Then
                    Exit Sub
                Else
                    If Not Directory.Exists(Txt_Network_Path.Text) Then
                        Exit Sub
                    Else
                        newDestNameType = "Network Folder|" & Txt_Network_Path.Text

                    End If


                End If


            Case "Rsync"
                If Txt_Rsync_Host.Text = "" Or Txt_Rsync_Dir.Text = "" Or Txt_Rsync_UN.Text = "" Or Txt_Rsync_PW.Text = "" Then
                    Exit Sub
                Else
                    ' Builds "Rsync Server|host\dir|user|password", where the password field is
                    ' the result of Crypto.Encrypt with DalneNex.UniqueKey rather than the typed
                    ' text. For example, host "nas" and dir "backup" give "nas\backup" in the
                    ' second field.
                    newDestNameType = "Rsync Server|" & Txt_Rsync_Host.Text & "\" & Txt_Rsync_Dir.Text & "|" & Txt_Rsync_UN.Text & "|" & Crypto.Encrypt(Txt_Rsync_PW.Text, DalneNex.UniqueKey)
                End If


            Case "USB"
                ' Nothing compares equal to "" in VB, so having no drive selected also exits here.
                If CB_USB_Drive.SelectedItem = "" Then
                    Exit Sub
                End If
                If CB_USB_Folder.SelectedItem Is Nothing And Chk_USB_NewFolder.Checked = False Then
                    Exit Sub
                End If
                ' With the new-folder box checked, the typed name is appended directly to the
                ' drive root, e.g. "F:\" and "Data" give "Removable Storage|F:\Data". Otherwise
                ' the chosen folder item's text is appended.
                If CB_USB_Folder.Enabled = False And Chk_USB_NewFolder.Checked = True Then
                    newDestNameType = "Removable Storage|" & CB_USB_Drive.SelectedItem.ToString & Txt_USB_NewFolder.Text
                Else
                    newDestNameType = "Removable Storage|" & CB_USB_Drive.SelectedItem.ToString & CB_USB_Folder.SelectedItem.ToString
                End If

        End Select

        ' Inserting at Count - 1 keeps whatever item is currently last at the end of the list,
        ' with the new entry placed just before it.
        DalneNex.CBColumn.Items.Insert(DalneNex.CBColumn.Items.Count - 1, newDestNameType)
        DalneNex.DBGrid_Dash_Suggest.Refresh()
        Me.Close()
    End Sub

    Private Sub BTN_Local_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Local.Click
        TabControl1.SelectedTab = TabPage_Local
        Lbl_Message.Text = ""

    End Sub

    Private Sub BTN_Local_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Local_Browse.Click
        Dim lb_FLB As New FolderBrowserDialog
        If lb_FLB.ShowDialog = Windows.Forms.DialogResult.OK Then
            Txt_Local_Path.Text = lb_FLB.SelectedPath
        End If
    End Sub

    Private Sub BTN_Network_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Network.Click
        TabControl1.SelectedTab = TabPage_Network
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_Rsync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Rsync.Click
        TabControl1.SelectedTab = TabPage_RSYNC
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_USB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_USB.Click
        Try
            CB_USB_Drive.Items.Clear()
            ' Only removable drives are offered. If enumeration throws, the drives added so far
            ' stay in the list, and the USB tab is shown regardless.
            For Each Drives As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                If Drives.DriveType = IO.DriveType.Removable Then
                    ' A - Floppy drive
                    If Drives.Name.ToString = "A:\" Then Continue For
                    CB_USB_Drive.Items.Add(Drives.Name.ToString)
                End If
            Next
            If CB_USB_Drive.Items.Count = 0 Then
                Lbl_Message.Text = "No Removable Storage Found!"
            End If
        Catch ex As Exception
            'if we are unable to retrieve storage host location, carry on
        End Try
        TabControl1.SelectedTab = TabPage_USB
    End Sub

    Private Sub CB_USB_Drive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_USB_Drive.SelectedIndexChanged
        Try
            ' Only the top-level folders of the selected drive root are listed. Any error leaves
            ' the list empty.
            CB_USB_Folder.Items.Clear()
            ' The selected drive name, such as "F:\", is used as the root whose subfolders are
            ' listed.
            Dim di As New IO.DirectoryInfo(CB_USB_Drive.SelectedItem.ToString)
            Dim diar1 As IO.DirectoryInfo() = di.GetDirectories
            Dim dra As IO.DirectoryInfo

            For Each dra In diar1
                CB_USB_Folder.Items.Add(dra)
            Next
        Catch ex As Exception
            'if we are unable to retrieve the file list, carry on
        End Try


    End Sub

    Private Sub Chk_USB_NewFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_USB_NewFolder.CheckedChanged
        ' Exactly one of the folder list and the new-folder text box is enabled at a time, which
        ' BTN_Create_Click relies on when choosing between them.
        If Chk_USB_NewFolder.CheckState = CheckState.Checked Then
            CB_USB_Folder.Enabled = False
            Txt_USB_NewFolder.Enabled = True
        Else
            CB_USB_Folder.Enabled = True
            Txt_USB_NewFolder.Enabled = False
        End If
    End Sub
End Class
