Imports System.Net.Mail
Imports System.Drawing.Color
Public Class Support
    ''' <summary>
    ''' The four fields hold copies of the inputs, set only after every check passes, and are what
    ''' the mail is built from; Load blanks them again.
    ''' </summary>
    Dim EName As String
    Dim EMail As String
    Dim ESubject As String
    Dim EMessage As String

    ''' <summary>
    ''' Load starts each opening of the form from a blank state, with empty boxes and every label
    ''' black.
    ''' </summary>
    Private Sub Support_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_ConName.Text = ""
        txt_ConEmail.Text = ""
        txt_ConSubject.Text = ""
        txt_ConMSG.Text = ""
        EName = ""
        EMail = ""
        ESubject = ""
        EMessage = ""
        lbl_ConName.ForeColor = Black
        lbl_ConEmail.ForeColor = Black
        lbl_ConSubject.ForeColor = Black
        lbl_ConMSG.ForeColor = Black
    End Sub
    Private Sub lbl_ConMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_ConMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub lbl_ConClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_ConClose.Click
        Me.Close()
    End Sub

    Private Sub BTN_ConSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_ConSend.Click
        Try
            ' Reset every label first so a field fixed since the last click loses its red.
            lbl_ConName.ForeColor = Black
            lbl_ConEmail.ForeColor = Black
            lbl_ConSubject.ForeColor = Black
            lbl_ConMSG.ForeColor = Black
            If txt_ConName.Text = "" Then
                lbl_ConName.ForeColor = Red
            End If
            If txt_ConEmail.Text = "" Or txt_ConEmail.Text.Contains("@") = False Or InStr(Mid(txt_ConEmail.Text, InStr(txt_ConEmail.Text, "@") + 2), ".") <= 1 Or Mid(txt_ConEmail.Text, InStr(txt_ConEmail.Text, ".") + 1) = "" Then
                lbl_ConEmail.ForeColor = Red
            End If
            If txt_ConSubject.Text = "" Then
                lbl_ConSubject.ForeColor = Red
            End If
            If txt_ConMSG.Text = "" Then
                lbl_ConMSG.ForeColor = Red
            End If
            ' This repeats the four checks above. Keep both in step, or a red label could show
            ' while the mail still goes out.
            If txt_ConName.Text = "" Or txt_ConEmail.Text = "" Or txt_ConEmail.Text.Contains("@") = False Or InStr(Mid(txt_ConEmail.Text, InStr(txt_ConEmail.Text, "@") + 2), ".") <= 1 Or Mid(txt_ConEmail.Text, InStr(txt_ConEmail.Text, ".") + 1) = "" Or txt_ConSubject.Text = "" Or txt_ConMSG.Text = "" Then
                ' Leaving here keeps the form open with the red labels showing and sends nothing.
                Exit Sub
            Else
                EName = txt_ConName.Text
                EMail = txt_ConEmail.Text
                ESubject = txt_ConSubject.Text
                EMessage = txt_ConMSG.Text
            End If
            Dim Message As New MailMessage
            Message.To.Add("support@contoso.example")
            ' The address the user typed becomes the sender, while the recipient stays fixed.
            Message.From = New MailAddress(EMail)
            Message.Subject = ESubject
            Message.IsBodyHtml = False
            Message.Body = EMessage
            Dim Smtpobj As New SmtpClient
            Smtpobj.Host = "mail.contoso.example"
            ' Send blocks until the server answers. If it or MailAddress throws, the catch below
            ' shows why and the form stays open.
            Smtpobj.Send(Message)
            ' The form closes only once Send has returned without throwing.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
