Imports System
Imports System.Management
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.Win32
''' <summary>
''' Collects operating system, hardware and network details once, in the constructor, and caches
''' them as strings; every property afterwards just returns a cached field, so the values never
''' refresh for the life of the instance.
''' </summary>
Public Class ComputerInfo
    Private m_strSystemDriveLetter As String
    Private m_strOSName, m_strOSVersion, m_strComputerName, m_strWindowsDir As String
    Private m_strManufacturer, m_strModel, m_strSystemType, m_strHWType As String
    Private m_strTPM As String
    Private m_strMachineID, m_strHostName, m_strIPAddr As String

    Public Sub New()
        ' Keeps only the first character of the system directory, so a system directory of
        ' "C:\Windows\system32" gives "C" without the colon.
        m_strSystemDriveLetter = Mid(Environment.SystemDirectory, 1, 1)

        Dim OSSearch As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
        Dim SystemSearch As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
        Dim objItem As ManagementObject
        Dim fullOSName As String()

        ' If the query returns more than one instance, the last one wins. The "name" value holds
        ' several parts separated by "|", and only the part before the first "|" is kept.
        For Each objItem In OSSearch.Get()
            fullOSName = Split(objItem("name").ToString(), "|")
            m_strOSName = fullOSName(0)
            m_strOSVersion = objItem("version").ToString()
            m_strComputerName = objItem("csname").ToString()
            m_strWindowsDir = objItem("windowsdirectory").ToString()
        Next

        For Each objItem In SystemSearch.Get()
            m_strManufacturer = objItem("manufacturer").ToString()
            m_strModel = objItem("model").ToString
            m_strSystemType = objItem("systemtype").ToString
            ' Total physical memory is stored as the raw text of the reported number, not
            ' converted to a numeric type.
            m_strTPM = objItem("totalphysicalmemory").ToString
        Next

        ' The checks run in order. "Server" needs both an Enterprise registry entry and an OS name
        ' containing 2003, 2008 or 2012. A VirtualHost entry gives "HyperV Host". Everything else,
        ' including Business or no entry at all, falls to "Workstation".
        If GetAppType() = "Enterprise" And (m_strOSName.Contains("2003") Or m_strOSName.Contains("2008") Or m_strOSName.Contains("2012")) Then
            m_strHWType = "Server"
        ElseIf GetAppType() = "VirtualHost" Then
            m_strHWType = "HyperV Host"
        Else
            m_strHWType = "Workstation"
        End If

        ' The hash text is 39 characters: 16 bytes as 32 hex digits plus 7 dashes. Taking 24
        ' characters keeps the first five four-digit groups, as in "XXXX-XXXX-XXXX-XXXX-XXXX".
        m_strMachineID = Mid(GenerateMachineIdentification(), 1, 24)
        m_strHostName = System.Environment.MachineName
        ' Takes whichever address the resolver lists first, so this may be IPv4 or IPv6 depending
        ' on that order.
        m_strIPAddr = System.Net.Dns.GetHostEntry(m_strHostName).AddressList.GetValue(0).ToString
    End Sub

    ''' <summary>
    ''' Probes three uninstall registry keys for a DisplayVersion value, in the order VirtualHost,
    ''' Enterprise, Business, and returns the first match. If none has the value, it returns an
    ''' empty string.
    ''' </summary>
    Private Function GetAppType() As String
        Const reg As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\"

        Dim strBusiness As String = "{E41972DB-BAE9-4490-BF2D-96C54FFFBFD8}_is1"

        Dim strEnterprise As String = "{F5138246-AACA-4475-8A0F-85A9C5476FE8}_is1"

        Dim strVirtual As String = "{B71CBC60-2552-461D-B4FF-3FF7D743BE6E}_is1"

        Dim strOption As String = ""

        If Registry.GetValue(reg & strVirtual, "DisplayVersion", Nothing) IsNot Nothing Then
            strOption = "VirtualHost"
        ElseIf Registry.GetValue(reg & strEnterprise, "DisplayVersion", Nothing) IsNot Nothing Then
            strOption = "Enterprise"
        ElseIf Registry.GetValue(reg & strBusiness, "DisplayVersion", Nothing) IsNot Nothing Then
            strOption = "Business"
        End If
        Return strOption
    End Function

    Public ReadOnly Property MachineID
        Get
            Return (m_strMachineID)
        End Get
    End Property

    Public ReadOnly Property Hostname
        Get
            Return (m_strHostName)
        End Get
    End Property

    Public ReadOnly Property IPAddress
        Get
            Return (m_strIPAddr)
        End Get
    End Property

    Public ReadOnly Property HardwareType
        Get
            Return (m_strHWType)
        End Get
    End Property

    Public ReadOnly Property SystemDriveLetter
        Get
            Return (m_strSystemDriveLetter)
        End Get
    End Property

    Public ReadOnly Property ComputerName
        Get
            Return (m_strComputerName)
        End Get
    End Property

    Public ReadOnly Property Manufacturer
        Get
            Return (m_strManufacturer)
        End Get
    End Property

    Public ReadOnly Property Model
        Get
            Return (m_strModel)
        End Get
    End Property

    Public ReadOnly Property OsName
        Get
            Return (m_strOSName)
        End Get
    End Property

    Public ReadOnly Property OSVersion
        Get
            Return (m_strOSVersion)
        End Get
    End Property

    Public ReadOnly Property SystemType
        Get
            Return (m_strSystemType)
        End Get
    End Property

    Public ReadOnly Property TotalPhysicalMemory
        Get
            Return (m_strTPM)
        End Get
    End Property

    Public ReadOnly Property WindowsDirectory
        Get
            Return (m_strWindowsDir)
        End Get
    End Property

    ''' <summary>
    ''' Queries nine WMI class/property pairs and appends the first instance's value of each as a
    ''' line. The combined text is then MD5-hashed and formatted as hex groups, so the same hardware
    ''' data always yields the same identifier.
    ''' </summary>
    Private Function GenerateMachineIdentification() As String
        Dim data(8, 1) As String
        data(0, 0) = "Win32_Processor"
        data(0, 1) = "UniqueId"
        data(1, 0) = "Win32_Processor"
        data(1, 1) = "ProcessorId"
        data(2, 0) = "Win32_BIOS"
        data(2, 1) = "Manufacturer"
        data(3, 0) = "Win32_BIOS"
        data(3, 1) = "SMBIOSBIOSVersion"
        data(4, 0) = "Win32_BIOS"
        data(4, 1) = "IdentificationCode"
        data(5, 0) = "Win32_BIOS"
        data(5, 1) = "SerialNumber"
        data(6, 0) = "Win32_BIOS"
        data(6, 1) = "ReleaseDate"
        data(7, 0) = "Win32_BIOS"
        data(7, 1) = "Version"
        data(8, 0) = "Win32_BaseBoard"
        data(8, 1) = "SerialNumber"

        Dim result As StringBuilder = New StringBuilder
        Dim queryFormat As String = "SELECT {1} FROM {0}"
        Dim traceData As String = String.Empty

        ' GetLength(0) is 9 here, one pass for each class/property row.
        For dataItem As Integer = 0 To data.GetLength(0) - 1

            Dim moSearch As ManagementObjectSearcher = New ManagementObjectSearcher( _
                    String.Format(queryFormat, data(dataItem, 0), data(dataItem, 1)))

            For Each mgmtObject As ManagementObject In moSearch.Get()

                ' TryCast yields Nothing when the property is null or not a string; that entry
                ' then adds nothing. Both branches leave after the first instance.
                traceData = TryCast(mgmtObject(data(dataItem, 1)), String)

                If traceData Is Nothing Then
                    Exit For
                Else
                    result.AppendLine(traceData)
                    Exit For
                End If

            Next

        Next

        Dim cryproHashProvider As HashAlgorithm = New MD5CryptoServiceProvider
        Dim ascEncoder As ASCIIEncoding = New ASCIIEncoding
        ' ASCII encoding turns any non-ASCII character into "?", so those characters all hash
        ' alike.
        Dim byteSource() As Byte = ascEncoder.GetBytes(result.ToString)
        Dim byteHash() As Byte = cryproHashProvider.ComputeHash(byteSource)

        ' Clears the builder so it can be reused to hold the formatted hash.
        result.Remove(0, result.Length)

        For i As Integer = 0 To byteHash.Length - 1

            ' Puts a dash before each even byte index except 0, so bytes pair into four-digit
            ' groups; 16 bytes give 8 groups and 7 dashes.
            If (i > 0) AndAlso (i Mod 2 = 0) Then

                result.Append("-"c)

            End If

            result.AppendFormat("{0:X2}", byteHash(i))

        Next

        Return result.ToString()

    End Function

End Class
