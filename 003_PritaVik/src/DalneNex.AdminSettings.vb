' Handles the admin settings of the main form: language, application password, service credentials
' and remote admin mode. Each save reads the adminConfig text file into an array and changes
' either fixed line positions (index 2 for language, 3 to 6 for remote admin) or the line holding
' AppPW=. It then truncates the file and writes the array back one line at a time. The password
' button works as a small state machine keyed on its own caption, which the checkbox handler and
' the click handler set for each other. Status labels are hidden later by the TimerMessage tick
' counter.
Imports JalreZa
Imports JalreZa.Client
Imports JalreZa.MySQL_Handling
Imports JalreZa.Classic_Functions

Imports System
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Management
Imports System.Management.ManagementBaseObject
Imports System.Runtime.InteropServices

Imports System.IO
Imports System.Security
Imports System.Security.Cryptography

Imports System.Threading
Imports System.Data.Odbc

Imports System.Diagnostics
Imports System.Windows
Imports System.Windows.Forms.Application

Partial Public Class DalneNex
    Inherits System.Windows.Forms.Form

#Region "Admin Program / Setting"

    ''' <summary>
    ''' Overwrites the config line at index 2 with the chosen language and restarts the app, as the
    ''' message says, to apply it. If no radio button is checked, the line is written back
    ''' unchanged. Any error, such as a config with fewer than three lines, is swallowed and no
    ''' restart happens.
    ''' </summary>
    Private Sub BTN_Set_Lang_Change_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles BTN_Set_Lang_Change.Click
        Const languageChangedMessage As String = "Language has been changed."
        Const restartMessage As String = "Application will restart to apply new setting."

        Try

            Dim contents() As String = File.ReadAllLines(adminConfig)
            If RB_Set_Lang_Eng.Checked = True Then
                contents(2) = "AppLanguage=English"
            End If
            If RB_Set_Lang_CHS.Checked = True Then
                contents(2) = "AppLanguage=Chinese (Simplified)"
            End If
            If RB_Set_Lang_CHT.Checked = True Then
                contents(2) = "AppLanguage=Chinese (Traditional)"
            End If

            ' Truncating first and then appending every line with vbNewLine keeps the line count
            ' stable: ReadAllLines ignores the final newline, so the next read sees the same
            ' indexes.
            Dim out As New IO.StreamWriter(adminConfig, False)
            out.Write("")
            out.Close()

            ' *** recreate the file
            For Each line As String In contents
                ' A new writer is opened in append mode for each line, so the file is opened and
                ' closed once per line.
                Dim write As New IO.StreamWriter(adminConfig, True)
                write.Write(line & vbNewLine)
                write.Close()
            Next

            lbl_Language_Message.Visible = True
            lbl_Language_Message.Text = languageChangedMessage & vbNewLine & restartMessage


            Application.Restart()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checking the box loads the current password. A stored value longer than one character is
    ''' decrypted with UniqueKey and shown read-only, and the button becomes CHANGE. Otherwise the
    ''' box opens for input and the button becomes SET. Unchecking turns the button into OK, which
    ''' the click handler treats as removing the password.
    ''' </summary>
    Private Sub CHK_Set_EnPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_Set_EnPassword.CheckedChanged

        If CHK_Set_EnPassword.Checked = True Then
            Try
                'Read all lines of the admin config file and put it into contents variable
                Dim contents() As String = File.ReadAllLines(adminConfig)
                For Each line As String In contents

                    If line.Contains("AppPW=") = True Then
                        ' Mid is 1-based, so Mid(line, 7) skips the six characters of AppPW= and
                        ' yields the stored value; for AppPW= alone it is empty and takes the SET
                        ' path.
                        If Mid(line, 7).Length > 1 Then
                            Dim DecryptedPW As String = Crypto.Decrypt(Mid(line, 7), UniqueKey)
                            txt_Set_AdminPW.Text = DecryptedPW
                            txt_Set_AdminPW.ReadOnly = True
                            BTN_Set_AdmPW.Visible = True
                            BTN_Set_AdmPW.Text = "CHANGE"
                            Exit Sub
                        Else
                            txt_Set_AdminPW.Enabled = True
                            txt_Set_AdminPW.ReadOnly = False
                            BTN_Set_AdmPW.Visible = True
                            BTN_Set_AdmPW.Text = "SET"
                            txt_Set_AdminPW.Text = ""
                            Exit Sub
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        Else
            BTN_Set_AdmPW.Visible = True
            BTN_Set_AdmPW.Text = "OK"
            txt_Set_AdminPW.Enabled = False
            txt_Set_AdminPW.Text = ""
            txt_Set_AdminNewPW.Visible = False
            txt_Set_AdminVerify.Visible = False
            lbl_Set_AdminNewPW.Visible = False
            lbl_Set_AdminVerify.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Acts on the caption left by the previous step. CHANGE reveals the new and verify boxes and
    ''' switches to SAVE, SAVE stores the new password, SET stores the typed password directly, and
    ''' OK blanks AppPW=. Chinese captions are accepted alongside the English ones. Passwords are
    ''' saved as AppPW= followed by Crypto.Encrypt with UniqueKey, which
    ''' CHK_Set_EnPassword_CheckedChanged reverses with Crypto.Decrypt.
    ''' </summary>
    Private Sub BTN_Set_AdmPW_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles BTN_Set_AdmPW.Click
        Try
            If BTN_Set_AdmPW.Text = "SAVE" Or BTN_Set_AdmPW.Text = "储" Or _
                BTN_Set_AdmPW.Text = "儲" Then
                ' At least one box must be filled and both must match. For example, new abc with
                ' verify empty passes this test but fails the next, and the click then does
                ' nothing visible.
                If (txt_Set_AdminNewPW.Text <> "") Or (txt_Set_AdminVerify.Text <> "") Then
                    If txt_Set_AdminNewPW.Text = txt_Set_AdminVerify.Text Then


                        Dim contents() As String = File.ReadAllLines(adminConfig)
                        ' Only indexes 0 to 2 are searched for AppPW=; a config shorter than three
                        ' lines throws here and the error is swallowed.
                        For i = 0 To 2
                            If contents(i).Contains("AppPW=") = True Then
                                contents(i) = "AppPW=" & Crypto.Encrypt(txt_Set_AdminNewPW.Text, UniqueKey)
                            End If
                        Next
                        Dim out As New IO.StreamWriter(adminConfig, False)
                        out.Write("")
                        out.Close()

                        ' *** recreate the file
                        For Each line As String In contents
                            Dim write As New IO.StreamWriter(adminConfig, True)
                            write.Write(line & vbNewLine)
                            write.Close()
                        Next

                        txt_Set_AdminPW.Text = txt_Set_AdminNewPW.Text
                        lbl_Set_AdminNewPW.Visible = False
                        lbl_Set_AdminVerify.Visible = False
                        txt_Set_AdminNewPW.Visible = False
                        txt_Set_AdminNewPW.Text = ""
                        txt_Set_AdminVerify.Visible = False
                        txt_Set_AdminVerify.Text = ""
                        BTN_Set_AdmPW.Text = "CHANGE"
                        lbl_AppPass_Message.Visible = True
                        lbl_AppPass_Message.Text = "Application password has been saved."

                        txt_Set_AdminPW.ReadOnly = False
                        ' Starts the countdown in TimerMessage_Tick that later hides the status
                        ' label.
                        TimerMessage.Start()
                        Exit Sub
                    End If
                End If
            ElseIf BTN_Set_AdmPW.Text = "CHANGE" Or BTN_Set_AdmPW.Text = "更改" Or _
                    BTN_Set_AdmPW.Text = "更改" Then
                txt_Set_AdminPW.ReadOnly = True 'Make text read only
                lbl_Set_AdminNewPW.Visible = True
                lbl_Set_AdminVerify.Visible = True
                txt_Set_AdminNewPW.Visible = True
                txt_Set_AdminNewPW.Text = ""
                txt_Set_AdminVerify.Visible = True
                txt_Set_AdminVerify.Text = ""
                BTN_Set_AdmPW.Text = "SAVE"
                Exit Sub
            ElseIf (BTN_Set_AdmPW.Text = "SET" Or BTN_Set_AdmPW.Text = "定") And (txt_Set_AdminPW.Text <> "") Then
                Dim contents() As String = File.ReadAllLines(adminConfig)
                For i = 0 To 2
                    If contents(i).Contains("AppPW=") = True Then
                        contents(i) = "AppPW=" & Crypto.Encrypt(txt_Set_AdminPW.Text, UniqueKey)
                    End If
                Next
                Dim out As New IO.StreamWriter(adminConfig, False)
                out.Write("")
                out.Close()

                ' *** recreate the file
                For Each line As String In contents
                    Dim write As New IO.StreamWriter(adminConfig, True)
                    write.Write(line & vbNewLine)
                    write.Close()
                Next
                BTN_Set_AdmPW.Text = "CHANGE"
                lbl_AppPass_Message.Visible = True
                lbl_AppPass_Message.Text = "Application password has been set."
                TimerMessage.Start()
                Exit Sub
            ElseIf BTN_Set_AdmPW.Text = "OK" Or BTN_Set_AdmPW.Text = "行" Then
                Dim contents() As String = File.ReadAllLines(adminConfig)

                ' Keeping the AppPW= key with an empty value is what
                ' CHK_Set_EnPassword_CheckedChanged later reads as no password.
                For i = 0 To 2
                    If contents(i).Contains("AppPW=") = True Then
                        contents(i) = "AppPW="
                    End If
                Next

                Dim out As New IO.StreamWriter(adminConfig, False)
                out.Write("")
                out.Close()

                ' *** recreate the file
                For Each line As String In contents
                    Dim write As New IO.StreamWriter(adminConfig, True)
                    write.Write(line & vbNewLine)
                    write.Close()
                Next

                txt_Set_AdminPW.Text = ""
                txt_Set_AdminNewPW.Visible = False
                txt_Set_AdminVerify.Visible = False
                BTN_Set_AdmPW.Visible = False
                lbl_AppPass_Message.Visible = True
                lbl_AppPass_Message.Text = "Application password has been removed."
                TimerMessage.Start()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Passes the service username and password to DalneNexSetup.exe, which must be in the
    ''' application base directory.
    ''' </summary>
    Private Sub BTN_Set_ServiceApply_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles BTN_Set_ServiceApply.Click
        Try
            ' Both fields are required; nothing is launched otherwise.
            If txt_Set_ServiceUN.Text = "" Or txt_Set_ServicePW.Text = "" Then
                lbl_Credential_Message.Visible = True
                lbl_Credential_Message.Text = "Please fill-in username and password entries."
            Else


                ' The pause blocks the UI thread for 1.5 seconds before the request starts.
                Threading.Thread.Sleep(1500)


                lbl_Credential_Message.Visible = True
                lbl_Credential_Message.Text = "System has initiated the request.."


                Dim setupProcess As New Process()

                setupProcess.StartInfo.CreateNoWindow = True
                setupProcess.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                setupProcess.StartInfo.FileName = "DalneNexSetup.exe"
                ' Each value goes through QuoteArgument so spaces, quotes and backslashes reach
                ' the setup program as two separate arguments, username first.
                setupProcess.StartInfo.Arguments = " " & QuoteArgument(txt_Set_ServiceUN.Text) & " " & QuoteArgument(txt_Set_ServicePW.Text)
                ' The boxes are cleared after the arguments are built and before Start, so they
                ' end up empty even if launching fails.
                txt_Set_ServiceUN.Text = ""
                txt_Set_ServicePW.Text = ""
                setupProcess.Start()

                TimerMessage.Start()
            End If
        Catch ex As Exception
            ' Every failure, not only a permissions error, shows this message.
            lbl_Credential_Message.Visible = True
            lbl_Credential_Message.Text = "Access is denied." & vbNewLine & "Please run as Administrator account."
        End Try
    End Sub

    ''' <summary>
    ''' Wraps a value in double quotes under the Windows command-line parsing rules, where
    ''' backslashes are literal unless they come before a quote. A run of backslashes before a quote
    ''' is doubled, plus one more to escape the quote. A run at the end is doubled so it does not
    ''' escape the closing quote. Example: a\"b gives "a\\\"b" and C:\dir\ gives "C:\dir\\".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append(""""c)
        Dim backslashes As Integer = 0
        ' backslashes counts the current run, which is held back until the next character shows
        ' how it must be written.
        For Each c As Char In value
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(""""c)
                backslashes = 0
            Else
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Unchecking disables both modes and resets the fields, with the port back to 443. Checking
    ''' enables both modes and selects Local, which also fires
    ''' RB_Set_RemoteAdmin_Local_CheckedChanged to enable the port box and clear the cloud field.
    ''' </summary>
    Private Sub CHK_Set_RemoteAdmin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_Set_RemoteAdmin.CheckedChanged
        If CHK_Set_RemoteAdmin.Checked = False Then
            RB_Set_RemoteAdmin_Local.Enabled = False
            RB_Set_RemoteAdmin_Cloud.Enabled = False
            RB_Set_RemoteAdmin_Local.Checked = False
            RB_Set_RemoteAdmin_Cloud.Checked = False
            txt_Set_RA_Local.Text = ""
            txt_Set_RA_LocalPort.Text = "443"
            txt_Set_RA_Local.Enabled = False
            txt_Set_RA_LocalPort.Enabled = False
            txt_Set_RA_Cloud.Text = ""
            txt_Set_RA_Cloud.Enabled = False
        Else
            RB_Set_RemoteAdmin_Local.Enabled = True
            RB_Set_RemoteAdmin_Cloud.Enabled = True
            RB_Set_RemoteAdmin_Local.Checked = True
            txt_Set_RA_LocalPort.Text = "443"
            txt_Set_RA_Local.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Cloud and Local exclude each other: each handler acts only when its own button becomes
    ''' checked, clearing and disabling the other mode's fields.
    ''' </summary>
    Private Sub RB_Set_RemoteAdmin_Cloud_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Set_RemoteAdmin_Cloud.CheckedChanged
        If RB_Set_RemoteAdmin_Cloud.Checked = True Then
            txt_Set_RA_Local.Text = ""
            txt_Set_RA_LocalPort.Text = "443"
            txt_Set_RA_Local.Enabled = False
            txt_Set_RA_LocalPort.Enabled = False
            txt_Set_RA_Cloud.Enabled = True
        End If
    End Sub
    Private Sub RB_Set_RemoteAdmin_Local_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Set_RemoteAdmin_Local.CheckedChanged
        If RB_Set_RemoteAdmin_Local.Checked = True Then
            txt_Set_RA_Cloud.Text = ""
            txt_Set_RA_Cloud.Enabled = False
            txt_Set_RA_Local.Enabled = True
            txt_Set_RA_LocalPort.Enabled = True
        End If
    End Sub

    Private Sub BTN_Set_RemoteAdmin_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Set_RemoteAdmin_Apply.Click

        Dim clientUpdate As String
        Try


            Dim contents() As String = File.ReadAllLines(adminConfig)
            Dim ci As New ComputerInfo
            If Not CHK_Set_RemoteAdmin.Checked Then
                contents(3) = "CompanyID="
                contents(4) = "ComputerID="
                contents(5) = "AWCServer="
                contents(6) = "Mode=Standalone"
                lbl_RA_Message.Visible = True
                lbl_RA_Message.Text = "Remote Admin has been disabled."
                lbl_RA_Status_Value.Text = "Standalone"
                BTN_UpdateCloud.Enabled = False
                BTN_UpdateCloud.Visible = False
            ElseIf (RB_Set_RemoteAdmin_Local.Checked = True) Then
                If Trim(txt_Set_RA_Local.Text) = "" Then
                    txt_Set_RA_Local.Focus()
                    Exit Sub
                Else
                    ' The default port 443 or a blank port stores the host alone; any other value
                    ' is appended, so host server1 with port 8443 is stored as
                    ' AWCServer=server1:8443.
                    If txt_Set_RA_LocalPort.Text = "443" Or Trim(txt_Set_RA_LocalPort.Text) = "" Then
                        contents(3) = "CompanyID=Default"
                        contents(4) = "ComputerID=" + ci.MachineID
                        contents(5) = "AWCServer=" & txt_Set_RA_Local.Text
                        contents(6) = "Mode=Local"
                        lbl_RA_Message.Visible = True
                        lbl_RA_Message.Text = "Remote Admin has been set."
                        lbl_RA_Status_Value.Text = "Local AWC"
                        BTN_UpdateCloud.Enabled = True
                        BTN_UpdateCloud.Visible = True
                    Else
                        contents(3) = "CompanyID=Default"
                        contents(4) = "ComputerID=" + ci.MachineID
                        contents(5) = "AWCServer=" & txt_Set_RA_Local.Text & ":" & txt_Set_RA_LocalPort.Text
                        contents(6) = "Mode=Local"
                        lbl_RA_Message.Visible = True
                        lbl_RA_Message.Text = "Remote Admin has been set."
                        lbl_RA_Status_Value.Text = "Local AWC"
                        BTN_UpdateCloud.Enabled = True
                        BTN_UpdateCloud.Visible = True
                    End If
                End If
            Else
                If Trim(txt_Set_RA_Cloud.Text) = "" Then
                    txt_Set_RA_Cloud.Focus()
                    Exit Sub
                Else
                    contents(3) = "CompanyID=" & txt_Set_RA_Cloud.Text
                    contents(4) = "ComputerID=" + ci.MachineID
                    contents(5) = "AWCServer=cloud.remoteadmin.example"
                    contents(6) = "Mode=Cloud"
                    lbl_RA_Message.Visible = True
                    lbl_RA_Status_Value.Text = "Cloud AWC"
                    lbl_RA_Message.Text = "Remote Admin has been set."
                End If
            End If

            ' *** clear the file
            Try
                Dim out As New IO.StreamWriter(adminConfig, False)
                out.Write("")
                out.Close()

                ' *** recreate the file
                For Each line As String In contents
                    Dim write As New IO.StreamWriter(adminConfig, True)
                    write.Write(line & vbNewLine)
                    write.Close()
                Next
            Catch ex As Exception
                Throw
            End Try
            ' Errors while writing the file are passed on to the outer Try, so SendComputerDetails
            ' runs only once the config is saved.
            TimerMessage.Start()

            ' Reached for all three modes, Standalone included, once the file has been written.
            Dim Manage As New Client
            clientUpdate = Manage.SendComputerDetails()
            lbl_RA_Message.Text = lbl_RA_Message.Text & vbNewLine & clientUpdate

        Catch ex As Exception
            ' Shows the full exception text, stack trace included, for any failure in reading,
            ' writing or sending.
            MsgBox(ex.ToString)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Hides and blanks the message labels of the other settings sections; unlike
    ''' TimerMessage_Tick, it leaves lbl_RA_Message alone.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        lbl_Email_Message.Visible = False
        lbl_Email_Message.Text = ""
        lbl_BR_Message.Visible = False
        lbl_BR_Message.Text = ""
        lbl_Language_Message.Visible = False
        lbl_Language_Message.Text = ""
        lbl_AppPass_Message.Visible = False
        lbl_AppPass_Message.Text = ""
        lbl_Credential_Message.Visible = False
        lbl_Credential_Message.Text = ""
    End Sub

    ''' <summary>
    ''' TmrMsgCtr goes up once per tick, and the labels are hidden on the first tick where it
    ''' exceeds 4. Counting from 0, that is the sixth tick, after which the counter returns to 0 and
    ''' the timer stops. Starting the timer again while it runs does not reset the counter, so a
    ''' newer message can be hidden sooner.
    ''' </summary>
    Private Sub TimerMessage_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMessage.Tick
        If TmrMsgCtr > 4 Then
            TmrMsgCtr = 0
            lbl_AppPass_Message.Text = ""
            lbl_AppPass_Message.Visible = False
            lbl_BR_Message.Text = ""
            lbl_BR_Message.Visible = False
            lbl_Credential_Message.Text = ""
            lbl_Credential_Message.Visible = False
            lbl_Email_Message.Text = ""
            lbl_Email_Message.Visible = False
            lbl_Language_Message.Text = ""
            lbl_Language_Message.Visible = False
            lbl_RA_Message.Text = ""
            lbl_RA_Message.Visible = False
            TimerMessage.Stop()
        Else
            TmrMsgCtr = TmrMsgCtr + 1
        End If
    End Sub

    ''' <summary>
    ''' Hands the update check to syncClient.
    ''' </summary>
    Private Sub CheckForUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        syncClient.CheckForUpdate()
    End Sub

End Class
