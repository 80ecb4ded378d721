Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml
Imports System.Net
Imports System.Security

''' <summary>
''' Reads AWCServer from admin.config, loads or creates License.xml, then asks the server for
''' license details and stores them, partly encrypted with SpecialKey, in row 0 of the License table
''' before rewriting the file.
''' </summary>
Public Class Licensing
    Private LicFile As String = AppDomain.CurrentDomain.BaseDirectory & "License.xml"
    Private LicStart, LicEnd, LicenseKey As String
    Private Lic_CompanyID As String
    Dim Lic_ComputerID As String
    Private DS_License As New DataSet 'Update from Server
    Dim SpecialKey As String = "LICENSE_FILE_KEY_PLACEHOLDER"
    Private strAWCServer As String
    Private ConfigFile As String = AppDomain.CurrentDomain.BaseDirectory & "admin.config"

    Sub New(ByVal CompanyID As String, ByVal ComputerID As String)
        Lic_CompanyID = CompanyID
        Lic_ComputerID = ComputerID

        If IO.File.Exists(ConfigFile) Then
            For Each line As String In IO.File.ReadAllLines(ConfigFile)
                If line.Contains("AWCServer=") Then
                    strAWCServer = Trim(Mid(line, 11))
                End If

            Next
        End If

        If IO.File.Exists(LicFile) Then
            Try
                ' Any exception here, for instance a read file lacking a License table, reaches
                ' the Catch, which rebuilds the schema and repeats the update with a second server
                ' request.
                DS_License = LicenseRead()
                UpdateLicense()
            Catch ex As Exception
                DS_License = CreateSchema()
                UpdateLicense()
            End Try
        Else
            DS_License = CreateSchema()
            UpdateLicense()
        End If

    End Sub

    Private Sub UpdateLicense()
        ' The reply is read as Status#ActivationDate#ExpiryDate#Key, so "S#A#E#K" stores S, A and
        ' E as is and encrypts K; fewer than four fields leave the data and the file untouched.
        Dim AllDetails() As String = Split(_GetLicenseDetails(), "#", -1)
        If AllDetails.Length >= 4 Then
            Dim strlickey As String = AllDetails(3)
            If Trim(strlickey) = String.Empty Then
                ' A blank key becomes ten zeros before it is encrypted.
                strlickey = "0000000000"
            End If
            DS_License.Tables("License").Rows(0).Item(0) = Crypto.Encrypt(strlickey, SpecialKey)
            DS_License.Tables("License").Rows(0).Item(1) = AllDetails(0)
            DS_License.Tables("License").Rows(0).Item(2) = AllDetails(1)
            DS_License.Tables("License").Rows(0).Item(3) = AllDetails(2)
            ' Key stores the encrypted "key#ComputerID#ExpiryDate", e.g. "0000000000#PC7#E".
            DS_License.Tables("License").Rows(0).Item(4) = Crypto.Encrypt(strlickey & "#" & Lic_ComputerID & "#" & AllDetails(2), SpecialKey)

            LicenseWrite(DS_License)
        End If
    End Sub

    ''' <summary>
    ''' Builds a Licensing DataSet with a one-row Computer table holding both IDs and a License
    ''' table with one blank row, so Rows(0) exists for UpdateLicense; write errors are ignored.
    ''' </summary>
    Private Function CreateSchema() As DataSet
        Dim DT_Computer As New DataTable("Computer")
        DT_Computer.Columns.Add("CompanyID")
        DT_Computer.Columns.Add("ComputerID")

        Dim DR_Comp As DataRow = DT_Computer.NewRow
        DR_Comp.Item(0) = Lic_CompanyID
        DR_Comp.Item(1) = Lic_ComputerID
        DT_Computer.Rows.Add(DR_Comp)

        Dim DT_License As New DataTable("License")
        DT_License.Columns.Add("ID")
        DT_License.Columns.Add("Status")
        DT_License.Columns.Add("ActivationDate")
        DT_License.Columns.Add("ExpiryDate")
        DT_License.Columns.Add("Key")

        Dim DR_License As DataRow = DT_License.NewRow
        DR_License.Item(0) = ""
        DR_License.Item(1) = ""
        DR_License.Item(2) = ""
        DR_License.Item(3) = ""
        DR_License.Item(4) = ""
        DT_License.Rows.Add(DR_License)

        Dim DS_Comp As New DataSet("Licensing")
        DS_Comp.Tables.Add(DT_Computer)
        DS_Comp.Tables.Add(DT_License)
        Try
            DS_Comp.WriteXml(LicFile)
        Catch ex As Exception

        End Try

        Return DS_Comp
    End Function

    Private Function LicenseRead() As DataSet
        Try
            Dim DS As New DataSet
            DS.ReadXml(LicFile)
            Return DS
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function LicenseWrite(ByVal Dataset As DataSet) As Boolean
        Try
            ' Empties the file before WriteXml, and the result is True even when writing fails.
            Dim fs As New StreamWriter(LicFile, False)
            fs.WriteLine("")
            fs.Close()
            Dataset.WriteXml(LicFile)
        Catch ex As Exception

        End Try

        Return True
    End Function

    Private Function _GetLicenseDetails() As String
        Dim strRequest As String
        Dim strResult As String

        ' The IDs are inserted unescaped, so they must not contain XML markup characters such as &
        ' or <.
        strRequest = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        strRequest = strRequest & "<License>" & vbCrLf
        strRequest = strRequest & "<CompanyID>" & Lic_CompanyID & "</CompanyID>" & vbCrLf
        strRequest = strRequest & "<ComputerID>" & Lic_ComputerID & "</ComputerID>" & vbCrLf
        strRequest = strRequest & "</License>"

        Try
            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(strRequest)

            ' Plain HTTP POST to the configured host; with no AWCServer line the URL has an empty
            ' host and the request fails into the Catch.
            Dim webRequest As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create("http://" & strAWCServer & "/Data/_LicenseCheck.php")
            webRequest.Method = "POST"
            webRequest.ContentLength = data.Length
            webRequest.ContentType = "text/xml"
            ' Uses the system proxy with the current user's credentials.
            webRequest.Proxy = System.Net.WebRequest.GetSystemWebProxy()
            webRequest.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials

            Using requestStream = webRequest.GetRequestStream()
                requestStream.Write(data, 0, data.Length)
            End Using

            Dim response As System.Net.HttpWebResponse = webRequest.GetResponse()

            ' GetResponse already throws for error statuses, so this check only rejects success
            ' codes other than 200, such as 204.
            If response.StatusCode <> System.Net.HttpStatusCode.OK Then
                Throw New System.ApplicationException(String.Format("POST failed. Received HTTP {0}", response.StatusCode))
            End If

            Dim responseStream As System.IO.Stream = response.GetResponseStream()

            Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
            Dim readStream As New System.IO.StreamReader(responseStream)

            strResult = readStream.ReadToEnd().ToString()

            Return strResult
        Catch ex As Exception
            ' Returns the exception text instead of throwing, and UpdateLicense splits that text
            ' on "#" like any other reply.
            Return ex.ToString
        End Try
    End Function

    Public ReadOnly Property License
        Get
            Return DS_License
        End Get
    End Property

End Class
