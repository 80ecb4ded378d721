Imports System.IO

''' <summary>
''' Suggests the sources on this machine worth backing up, found through Search: installed
''' programs, databases under the user's profile, and shared folders. The constructor touches no
''' control; GenerateSources runs on the dashboard's worker thread.
''' </summary>
Public Class Dashboard
    Private Src As New Search.Search()
    Private DBFilters() As String = {"*.mdf", "*.ldf", "*.mdb", "*.accdb", "*.sdf", "*.db", "*.sqlite"}

    ''' <summary>
    ''' Column 0 is the suggested job name, column 1 the source path; neither holds "|".
    ''' </summary>
    Public Function GenerateSources() As DataTable
        Dim DT As New DataTable("DashBoard")
        DT.Columns.Add("Suggested Backup")
        DT.Columns.Add("Source")

        For Each prog As String In Src.ListPrograms("")
            Dim f() As String = Split(prog, "|")
            If f.Length = 2 Then AddSource(DT, f(0), f(1))
        Next

        Dim profile As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        Try
            For Each db As String In Src.SearchWithFilter(profile, DBFilters)
                AddSource(DT, "Database " & Path.GetFileName(Path.GetDirectoryName(db)), Path.GetDirectoryName(db))
            Next
        Catch ex As Exception
        End Try

        For Each share As String In Src.ListShares(Environment.MachineName)
            Dim f() As String = Split(share, vbTab & "Path: ")
            If f.Length = 2 Then AddSource(DT, "Share " & f(0).Replace("Name: ", ""), f(1))
        Next
        Return DT
    End Function

    Private Sub AddSource(ByVal DT As DataTable, ByVal name As String, ByVal srcPath As String)
        If name.Trim = "" Or srcPath.Trim = "" Or (name & srcPath).Contains("|") Then Exit Sub
        If Not (Directory.Exists(srcPath) Or File.Exists(srcPath)) Then Exit Sub
        If DT.Select("Source = '" & srcPath.Replace("'", "''") & "'").Length > 0 Then Exit Sub
        DT.Rows.Add(name.Trim, srcPath)
    End Sub
End Class
