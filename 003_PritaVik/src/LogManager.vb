' Keeps a log summary table persisted as an XML file in the application's base directory. The
' constructor loads that file into DS_LogSummary, or builds a fresh schema when the file is absent
' or unreadable. Callers read the data through LogSummary and save changes through
' DataSetToLogFile. CreateLogSchema also writes the new empty schema to disk whenever it runs.
Imports System.IO

Class LogManager
    ''' <summary>
    ''' Single file path shared by loading, saving and schema creation.
    ''' </summary>
    Private LogSummaryDB As String = AppDomain.CurrentDomain.BaseDirectory & "LogSummary.xml"
    Private DS_LogSummary As New DataSet

    Public Sub New()
        If File.Exists(LogSummaryDB) Then
            Try
                DS_LogSummary = LogsToDataSet()
            Catch ex As Exception
                DS_LogSummary = CreateLogSchema()
            End Try
        Else
            DS_LogSummary = CreateLogSchema()
            DS_LogSummary.WriteXml(LogSummaryDB)
        End If
    End Sub
    Public Function LogsToDataSet() As DataSet

        Try
            Dim summarySet As New DataSet
            summarySet.ReadXml(LogSummaryDB)
            LogsToDataSet = summarySet
        Catch ex As Exception
            LogsToDataSet = CreateLogSchema()
        End Try
    End Function

    Public Function DataSetToLogFile(ByVal DS As DataSet) As Boolean
        Try
            ' The file is first truncated to one blank line, then WriteXml replaces its whole
            ' contents; if WriteXml throws, the file keeps only that blank line and False is
            ' returned.
            Dim TempStreamWriter As New StreamWriter(LogSummaryDB, False)
            TempStreamWriter.WriteLine("")
            TempStreamWriter.Close()
            DS.WriteXml(LogSummaryDB)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Function CreateLogSchema() As DataSet
        Dim LogSummaryTable As DataTable = New DataTable("Log")
        LogSummaryTable.Columns.Add("JobID")
        LogSummaryTable.Columns.Add("StartTime")
        LogSummaryTable.Columns.Add("EndTime")
        LogSummaryTable.Columns.Add("Duration")
        LogSummaryTable.Columns.Add("Result")
        LogSummaryTable.Columns.Add("LogFile")

        ' The new table starts with one row whose six columns all hold empty strings.
        Dim LogNewRow As DataRow = LogSummaryTable.NewRow()
        LogNewRow(0) = ""
        LogNewRow(1) = ""
        LogNewRow(2) = ""
        LogNewRow(3) = ""
        LogNewRow(4) = ""
        LogNewRow(5) = ""
        LogSummaryTable.Rows.Add(LogNewRow)

        Dim LogSummaryDS As DataSet = New DataSet("LogSummary")
        LogSummaryDS.Tables.Add(LogSummaryTable)

        ' Write errors are swallowed, so the schema is still returned when the file cannot be
        ' written.
        Try
            LogSummaryDS.WriteXml(LogSummaryDB)
        Catch ex As Exception
        End Try

        Return LogSummaryDS
    End Function

    ''' <summary>
    ''' Declared without an As clause, so callers receive the DataSet typed as Object.
    ''' </summary>
    Public ReadOnly Property LogSummary()
        Get
            Return DS_LogSummary
        End Get
    End Property

End Class
