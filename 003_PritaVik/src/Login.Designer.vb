<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Me.Lbl_Banner = New System.Windows.Forms.Label()
        Me.Lbl_Message = New System.Windows.Forms.Label()
        Me.PB_Login = New System.Windows.Forms.PictureBox()
        Me.Lbl_Password = New System.Windows.Forms.Label()
        Me.Txt_Password = New System.Windows.Forms.TextBox()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.BTN_Cancel = New System.Windows.Forms.Button()
        CType(Me.PB_Login, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbl_Banner
        '
        Me.Lbl_Banner.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Lbl_Banner, "Lbl_Banner")
        Me.Lbl_Banner.Name = "Lbl_Banner"
        '
        'Lbl_Message
        '
        Me.Lbl_Message.BackColor = System.Drawing.Color.LightGray
        Me.Lbl_Message.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Lbl_Message, "Lbl_Message")
        Me.Lbl_Message.Name = "Lbl_Message"
        '
        'PB_Login
        '
        resources.ApplyResources(Me.PB_Login, "PB_Login")
        Me.PB_Login.Name = "PB_Login"
        Me.PB_Login.TabStop = False
        '
        'Lbl_Password
        '
        resources.ApplyResources(Me.Lbl_Password, "Lbl_Password")
        Me.Lbl_Password.Name = "Lbl_Password"
        '
        'Txt_Password
        '
        resources.ApplyResources(Me.Txt_Password, "Txt_Password")
        Me.Txt_Password.Name = "Txt_Password"
        '
        'BTN_OK
        '
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        resources.ApplyResources(Me.BTN_Cancel, "BTN_Cancel")
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'Login
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.Txt_Password)
        Me.Controls.Add(Me.Lbl_Password)
        Me.Controls.Add(Me.PB_Login)
        Me.Controls.Add(Me.Lbl_Message)
        Me.Controls.Add(Me.Lbl_Banner)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Login"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.PB_Login, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_Banner As System.Windows.Forms.Label
    Friend WithEvents Lbl_Message As System.Windows.Forms.Label
    Friend WithEvents PB_Login As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Password As System.Windows.Forms.Label
    Friend WithEvents Txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
End Class
