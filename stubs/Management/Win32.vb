' Stands in for the Win32_* classes of Windows' WMI (System.Management): each answers from this
' machine's own facts (/etc/os-release, /proc, /sys/class/dmi/id where present, /etc/machine-id,
' /opt and Samba's smb.conf), or with no instance where the machine has none.
Imports System.IO
Imports System.Net

Friend Module Win32
    Private Const CpuInfo As String = "/proc/cpuinfo"

    Function Objects(ByVal wmiClass As String) As List(Of ManagementObject)
        Select Case wmiClass.ToLowerInvariant()
            Case "win32_operatingsystem"
                Return One("Name", If(Field("/etc/os-release", "PRETTY_NAME", "="c), Environment.OSVersion.VersionString),
                           "Version", Fact("/proc/sys/kernel/osrelease"), "CSName", Environment.MachineName,
                           "WindowsDirectory", Path.GetPathRoot(Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory()))
            Case "win32_computersystem"
                ' A machine without DMI tables (a plain virtual machine) is named by its processor.
                Return One("Manufacturer", If(If(Dmi("sys_vendor"), Field(CpuInfo, "vendor_id", ":"c)), ""),
                           "Model", If(If(Dmi("product_name"), Field(CpuInfo, "model name", ":"c)), ""),
                           "SystemType", If(Fact("/proc/sys/kernel/arch"), ""),
                           "TotalPhysicalMemory", CULng(Field("/proc/meminfo", "MemTotal", ":"c).Split(" "c)(0)) * 1024UL)
            Case "win32_processor"
                ' Like most processors under Windows, none carries a unique id.
                Return One("UniqueId", Nothing,
                           "ProcessorId", String.Join("-", {"vendor_id", "cpu family", "model", "stepping"}.Select(Function(k) Field(CpuInfo, k, ":"c))))
            Case "win32_bios"
                ' The DMI serial numbers are readable by root alone; the board's stands for the machine.
                Return One("Manufacturer", Dmi("bios_vendor"), "SMBIOSBIOSVersion", Dmi("bios_version"), "IdentificationCode", Nothing,
                           "SerialNumber", Nothing, "ReleaseDate", Dmi("bios_date"), "Version", Dmi("bios_release"))
            Case "win32_baseboard"
                Return One("SerialNumber", Fact("/etc/machine-id"))
            Case "win32_product"
                ' Add-on programs, each in its own folder under /opt.
                If Not Directory.Exists("/opt") Then Return New List(Of ManagementObject)
                Return Directory.GetDirectories("/opt").SelectMany(Function(d) One("Name", Path.GetFileName(d), "InstallLocation", d)).ToList()
            Case "win32_share"
                Return SambaShares("/etc/samba/smb.conf")
        End Select
        Throw New ArgumentException("Invalid class " & wmiClass)
    End Function

    Function IsThisMachine(ByVal host As String) As Boolean
        If host = "." OrElse String.Equals(host, Environment.MachineName, StringComparison.OrdinalIgnoreCase) Then Return True
        Try
            Dim own() As IPAddress = Dns.GetHostAddresses(Dns.GetHostName())
            Return Dns.GetHostAddresses(host).Any(Function(a) IPAddress.IsLoopback(a) OrElse own.Contains(a))
        Catch ex As Sockets.SocketException
            Return False
        End Try
    End Function

    ''' <summary>Each [section] of smb.conf that has a path is a share.</summary>
    Private Function SambaShares(ByVal conf As String) As List(Of ManagementObject)
        Dim shares As New List(Of ManagementObject)
        If Not File.Exists(conf) Then Return shares
        Dim section As String = Nothing
        For Each line As String In File.ReadLines(conf)
            Dim kv() As String = Pair(line, "="c)
            If line.Trim().StartsWith("[") Then
                section = line.Trim().Trim("["c, "]"c)
            ElseIf section IsNot Nothing AndAlso kv(0).Equals("path", StringComparison.OrdinalIgnoreCase) Then
                shares.AddRange(One("Name", section, "Path", kv(1)))
            End If
        Next
        Return shares
    End Function

    ''' <summary>A list holding one instance with the given name/value pairs.</summary>
    Private Function One(ByVal ParamArray nameValues() As Object) As List(Of ManagementObject)
        Dim obj As New ManagementObject
        For i As Integer = 0 To nameValues.Length - 1 Step 2
            obj.Properties.Add(nameValues(i), New PropertyData(nameValues(i + 1)))
        Next
        Return New List(Of ManagementObject) From {obj}
    End Function

    Private Function Fact(ByVal file As String) As String
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file).Trim(), Nothing)
    End Function

    Private Function Dmi(ByVal name As String) As String
        Return Fact("/sys/class/dmi/id/" & name)
    End Function

    ''' <summary>The value of the first "key sep value" line of a file, without quotes.</summary>
    Private Function Field(ByVal file As String, ByVal key As String, ByVal sep As Char) As String
        If Not IO.File.Exists(file) Then Return Nothing
        Return IO.File.ReadLines(file).Select(Function(l) Pair(l, sep)).Where(Function(kv) kv(0) = key).Select(Function(kv) kv(1)).FirstOrDefault()
    End Function

    Private Function Pair(ByVal line As String, ByVal sep As Char) As String()
        Dim at As Integer = line.IndexOf(sep)
        If at < 1 Then Return {"", ""}
        Return {line.Substring(0, at).Trim(), line.Substring(at + 1).Trim().Trim(""""c)}
    End Function
End Module
