Imports System.Management
Imports Microsoft.Win32
Imports System.Text
Imports System.Security.Cryptography
Imports System.Net

''' <summary>
''' Gathers OS, hardware, host and IPv4 details once, in the constructor, and caches them in fields
''' that the read-only properties return unchanged.
''' </summary>
Public Class ComputerInfo
    Private m_strSystemDriveLetter As String
    Private m_strOSName As String
    Private m_strOSVersion As String
    Private m_strComputerName As String
    Private m_strWindowsDir As String
    Private m_strManufacturer As String
    Private m_strModel As String
    Private m_strSystemType As String
    Private m_strHWType As String
    Private m_strTPM As String
    Private m_strMachineID As String
    Private m_strHostName As String
    Private m_strIPAddr As String

    Public Sub New()
        ' Takes the first character of the system directory, so "C:\Windows\system32" gives "C".
        m_strSystemDriveLetter = Mid(System.Environment.SystemDirectory, 1, 1)
        Dim query As New ManagementObjectSearcher( _
        "SELECT * FROM Win32_OperatingSystem")
        Dim query2 As New ManagementObjectSearcher( _
        "SELECT * FROM Win32_ComputerSystem")

        For Each os As ManagementObject In query.Get
            Dim osname() As String
            ' WMI's Win32_OperatingSystem Name joins the caption, Windows directory and boot
            ' partition with pipes, and element 0 keeps only the caption; if several instances
            ' come back, the last one wins.
            osname = Split(os("name").ToString(), "|", -1, vbBinaryCompare)

            m_strOSName = osname(0)
            m_strOSVersion = os("version").ToString
            m_strComputerName = os("csname").ToString
            m_strWindowsDir = os("windowsdirectory").ToString
        Next

        For Each hw As ManagementObject In query2.Get
            m_strManufacturer = hw("manufacturer").ToString
            m_strModel = hw("model").ToString
            m_strSystemType = hw("systemtype").ToString
            ' TotalPhysicalMemory is the WMI byte count, kept as text.
            m_strTPM = hw("totalphysicalmemory").ToString
        Next

        ' Server requires the Enterprise app type plus any of these substrings in the caption, and
        ' the test is by substring, so an Enterprise install on "Microsoft Windows 10 Pro" counts
        ' as Server; GetAppType rereads the registry on each call.
        If GetAppType() = "Enterprise" And (m_strOSName.Contains("7") Or m_strOSName.Contains("8") Or m_strOSName.Contains("10") Or m_strOSName.Contains("2000") Or m_strOSName.Contains("2003") Or m_strOSName.Contains("2008") Or m_strOSName.Contains("2012") Or m_strOSName.Contains("2016") Or m_strOSName.Contains("2019")) Then
            m_strHWType = "Server"
        Else
            ' A Business install, no detected install, or Enterprise on a caption with none of the
            ' substrings all end as Workstation.
            If GetAppType() = "VirtualHost" Then
                m_strHWType = "HyperV Host"
            Else
                m_strHWType = "Workstation"
            End If
        End If

        ' The hash text is 39 characters (eight dash-separated groups of four hex digits), and the
        ' first 24 keep five groups, e.g. "1A2B-3C4D-5E6F-7A8B-9C0D".
        m_strMachineID = Mid(GenerateMachineIdentification(), 1, 24)
        m_strHostName = System.Environment.MachineName

        m_strIPAddr = GetLocalIP()
    End Sub

    Private Function GetLocalIP() As String
        ' Resolves this machine's own name through DNS; when several IPv4 addresses exist the last
        ' one listed wins, and the result is "" if there is none.
        Dim host As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim IP As String = ""
        For Each addr As System.Net.IPAddress In host.AddressList
            If addr.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                IP = addr.ToString
            End If
        Next
        Return IP
    End Function

    Private Function GetAppType() As String
        Dim Bus_Uninstaller As String = "{E41972DB-BAE9-4490-BF2D-96C54FFFBFD8}_is1"
        Dim Ent_Uninstaller As String = "{F5138246-AACA-4475-8A0F-85A9C5476FE8}_is1"
        Dim Real_Time_Backup_Uninstaller As String = "{B71CBC60-2552-461D-B4FF-3FF7D743BE6E}_is1"

        Dim strAppType As String = ""

        ' Checks the uninstall entries in priority order (VirtualHost, then Enterprise, then
        ' Business) and the first with a DisplayVersion value wins; with none, the result is "".
        If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Real_Time_Backup_Uninstaller, "DisplayVersion", Nothing) IsNot Nothing Then
            strAppType = "VirtualHost"
        Else
            If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Ent_Uninstaller, "DisplayVersion", Nothing) IsNot Nothing Then
                strAppType = "Enterprise"
            Else
                If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Bus_Uninstaller, "DisplayVersion", Nothing) IsNot Nothing Then
                    strAppType = "Business"
                End If
            End If
        End If

        Return strAppType
    End Function

    ''' <summary>
    ''' These properties declare no type, so callers receive Object.
    ''' </summary>
    Public ReadOnly Property MachineID
        Get
            Return m_strMachineID
        End Get
    End Property

    Public ReadOnly Property Hostname
        Get
            Return m_strHostName
        End Get
    End Property

    Public ReadOnly Property IPAddress
        Get
            Return m_strIPAddr
        End Get
    End Property

    Public ReadOnly Property HardwareType
        Get
            Return m_strHWType
        End Get
    End Property

    Public ReadOnly Property SystemDriveLetter
        Get
            Return m_strSystemDriveLetter
        End Get
    End Property

    Public ReadOnly Property ComputerName
        Get
            Return m_strComputerName
        End Get
    End Property

    Public ReadOnly Property Manufacturer
        Get
            Return m_strManufacturer
        End Get
    End Property

    Public ReadOnly Property Model
        Get
            Return m_strModel
        End Get
    End Property

    Public ReadOnly Property OsName
        Get
            Return m_strOSName
        End Get
    End Property

    Public ReadOnly Property OSVersion
        Get
            Return m_strOSVersion
        End Get
    End Property

    Public ReadOnly Property SystemType
        Get
            Return m_strSystemType
        End Get
    End Property

    Public ReadOnly Property TotalPhysicalMemory()
        Get
            Return m_strTPM
        End Get
    End Property

    Public ReadOnly Property WindowsDirectory()
        Get
            Return m_strWindowsDir
        End Get
    End Property

    ''' <summary>
    ''' For each class/property pair, the value from the first returned instance is appended as one
    ''' line; the joined text is MD5-hashed and formatted as hex in two-byte groups.
    ''' </summary>
    Private Function GenerateMachineIdentification() As String
        Dim wmiMachineInfo As String(,) = New String(,) _
        {{"Win32_Processor", "UniqueId"}, _
         {"Win32_Processor", "ProcessorId"}, _
         {"Win32_BIOS", "Manufacturer"}, _
         {"Win32_BIOS", "SMBIOSBIOSVersion"}, _
         {"Win32_BIOS", "IdentificationCode"}, _
         {"Win32_BIOS", "SerialNumber"}, _
         {"Win32_BIOS", "ReleaseDate"}, _
         {"Win32_BIOS", "Version"}, _
         {"Win32_BaseBoard", "SerialNumber"}}
        Dim strWmiSelect As String = "SELECT {1} FROM {0}"
        Dim strWmiValue As String = Nothing

        Dim Builder As New StringBuilder()
        For iItem As Integer = 0 To wmiMachineInfo.GetLength(0) - 1

            Using searcher As New ManagementObjectSearcher(String.Format(strWmiSelect, wmiMachineInfo(iItem, 0), wmiMachineInfo(iItem, 1))), found As ManagementObjectCollection = searcher.Get

                For Each queryObj As ManagementObject In found
                    ' TryCast yields Nothing for null or non-string values, and that pair then
                    ' adds nothing; Exit For keeps only the first instance, e.g. the first
                    ' processor.
                    strWmiValue = TryCast(queryObj(wmiMachineInfo(iItem, 1)), [String])
                    If strWmiValue Is Nothing Then
                        Exit For
                    End If

                    Builder.AppendLine(strWmiValue)

                    Exit For
                Next
            End Using
        Next

        Dim md5 As New MD5CryptoServiceProvider()
        ' ASCII encoding turns any non-ASCII character into "?" before hashing.
        Dim byteHash As Byte() = (New ASCIIEncoding()).GetBytes(Builder.ToString())
        byteHash = md5.ComputeHash(byteHash)

        ' Clears the builder so it can be reused for the formatted hash.
        Builder.Remove(0, Builder.Length)
        For iByte As Integer = 0 To byteHash.Length - 1
            ' A dash goes before every even byte index except 0, so bytes 0-1 form "AB12", then
            ' "-", and 16 bytes give eight groups.
            If iByte > 0 AndAlso (iByte Mod 2 = 0) Then
                Builder.Append("-"c)
            End If
            Builder.AppendFormat("{0:X2}", byteHash(iByte))
        Next
        Return Builder.ToString()
    End Function

End Class
