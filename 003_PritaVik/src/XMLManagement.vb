Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Reads connection settings from admin.config beside the application and posts computer and log
''' details as XML documents to the host it names, returning the server's reply text.
''' </summary>
Public Class XMLManagement

    ''' <summary>
    ''' These three fields stay empty strings when the config file is missing or lacks the key.
    ''' </summary>
    Private LocalCompanyID As String = ""
    Private LocalComputerID As String = ""
    Private AWC_Host As String = ""
    Dim MachineID As String

    Public Sub New()
        Try
            ' Joined without a separator, relying on BaseDirectory ending in one, as it normally
            ' does.
            Dim adminconfig As String = AppDomain.CurrentDomain.BaseDirectory & "admin.config"
            If File.Exists(adminconfig) Then
                Dim content() As String = File.ReadAllLines(adminconfig)
                ' Later matching lines overwrite earlier ones, so the last occurrence of each key
                ' wins.
                For Each line As String In content
                    If line.Contains("CompanyID=") Then
                        ' Mid is 1-based and "CompanyID=" has 10 characters, so Mid(line, 11)
                        ' yields the text after the prefix only when the key starts the line, e.g.
                        ' "CompanyID=42" gives "42".
                        LocalCompanyID = Mid(line, 11)
                    Else
                        ' Checked only when the line lacks "CompanyID=", so each line sets at most
                        ' one value; "ComputerID=" has 11 characters, hence position 12.
                        If line.Contains("ComputerID=") Then
                            LocalComputerID = Mid(line, 12)
                        Else
                            If line.Contains("AWC=") Then
                                ' "AWC=" has 4 characters; the value becomes the host part of both
                                ' POST URLs, and if it stays empty the URL has no host and each
                                ' Send method returns Nothing.
                                AWC_Host = Mid(line, 5)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Builds a ComputerInfo document from the seven arguments, posts it to port 2048 on AWC_Host
    ''' and returns the response body, or Nothing on any failure.
    ''' </summary>
    Public Function SendComputerDetails(ByVal CompanyID As String, ByVal ComputerID As String, ByVal Computername As String, ByVal IP As String, ByVal OS As String, ByVal HardwareType As String, ByVal IsVMHost As String) As String
        Dim returnValue As String
        Dim ComputerDetails As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        ComputerDetails = ComputerDetails & "<ComputerInfo>" & vbCrLf
        ' SecurityElement.Escape turns <, >, &, quote and apostrophe into entities so a value
        ' cannot break the markup; a Nothing argument escapes to Nothing and concatenates as an
        ' empty element.
        ComputerDetails = ComputerDetails & "<CompanyID>" & System.Security.SecurityElement.Escape(CompanyID) & "</CompanyID>" & vbCrLf
        ComputerDetails = ComputerDetails & "<ComputerID>" & System.Security.SecurityElement.Escape(ComputerID) & "</ComputerID>" & vbCrLf
        ComputerDetails = ComputerDetails & "<Computername>" & System.Security.SecurityElement.Escape(Computername) & "</Computername>" & vbCrLf
        ComputerDetails = ComputerDetails & "<IP>" & System.Security.SecurityElement.Escape(IP) & "</IP>" & vbCrLf
        ComputerDetails = ComputerDetails & "<OS>" & System.Security.SecurityElement.Escape(OS) & "</OS>" & vbCrLf
        ComputerDetails = ComputerDetails & "<HardwareType>" & System.Security.SecurityElement.Escape(HardwareType) & "</HardwareType>" & vbCrLf
        ComputerDetails = ComputerDetails & "<IsVMHost>" & System.Security.SecurityElement.Escape(IsVMHost) & "</IsVMHost>" & vbCrLf
        ComputerDetails = ComputerDetails & "</ComputerInfo>"


        Try
            Dim postBytes As Byte() = Encoding.UTF8.GetBytes(ComputerDetails)
            Dim webRequest As HttpWebRequest = CType(HttpWebRequest.Create("http://" & AWC_Host & ":2048/Data/_ComputerDetails.php"), HttpWebRequest)

            webRequest.Method = "POST"
            ' ContentLength must be the UTF-8 byte count, not the string length, because non-ASCII
            ' characters take more than one byte.
            webRequest.ContentLength = postBytes.Length
            webRequest.ContentType = "text/xml"

            ' Disposing the request stream before GetResponse finishes the upload of the body.
            Using postStream As Stream = webRequest.GetRequestStream()
                postStream.Write(postBytes, 0, postBytes.Length)
            End Using

            ' Get the Response from the page
            Using webResponse As HttpWebResponse = CType(webRequest.GetResponse(), HttpWebResponse)
            ' GetResponse already throws WebException for error statuses; this check also rejects
            ' other success codes such as 204, so only a 200 reply is read.
            If webResponse.StatusCode <> HttpStatusCode.OK Then
                Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", webResponse.StatusCode))
            End If
            Dim responseStream As Stream = webResponse.GetResponseStream()

            Using srResponseReader As New StreamReader(responseStream)

            returnValue = srResponseReader.ReadToEnd.ToString()
            End Using
            End Using

        Catch lcException As Exception
            ' Every failure, whether host unreachable, DNS error or non-200 status, ends here, so
            ' callers must test the result for Nothing rather than catch exceptions.
            returnValue = Nothing
        End Try
        Return returnValue

    End Function

    ''' <summary>
    ''' Same request flow as SendComputerDetails, but the seven values go into one LogDetails
    ''' element nested in LogInfo and are posted to a different page on the same host and port.
    ''' </summary>
    Public Function SendLogDetails(ByVal CompanyID As String, ByVal ComputerID As String, ByVal StartTime As String, ByVal EndTime As String, ByVal Duration As String, Result As String, LogFile As String) As String
        Dim returnValue As String
        Dim ComputerDetails As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        ComputerDetails = ComputerDetails & "<LogInfo>" & vbCrLf
        ComputerDetails = ComputerDetails & "<LogDetails>" & vbCrLf
        ComputerDetails = ComputerDetails & "<CompanyID>" & System.Security.SecurityElement.Escape(CompanyID) & "</CompanyID>" & vbCrLf
        ComputerDetails = ComputerDetails & "<ComputerID>" & System.Security.SecurityElement.Escape(ComputerID) & "</ComputerID>" & vbCrLf
        ComputerDetails = ComputerDetails & "<Start>" & System.Security.SecurityElement.Escape(StartTime) & "</Start>" & vbCrLf
        ComputerDetails = ComputerDetails & "<End>" & System.Security.SecurityElement.Escape(EndTime) & "</End>" & vbCrLf
        ComputerDetails = ComputerDetails & "<Duration>" & System.Security.SecurityElement.Escape(Duration) & "</Duration>" & vbCrLf
        ComputerDetails = ComputerDetails & "<Result>" & System.Security.SecurityElement.Escape(Result) & "</Result>" & vbCrLf
        ' LogFile is sent as escaped text inside the element, so the value travels as one XML
        ' string whatever characters it holds.
        ComputerDetails = ComputerDetails & "<LogFile>" & System.Security.SecurityElement.Escape(LogFile) & "</LogFile>" & vbCrLf
        ComputerDetails = ComputerDetails & "</LogDetails>" & vbCrLf
        ComputerDetails = ComputerDetails & "</LogInfo>"


        Try
            Dim postBytes As Byte() = Encoding.UTF8.GetBytes(ComputerDetails)
            Dim webRequest As HttpWebRequest = CType(HttpWebRequest.Create("http://" & AWC_Host & ":2048/Data/_Send_LogDetails.aspx"), HttpWebRequest)

            webRequest.Method = "POST"
            webRequest.ContentLength = postBytes.Length
            webRequest.ContentType = "text/xml"

            Using postStream As Stream = webRequest.GetRequestStream()
                postStream.Write(postBytes, 0, postBytes.Length)
            End Using

            ' Get the Response from the page
            Using webResponse As HttpWebResponse = CType(webRequest.GetResponse(), HttpWebResponse)
            If webResponse.StatusCode <> HttpStatusCode.OK Then
                Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", webResponse.StatusCode))
            End If
            Dim responseStream As Stream = webResponse.GetResponseStream()

            Using srResponseReader As New StreamReader(responseStream)

            returnValue = srResponseReader.ReadToEnd.ToString()
            End Using
            End Using

        Catch lcException As Exception
            returnValue = Nothing
        End Try
        Return returnValue

    End Function

    ''' <summary>
    ''' Returns the value parsed from admin.config, or an empty string when it was absent or reading
    ''' failed.
    ''' </summary>
    Public Function GetCompanyID() As String
        Return LocalCompanyID
    End Function

    Public Function GetComputerID() As String
        Return LocalComputerID
    End Function

    ''' <summary>
    ''' Returns the AWC host text exactly as it appears after "AWC=" in admin.config, with no
    ''' trimming or validation.
    ''' </summary>
    Public Function GetAWCIP() As String
        Return AWC_Host
    End Function

End Class
