Imports System.IO
Imports Xunit

Public Class DataMgrTests
    <Fact>
    Public Sub JobsSurviveRoundTrip()
        ' This line has 19 fields, including the trailing "No", and must come back unchanged.
        Dim line As String = "3|Docs|09:05:00|01/02/2026|C:\Docs|D:\Backup|Daily|Idle|NA|Local Folder|||ok|Enabled||False|AlphaVSS|--exclude=*.tmp|No"
        ' "4|Mail" plus 17 pipes gives 19 fields, with everything after the name empty.
        Dim other As String = "4|Mail" & New String("|"c, 17)
        WriteLines("Jobs.txt", line, other)
        Dim dm As New DataManagement.DataMgr
        Dim table As DataTable = dm.TxtToDataTable(Path.Combine(Dir, "Jobs.txt"), "|"c)
        Assert.Equal(19, table.Columns.Count)
        Assert.Equal("Local Folder", table.Rows(0)(9))
        Assert.True(dm.DataTableToTxt(Path.Combine(Dir, "Jobs.txt"), table))
        ' Writing the table back must reproduce both lines exactly, empty fields included.
        Assert.Equal({line, other}, ReadLines("Jobs.txt"))
    End Sub

    <Fact>
    Public Sub MissingFileGivesEmptyTableWithAllColumns()
        ' Reading a file that does not exist returns no rows but still defines all 19 columns.
        Dim table As DataTable = New DataManagement.DataMgr().TxtToDataTable(Path.Combine(Dir, "none.txt"), "|"c)
        Assert.Equal(19, table.Columns.Count)
        Assert.Equal(0, table.Rows.Count)
    End Sub

    <Fact>
    Public Sub OverlongOrEmptyFilesLoseNoJobAndStayWritable()
        Dim dm As New DataManagement.DataMgr
        Dim jobs As String = Path.Combine(Dir, "Jobs.txt")
        ' The middle line has 18 pipes after the name, so 20 fields. It must still load, so all
        ' three IDs come back in order.
        WriteLines("Jobs.txt", "1|Docs" & New String("|"c, 17), "2|Mail" & New String("|"c, 18), "3|Web" & New String("|"c, 17))
        Assert.Equal({"1", "2", "3"}, dm.TxtToDataTable(jobs, "|"c).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        File.WriteAllText(jobs, "")
        ' An empty jobs file gives an empty table, which must write back with a True result.
        Assert.True(dm.DataTableToTxt(jobs, dm.TxtToDataTable(jobs, "|"c)))
        Dim logs As String = Path.Combine(Dir, "LogSummary.txt")
        File.WriteAllText(logs, "")
        ' The log summary file must survive the same empty-file round trip.
        Assert.True(dm.DataTableToLogFile(logs, dm.LogsToDataTable(logs, "|"c)))
    End Sub

    <Fact>
    Public Sub SavedSourcesLoadBack()
        Dim ds As New DataSet("SystemSource")
        ds.Tables.Add("Source").Columns.Add("Path")
        ds.Tables(0).Rows.Add("/srv/docs")
        Dim dm As New DataManagement.DataMgr
        ' Neither call takes a path, so DataSetToXml and XmlToDataSet work on one fixed file of
        ' their own.
        Assert.True(dm.DataSetToXml(ds))
        Assert.Equal("/srv/docs", dm.XmlToDataSet().Tables("Source").Rows(0)(0))
    End Sub
End Class
