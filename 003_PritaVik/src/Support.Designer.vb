<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Support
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Support))
        Me.lbl_Contact = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BTN_ConSend = New System.Windows.Forms.Button
        Me.txt_ConName = New System.Windows.Forms.TextBox
        Me.txt_ConSubject = New System.Windows.Forms.TextBox
        Me.txt_ConEmail = New System.Windows.Forms.TextBox
        Me.txt_ConMSG = New System.Windows.Forms.TextBox
        Me.lbl_ConMSG = New System.Windows.Forms.Label
        Me.lbl_ConSubject = New System.Windows.Forms.Label
        Me.lbl_ConEmail = New System.Windows.Forms.Label
        Me.lbl_ConName = New System.Windows.Forms.Label
        Me.lbl_ConMin = New System.Windows.Forms.Label
        Me.lbl_ConClose = New System.Windows.Forms.Label
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Contact
        '
        resources.ApplyResources(Me.lbl_Contact, "lbl_Contact")
        Me.lbl_Contact.ForeColor = System.Drawing.Color.Black
        Me.lbl_Contact.Name = "lbl_Contact"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.BTN_ConSend)
        Me.Panel3.Controls.Add(Me.txt_ConName)
        Me.Panel3.Controls.Add(Me.txt_ConSubject)
        Me.Panel3.Controls.Add(Me.txt_ConEmail)
        Me.Panel3.Controls.Add(Me.txt_ConMSG)
        Me.Panel3.Controls.Add(Me.lbl_ConMSG)
        Me.Panel3.Controls.Add(Me.lbl_ConSubject)
        Me.Panel3.Controls.Add(Me.lbl_ConEmail)
        Me.Panel3.Controls.Add(Me.lbl_ConName)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'BTN_ConSend
        '
        resources.ApplyResources(Me.BTN_ConSend, "BTN_ConSend")
        Me.BTN_ConSend.ForeColor = System.Drawing.Color.Black
        Me.BTN_ConSend.Name = "BTN_ConSend"
        Me.BTN_ConSend.UseVisualStyleBackColor = True
        '
        'txt_ConName
        '
        resources.ApplyResources(Me.txt_ConName, "txt_ConName")
        Me.txt_ConName.Name = "txt_ConName"
        '
        'txt_ConSubject
        '
        resources.ApplyResources(Me.txt_ConSubject, "txt_ConSubject")
        Me.txt_ConSubject.Name = "txt_ConSubject"
        '
        'txt_ConEmail
        '
        resources.ApplyResources(Me.txt_ConEmail, "txt_ConEmail")
        Me.txt_ConEmail.Name = "txt_ConEmail"
        '
        'txt_ConMSG
        '
        resources.ApplyResources(Me.txt_ConMSG, "txt_ConMSG")
        Me.txt_ConMSG.Name = "txt_ConMSG"
        '
        'lbl_ConMSG
        '
        resources.ApplyResources(Me.lbl_ConMSG, "lbl_ConMSG")
        Me.lbl_ConMSG.ForeColor = System.Drawing.Color.Black
        Me.lbl_ConMSG.Name = "lbl_ConMSG"
        '
        'lbl_ConSubject
        '
        resources.ApplyResources(Me.lbl_ConSubject, "lbl_ConSubject")
        Me.lbl_ConSubject.ForeColor = System.Drawing.Color.Black
        Me.lbl_ConSubject.Name = "lbl_ConSubject"
        '
        'lbl_ConEmail
        '
        resources.ApplyResources(Me.lbl_ConEmail, "lbl_ConEmail")
        Me.lbl_ConEmail.ForeColor = System.Drawing.Color.Black
        Me.lbl_ConEmail.Name = "lbl_ConEmail"
        '
        'lbl_ConName
        '
        resources.ApplyResources(Me.lbl_ConName, "lbl_ConName")
        Me.lbl_ConName.ForeColor = System.Drawing.Color.Black
        Me.lbl_ConName.Name = "lbl_ConName"
        '
        'lbl_ConMin
        '
        resources.ApplyResources(Me.lbl_ConMin, "lbl_ConMin")
        Me.lbl_ConMin.ForeColor = System.Drawing.Color.Black
        Me.lbl_ConMin.Name = "lbl_ConMin"
        '
        'lbl_ConClose
        '
        resources.ApplyResources(Me.lbl_ConClose, "lbl_ConClose")
        Me.lbl_ConClose.ForeColor = System.Drawing.Color.Black
        Me.lbl_ConClose.Name = "lbl_ConClose"
        '
        'Support
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.lbl_ConMin)
        Me.Controls.Add(Me.lbl_ConClose)
        Me.Controls.Add(Me.lbl_Contact)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Support"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Contact As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txt_ConName As System.Windows.Forms.TextBox
    Friend WithEvents txt_ConEmail As System.Windows.Forms.TextBox
    Friend WithEvents txt_ConMSG As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ConClose As System.Windows.Forms.Label
    Friend WithEvents lbl_ConName As System.Windows.Forms.Label
    Friend WithEvents BTN_ConSend As System.Windows.Forms.Button
    Friend WithEvents txt_ConSubject As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ConMSG As System.Windows.Forms.Label
    Friend WithEvents lbl_ConMin As System.Windows.Forms.Label
    Friend WithEvents lbl_ConSubject As System.Windows.Forms.Label
    Friend WithEvents lbl_ConEmail As System.Windows.Forms.Label
End Class
