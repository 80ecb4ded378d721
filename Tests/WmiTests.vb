Imports System.IO
Imports Xunit

''' <summary>ComputerInfo and Search answered by the WMI stand-in (stubs/Management).</summary>
Public Class WmiTests
    ''' <summary>
    ''' Seven config lines with ComputerID at index 4, the fifth line, and every server setting
    ''' empty.
    ''' </summary>
    Private ReadOnly Config() As String = {"AppPW=", "", "AppLanguage=English", "CompanyID=", "ComputerID=", "AWCServer=", "Mode=Standalone"}

    <Fact>
    Public Sub MachineIdIsStableAndDerivedFromFacts()
        Dim id As String = New JalreZa.ComputerInfo().MachineID
        ' The identity is five groups of four uppercase hex digits, and a second instance must
        ' give the same value.
        Assert.Matches("^[0-9A-F]{4}(-[0-9A-F]{4}){4}$", id)
        Assert.Equal(id, New JalreZa.ComputerInfo().MachineID)
        ' The MD5 of no facts at all.
        Assert.NotEqual("D41D-8CD9-8F00-B204-E980", id)
        ' The wizard's own copy gives the same identity.
        Assert.Equal(id, New InstallBackupWizard.ComputerInfo().MachineID)
    End Sub

    <Fact>
    Public Sub EmptyComputerIdIsWrittenOnLineFive()
        Dim expected() As String = Config.ToArray()
        ' An empty ComputerID must be filled with this machine's identity while every other line
        ' stays as it was.
        expected(4) = "ComputerID=" & New JalreZa.ComputerInfo().MachineID
        WriteLines("admin.config", Config)
        ClientModule.ClientModule.Main({"COMPUTER"})
        Assert.Equal(expected, ReadLines("admin.config"))
        WriteLines("admin.config", Config)
        ' Constructing the client alone has to fill the ID just as the COMPUTER command does.
        Dim unused As New JalreZa.Client()
        Assert.Equal(expected, ReadLines("admin.config"))
    End Sub

    <Fact>
    Public Sub SetComputerIdIsKept()
        Dim given() As String = Config.ToArray()
        given(4) = "ComputerID=PC-1"
        WriteLines("admin.config", given)
        ClientModule.ClientModule.Main({"COMPUTER"})
        Dim unused As New JalreZa.Client()
        ' A ComputerID that is already set is never replaced by the machine identity.
        Assert.Equal(given, ReadLines("admin.config"))
    End Sub

    <Fact>
    Public Sub DashboardSuggestsDatabasesOnThisMachine()
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "DalneNexTest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The empty .mdb file makes this folder a database location for GenerateSources to find.
        File.WriteAllText(Path.Combine(folder, "x.mdb"), "")
        Try
            Dim table As DataTable = New Dashboard.Dashboard().GenerateSources()
            Assert.Equal(2, table.Columns.Count)
            ' Each row is a name and a path. The name is "Database " followed by the folder's own
            ' name.
            Assert.Contains(table.Rows.Cast(Of DataRow), Function(r) r(1).ToString() = folder AndAlso r(0).ToString() = "Database " & Path.GetFileName(folder))
            ' No suggested name or path may contain "|".
            Assert.DoesNotContain(table.Rows.Cast(Of DataRow), Function(r) (r(0).ToString() & r(1).ToString()).Contains("|"))
        Finally
            ' The Finally block removes the folder even when an assertion fails.
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
