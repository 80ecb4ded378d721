Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml
Imports System.Security

''' <summary>
''' Keeps LogSummary.xml beside the executable in a DataSet; the constructor loads the file or
''' creates and writes a fresh one.
''' </summary>
Public Class DataManager
    Private LogSummaryDB As String = AppDomain.CurrentDomain.BaseDirectory & "LogSummary.xml"
    Private DS_LogSummary As New DataSet() 'Client Log Summary

    Sub New()
        If IO.File.Exists(LogSummaryDB) Then
            Try
                ' LogsToDataSet catches its own read errors and falls back to CreateLogSchema,
                ' which also overwrites the file with the blank schema.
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
            Dim DS As New DataSet
            DS.ReadXml(LogSummaryDB)

            Return DS
        Catch ex As Exception

            Return CreateLogSchema()
        End Try
    End Function

    Public Function DataSetToLogFile(ByVal DS As DataSet) As Boolean

        Try
            ' Empties the file before WriteXml, and the result is True whether or not the write
            ' succeeds; failures are only printed.
            Dim fs As New StreamWriter(LogSummaryDB, False)
            fs.WriteLine("")
            fs.Close()
            DS.WriteXml(LogSummaryDB)
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds a DataSet named LogSummary with a Log table of six string columns and one blank row,
    ''' so row 0 always exists, then overwrites the file with it.
    ''' </summary>
    Private Function CreateLogSchema() As DataSet
        Dim DT_Log As New DataTable("Log")
        DT_Log.Columns.Add("JobID")
        DT_Log.Columns.Add("StartTime")
        DT_Log.Columns.Add("EndTime")
        DT_Log.Columns.Add("Duration")
        DT_Log.Columns.Add("Result")
        DT_Log.Columns.Add("LogFile")

        Dim DR_Log As DataRow = DT_Log.NewRow
        DR_Log.Item(0) = ""
        DR_Log.Item(1) = ""
        DR_Log.Item(2) = ""
        DR_Log.Item(3) = ""
        DR_Log.Item(4) = ""
        DR_Log.Item(5) = ""
        DT_Log.Rows.Add(DR_Log)

        Dim DS_Log As New DataSet("LogSummary")
        DS_Log.Tables.Add(DT_Log)

        Try
            DS_Log.WriteXml(LogSummaryDB)
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

        Return DS_Log
    End Function

    Public ReadOnly Property LogSummary
        Get
            Return DS_LogSummary
        End Get
    End Property

End Class
