' Test form that, on load, builds a TripleDES helper keyed from Client.ComputerID plus a fixed
' suffix and shows the ID and an encrypted sample string.
Imports JalreZa

Public Class TEST

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub TEST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim newTripleDES As TripleDES
        Dim Manage As New Client
        ' Substring(0, 14) needs an ID of at least 14 characters; a shorter one throws and the
        ' load fails.
        Dim Key As String = (Manage.ComputerID).ToString.Substring(0, 14) & "-KEY_SUFFIX_PLACEHOLDER"
        newTripleDES = New TripleDES(Key)
        TextBox1.Text = CStr(Manage.ComputerID)
        TextBox2.Text = newTripleDES.Encrypt("03/09/2014")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

End Class
