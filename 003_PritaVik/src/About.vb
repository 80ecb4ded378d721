' Fills an About dialog with assembly metadata, then tries to show an installed version from the
' registry and a licensee name from a License.xml file next to the executable. The window title is
' set first so the licensee suffix can be appended to it later. The OK button only closes the
' form.
Imports Microsoft.Win32
Public NotInheritable Class About

#Region "Load event"

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty Title falls back to the assembly name without its extension.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
        ' Any exception in the registry or license steps ends this block with no message, so a
        ' registry failure also skips the license suffix.
        Try
            Dim Bintegrationkey As String = "{E41972DB-BAE9-4490-BF2D-96C54FFFBFD8}_is1"
            Dim Binstallationkey As String = "{F5138246-AACA-4475-8A0F-85A9C5476FE8}_is1"
            Dim Bclientinstallationkey As String = "{B71CBC60-2552-461D-B4FF-3FF7D743BE6E}_is1"
            ' Three uninstall entries are checked in this fixed order, and the first one that has
            ' a DisplayVersion wins. If none has it, LabelVersion keeps its designer text.
            If Not Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Bintegrationkey, "DisplayVersion", Nothing) Is Nothing Then
                LabelVersion.Text = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Bintegrationkey, "DisplayVersion", Nothing).ToString()
            ElseIf Not Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Binstallationkey, "DisplayVersion", Nothing) Is Nothing Then
                LabelVersion.Text = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Binstallationkey, "DisplayVersion", Nothing).ToString()
            ElseIf Not Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Bclientinstallationkey, "DisplayVersion", Nothing) Is Nothing Then
                LabelVersion.Text = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Bclientinstallationkey, "DisplayVersion", Nothing).ToString()
            End If
            ' A missing file, a missing License table or an empty table throws here, which leaves
            ' the title without a suffix.
            Dim ds As New DataSet()
            Dim strpath As String = AppDomain.CurrentDomain.BaseDirectory & "License.xml"
            ds.ReadXml(strpath)
            ' Uses the second column of the first License row, giving for example "About DalneNex
            ' (licensee)".
            Me.Text = Me.Text & " (" & ds.Tables("License").Rows(0).Item(1).ToString & ")"
        Catch ex As Exception
        End Try

    End Sub

#End Region

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
