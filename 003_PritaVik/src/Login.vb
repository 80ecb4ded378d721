''' <summary>
''' Password dialog that compares the typed text with PasswordStr, which the caller sets beforehand.
''' A match sets DalneNex.LoginRes to "Successful" and closes the form. A mismatch shows a message
''' and keeps the form open. Cancel sets "Failed" and closes.
''' </summary>
Public Class Login
    Public PasswordStr As String

    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Txt_Password.Text = ""
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        If Txt_Password.Text = PasswordStr Then
            DalneNex.LoginRes = "Successful"
            Me.Close()
        Else
            Txt_Password.Focus()
            Txt_Password.SelectAll()
            Lbl_Message.Text = "Password Incorrect!"
            Return
        End If
    End Sub

    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        DalneNex.LoginRes = "Failed"
        Me.Close()
    End Sub
End Class
