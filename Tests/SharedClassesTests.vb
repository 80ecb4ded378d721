Imports System.IO
Imports Xunit

Public Class DataMgrTests
    <Fact>
    Public Sub JobsSurviveRoundTrip()
        Dim line As String = "3|Docs|09:05:00|01/02/2026|C:\Docs|D:\Backup|Daily|Idle|NA|Local Folder|||ok|Enabled||False|AlphaVSS|--exclude=*.tmp|No"
        Dim other As String = "4|Mail" & New String("|"c, 17)
        WriteLines("Jobs.txt", line, other)
        Dim dm As New DataManagement.DataMgr
        Dim table As DataTable = dm.TxtToDataTable(Path.Combine(Dir, "Jobs.txt"), "|"c)
        Assert.Equal(19, table.Columns.Count)
        Assert.Equal("Local Folder", table.Rows(0)(9))
        Assert.True(dm.DataTableToTxt(Path.Combine(Dir, "Jobs.txt"), table))
        Assert.Equal({line, other}, ReadLines("Jobs.txt"))
    End Sub

    <Fact>
    Public Sub MissingFileGivesEmptyTableWithAllColumns()
        Dim table As DataTable = New DataManagement.DataMgr().TxtToDataTable(Path.Combine(Dir, "none.txt"), "|"c)
        Assert.Equal(19, table.Columns.Count)
        Assert.Equal(0, table.Rows.Count)
    End Sub
End Class
