Imports System.IO
Imports Xunit

Public Class AWConnectTests
    ''' <summary>
    ''' Run passes the company and the server as AWConnect's two command-line arguments, and each
    ''' test then reads back admin.config to see what Main wrote.
    ''' </summary>
    Private Sub Run(ByVal company As String, ByVal server As String)
        AWConnect.Module1.Main({company, server})
    End Sub

    ''' <summary>
    ''' Writes the first count lines of a seven-line admin.config; the filler "x" at index 2 puts
    ''' CompanyID at index 3. With count 5 the file stops after ComputerID, so it has no AWCServer
    ''' or Mode line.
    ''' </summary>
    Private Sub WriteConfig(ByVal count As Integer)
        WriteLines("admin.config", {"AppPW=", "Language=English", "x", "CompanyID=Old", "ComputerID=PC", "AWCServer=old", "Mode=Cloud"}.Take(count).ToArray)
    End Sub

    <Fact>
    Public Sub ModesRewriteLinesFourToSeven()
        WriteConfig(7)
        Run("NA", "NA")
        ' Skip(3) compares only the last four lines; company NA and server NA give Standalone,
        ' with company, computer and server all blank.
        Assert.Equal({"CompanyID=", "ComputerID=", "AWCServer=", "Mode=Standalone"}, ReadLines("admin.config").Skip(3))
        Run("NA", "localhost")
        ' A real server with company NA gives Local mode and company Default; ComputerID stays
        ' empty after the first run.
        Assert.Equal({"CompanyID=Default", "ComputerID=", "AWCServer=localhost", "Mode=Local"}, ReadLines("admin.config").Skip(3))
        Run("ACME", "NA")
        Assert.Equal({"CompanyID=ACME", "ComputerID=", "AWCServer=cloud.backup.example", "Mode=Cloud"}, ReadLines("admin.config").Skip(3))
        Assert.Equal("AppPW=", ReadLines("admin.config")(0))
    End Sub

    <Fact>
    Public Sub LockedFileEndsWithFailureCode()
        WriteConfig(7)
        ' FileShare.Read allows other readers but no writer, so Main's rewrite fails while this
        ' stream is open.
        Using locked As New FileStream(Path.Combine(Dir, "admin.config"), FileMode.Open, FileAccess.Read, FileShare.Read)
            Run("ACME", "NA")
        End Using
        Dim code As Integer = Environment.ExitCode
        ' ExitCode is read and reset before the assertion, so a failing assert does not leave 1 as
        ' the test process's exit code.
        Environment.ExitCode = 0
        Assert.Equal(1, code)
    End Sub

    <Fact>
    Public Sub ShortFileStaysUnchanged()
        WriteConfig(5)
        Dim before As String = File.ReadAllText(Path.Combine(Dir, "admin.config"))
        Run("ACME", "NA")
        Assert.Equal(before, File.ReadAllText(Path.Combine(Dir, "admin.config")))
    End Sub
End Class

Public Class FileUpdateTests
    <Fact>
    Public Sub RemovesListedFilesThatExistAndKeepsTheRest()
        For Each f As String In {"cygwin1.dll", "rsync.exe", "zipVHD.vbs", "keep.dll"}
            File.WriteAllText(Path.Combine(Dir, f), "x")
        Next
        ' Removes cygz.dll first, so Main runs with one listed file missing.
        File.Delete(Path.Combine(Dir, "cygz.dll"))
        FileUpdate.Module1.Main()
        Assert.False(File.Exists(Path.Combine(Dir, "cygwin1.dll")))
        Assert.False(File.Exists(Path.Combine(Dir, "rsync.exe")))
        Assert.False(File.Exists(Path.Combine(Dir, "zipVHD.vbs")))
        Assert.True(File.Exists(Path.Combine(Dir, "keep.dll")))
    End Sub
End Class
