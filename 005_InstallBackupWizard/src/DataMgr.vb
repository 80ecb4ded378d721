''' <summary>
''' Converts backup job lists and job logs between pipe-separated text files and DataTables, and
''' converts a DataSet to and from SystemSource.xml in the application's base directory. Each reader
''' builds a fixed column schema (19 job columns or 6 log columns), fills rows by field position,
''' and on any failure returns an empty table with that same schema, so callers get a usable table
''' either way. Each writer empties the target file, writes one "|"-joined line per row and reports
''' success as a Boolean. The readers take the separator as a parameter, but the writers hard-code
''' "|", so a round trip works only when callers read with "|".
''' </summary>
Public Class DataMgr

    Public Function TxtToDataTable(ByVal FilePath As String, ByVal Separator As Char) As DataTable
        'Reads the txt file as DataTable
        Dim DTable As New DataTable("BackupDataTable")
        Dim fields() As String
        Dim j As Integer
        Dim JobIDColumn As String = "JobID"
        Dim JobNameColumn As String = "Name"
        Dim JobTimeColumn As String = "Time"
        Dim JobDateColumn As String = "Date"
        Dim JobSourceColumn As String = "Source"
        Dim JobDestColumn As String = "Destination"
        Dim JobOccurenceColumn As String = "Occurence"
        Dim JobCurrentStatusColumn As String = "Current Status"
        Dim JobLastRunStatusColumn As String = "Last Run Status"
        Dim JobDestTypeColumn As String = "DestinationType"
        Dim JobUsernameColumn As String = "Username"
        Dim JobPasswordColumn As String = "Password"
        Dim JobDurationColumn As String = "Duration"
        Dim JobStatusColumn As String = "Job Status"
        Dim JobCompletionColumn As String = "Completion"
        Dim JobStatMonColumn As String = "StatMon"
        Dim JobShadowCopyColumn As String = "Shadow Copy"
        Dim JobCommandsColumn As String = "Commands"
        Dim JobVHDOptionColumn As String = "VHD Option"
        Dim DRow As DataRow
        Dim DataReader As IO.StreamReader

        Try
            DataReader = IO.File.OpenText(FilePath)
            ' For an empty file ReadLine returns Nothing, so the Split below throws and the Catch
            ' returns the 19-column table with no rows.
            Dim FirstLine As String = DataReader.ReadLine()
            fields = FirstLine.Split(Separator)

            'Add columns
            DTable.Columns.Add(New DataColumn(JobIDColumn))
            DTable.Columns.Add(New DataColumn(JobNameColumn))
            DTable.Columns.Add(New DataColumn(JobTimeColumn))
            DTable.Columns.Add(New DataColumn(JobDateColumn))
            DTable.Columns.Add(New DataColumn(JobSourceColumn))
            DTable.Columns.Add(New DataColumn(JobDestColumn))
            DTable.Columns.Add(New DataColumn(JobOccurenceColumn))
            DTable.Columns.Add(New DataColumn(JobCurrentStatusColumn))
            DTable.Columns.Add(New DataColumn(JobLastRunStatusColumn))
            DTable.Columns.Add(New DataColumn(JobDestTypeColumn))
            DTable.Columns.Add(New DataColumn(JobUsernameColumn))
            DTable.Columns.Add(New DataColumn(JobPasswordColumn))
            DTable.Columns.Add(New DataColumn(JobDurationColumn))
            DTable.Columns.Add(New DataColumn(JobStatusColumn))
            DTable.Columns.Add(New DataColumn(JobCompletionColumn))
            DTable.Columns.Add(New DataColumn(JobStatMonColumn))
            DTable.Columns.Add(New DataColumn(JobShadowCopyColumn))
            DTable.Columns.Add(New DataColumn(JobCommandsColumn))
            DTable.Columns.Add(New DataColumn(JobVHDOptionColumn))

            'Add the First Line (first row of the data table)
            DRow = DTable.NewRow
            ' Fields fill columns by position only. A line with 3 fields fills JobID, Name and
            ' Time and leaves the other 16 columns DBNull. Fields past the 19th are not read.
            For j = 0 To Math.Min(fields.Length, DTable.Columns.Count) - 1
                ' Columns are created without a type, so each holds the raw field string with no
                ' parsing or validation.
                DRow(j) = fields(j).ToString
            Next
            DTable.Rows.Add(DRow)

            'Add the other Lines
            While (DataReader.Peek <> -1)
                Dim Line As String = DataReader.ReadLine
                fields = Line.Split(Separator)
                DRow = DTable.NewRow
                For j = 0 To Math.Min(fields.Length, DTable.Columns.Count) - 1
                    DRow(j) = fields(j).ToString
                Next
                DTable.Rows.Add(DRow)
            End While
            DataReader.Close()
        Catch ex As Exception
            ' Releases the file before the fallback table is built, so a failed read does not
            ' leave the file held open.
            If DataReader IsNot Nothing Then DataReader.Close()
            'Do not have any text file or the Text File cannot be converted
            'Create a datatable with the columns info
            DTable.Columns.Clear()

            'Add columns
            DTable.Columns.Add(New DataColumn(JobIDColumn))
            DTable.Columns.Add(New DataColumn(JobNameColumn))
            DTable.Columns.Add(New DataColumn(JobTimeColumn))
            DTable.Columns.Add(New DataColumn(JobDateColumn))
            DTable.Columns.Add(New DataColumn(JobSourceColumn))
            DTable.Columns.Add(New DataColumn(JobDestColumn))
            DTable.Columns.Add(New DataColumn(JobOccurenceColumn))
            DTable.Columns.Add(New DataColumn(JobCurrentStatusColumn))
            DTable.Columns.Add(New DataColumn(JobLastRunStatusColumn))
            DTable.Columns.Add(New DataColumn(JobDestTypeColumn))
            DTable.Columns.Add(New DataColumn(JobUsernameColumn))
            DTable.Columns.Add(New DataColumn(JobPasswordColumn))
            DTable.Columns.Add(New DataColumn(JobDurationColumn))
            DTable.Columns.Add(New DataColumn(JobStatusColumn))
            DTable.Columns.Add(New DataColumn(JobCompletionColumn))
            DTable.Columns.Add(New DataColumn(JobStatMonColumn))
            DTable.Columns.Add(New DataColumn(JobShadowCopyColumn))
            DTable.Columns.Add(New DataColumn(JobCommandsColumn))
            DTable.Columns.Add(New DataColumn(JobVHDOptionColumn))
            Return DTable
        End Try
        ' Reached only after a successful read. The reader was already closed inside the Try.
        DataReader.Close()
        Return DTable

    End Function

    ''' <summary>
    ''' Writes every row of DTable as one line of 19 "|"-joined values. Returns False on any
    ''' exception.
    ''' </summary>
    Public Function DataTableToTxt(ByVal FilePath As String, ByVal DTable As DataTable) As Boolean
        Dim TotalRows As Integer
        Dim i As Integer
        Dim sw As IO.StreamWriter
        Dim LINE As String
        Try
            TotalRows = DTable.Rows.Count
            ' Opening with append False truncates the file. The second open below truncates again,
            ' so the blank line written here does not stay in the file.
            sw = New IO.StreamWriter(FilePath, False)
            sw.WriteLine("")
            sw.Close()
            sw = New IO.StreamWriter(FilePath, False)
            For i = 0 To TotalRows - 1
                ' DBNull values turn into empty strings, so "a|b|" style lines come back from
                ' TxtToDataTable as "" rather than DBNull. A table with fewer than 19 columns
                ' throws at Item(18), and the method returns False after the file has already been
                ' emptied. A value that itself contains "|" splits into extra fields when read
                ' back, shifting the later columns.
                LINE = DTable.Rows.Item(i).Item(0).ToString _
                    & "|" & DTable.Rows.Item(i).Item(1).ToString _
                    & "|" & DTable.Rows.Item(i).Item(2).ToString _
                    & "|" & DTable.Rows.Item(i).Item(3).ToString _
                    & "|" & DTable.Rows.Item(i).Item(4).ToString _
                    & "|" & DTable.Rows.Item(i).Item(5).ToString _
                    & "|" & DTable.Rows.Item(i).Item(6).ToString _
                    & "|" & DTable.Rows.Item(i).Item(7).ToString _
                    & "|" & DTable.Rows.Item(i).Item(8).ToString _
                    & "|" & DTable.Rows.Item(i).Item(9).ToString _
                    & "|" & DTable.Rows.Item(i).Item(10).ToString _
                    & "|" & DTable.Rows.Item(i).Item(11).ToString _
                    & "|" & DTable.Rows.Item(i).Item(12).ToString _
                    & "|" & DTable.Rows.Item(i).Item(13).ToString _
                    & "|" & DTable.Rows.Item(i).Item(14).ToString _
                    & "|" & DTable.Rows.Item(i).Item(15).ToString _
                    & "|" & DTable.Rows.Item(i).Item(16).ToString _
                    & "|" & DTable.Rows.Item(i).Item(17).ToString _
                    & "|" & DTable.Rows.Item(i).Item(18).ToString
                sw.WriteLine(LINE)
            Next
            sw.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same read pattern as TxtToDataTable, applied to the six log columns JobID, StartTime,
    ''' EndTime, Duration, Result and LogFile.
    ''' </summary>
    Public Function LogsToDataTable(ByVal FilePath As String, ByVal Separator As Char) As DataTable
        'Reads the txt file as DataTable
        Dim DTable As New DataTable("LogsDataTable")
        Dim fields() As String
        Dim j As Integer
        Dim LogJobIDColumn As String = "JobID"
        Dim LogStartTime As String = "StartTime"
        Dim LogEndTime As String = "EndTime"
        Dim LogDurationColumn As String = "Duration"
        Dim LogResultColumn As String = "Result"
        Dim LogFileColumn As String = "LogFile"
        Dim DRow As DataRow
        Dim DataReader As IO.StreamReader

        Try
            DataReader = IO.File.OpenText(FilePath)
            Dim FirstLine As String = DataReader.ReadLine()
            ' An empty log file makes FirstLine Nothing, so this Split throws and the Catch
            ' returns the empty six-column table.
            fields = FirstLine.Split(Separator)

            'Add columns
            DTable.Columns.Add(New DataColumn(LogJobIDColumn))
            DTable.Columns.Add(New DataColumn(LogStartTime))
            DTable.Columns.Add(New DataColumn(LogEndTime))
            DTable.Columns.Add(New DataColumn(LogDurationColumn))
            DTable.Columns.Add(New DataColumn(LogResultColumn))
            DTable.Columns.Add(New DataColumn(LogFileColumn))

            'Add the First Line (first row of the data table)
            DRow = DTable.NewRow
            ' Fields past the 6th are not read. A line with fewer leaves the trailing columns
            ' DBNull.
            For j = 0 To Math.Min(fields.Length, DTable.Columns.Count) - 1
                DRow(j) = fields(j).ToString
            Next
            DTable.Rows.Add(DRow)

            'Add the other Lines
            While (DataReader.Peek <> -1)
                Dim Line As String = DataReader.ReadLine
                fields = Line.Split(Separator)
                DRow = DTable.NewRow
                For j = 0 To Math.Min(fields.Length, DTable.Columns.Count) - 1
                    DRow(j) = fields(j).ToString
                Next
                DTable.Rows.Add(DRow)
            End While

        Catch ex As Exception
            If DataReader IsNot Nothing Then DataReader.Close()
            'Do not have any text file or the Text File cannot be converted
            'Create a datatable with the columns info
            DTable.Columns.Clear()

            'Add columns
            DTable.Columns.Add(New DataColumn(LogJobIDColumn))
            DTable.Columns.Add(New DataColumn(LogStartTime))
            DTable.Columns.Add(New DataColumn(LogEndTime))
            DTable.Columns.Add(New DataColumn(LogDurationColumn))
            DTable.Columns.Add(New DataColumn(LogResultColumn))
            DTable.Columns.Add(New DataColumn(LogFileColumn))
            Return DTable
        End Try
        ' Reached only after a successful read. In this method the reader is closed here rather
        ' than inside the Try.
        DataReader.Close()
        Return DTable

    End Function

    ''' <summary>
    ''' Writes every row as one line of six "|"-joined values, matching the column order of
    ''' LogsToDataTable. Returns False if any step throws.
    ''' </summary>
    Public Function DataTableToLogFile(ByVal FilePath As String, ByVal DTable As DataTable) As Boolean
        Dim TotalRows As Integer
        Dim i As Integer
        Dim sw As IO.StreamWriter
        Dim LINE As String
        Try
            TotalRows = DTable.Rows.Count
            ' Truncates the file before writing. The reopen below truncates again, so only the row
            ' lines remain.
            sw = New IO.StreamWriter(FilePath, False)
            sw.WriteLine("")
            sw.Close()
            sw = New IO.StreamWriter(FilePath, False)
            For i = 0 To TotalRows - 1
                ' A table with fewer than six columns throws at Item(5), so the method returns
                ' False with the file already emptied. DBNull values are written as empty strings.
                LINE = DTable.Rows.Item(i).Item(0).ToString _
                    & "|" & DTable.Rows.Item(i).Item(1).ToString _
                    & "|" & DTable.Rows.Item(i).Item(2).ToString _
                    & "|" & DTable.Rows.Item(i).Item(3).ToString _
                    & "|" & DTable.Rows.Item(i).Item(4).ToString _
                    & "|" & DTable.Rows.Item(i).Item(5).ToString
                sw.WriteLine(LINE)
            Next
            sw.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads SystemSource.xml from the application base directory into a DataSet named
    ''' "SystemSource".
    ''' </summary>
    Public Function XmlToDataSet() As DataSet
        'This Function transforms the xml file (SystemSource.xml) to a dataset
        Dim SystemDataSet As DataSet = New DataSet("SystemSource")
        Dim SystemSourceXml As String = System.AppDomain.CurrentDomain.BaseDirectory() & _
            "SystemSource.xml"
        ' Creating a missing file means ReadXml gets an existing but empty file. An empty document
        ' has no root element, so ReadXml throws and the Catch path is taken.
        If Not IO.File.Exists(SystemSourceXml) Then
            IO.File.Create(SystemSourceXml).Close()
        End If
        Try
            SystemDataSet.ReadXml(SystemSourceXml)
            Return SystemDataSet
        Catch ex As Exception
            ' On any read failure, including a first run with a newly created empty file, the
            ' caller gets a DataSet named "Empty" with no tables instead of an exception.
            Return New DataSet("Empty")
        End Try
    End Function

    ''' <summary>
    ''' Saves DataS over SystemSource.xml in the application base directory. Returns False if any
    ''' step throws.
    ''' </summary>
    Public Function DataSetToXml(ByVal DataS As DataSet) As Boolean
        'This Function transforms the dataset variable to a xml file (SystemSource.xml)
        Dim SystemSourceXml As String = System.AppDomain.CurrentDomain.BaseDirectory() & _
            "SystemSource.xml"
        Try
            ' Empties the file before WriteXml writes to it. If WriteXml then throws, the file is
            ' left empty and the next XmlToDataSet returns the "Empty" DataSet.
            Dim sw As IO.StreamWriter = New IO.StreamWriter(SystemSourceXml, False)
            sw.WriteLine("")
            sw.Close()
            DataS.WriteXml(SystemSourceXml)
        Catch ex As Exception
            Return False
        End Try
        ' Reached only when both the truncation and WriteXml completed without an exception.
        Return True
    End Function

End Class
