Imports System.IO
Imports Xunit

' The parts share one install folder (Tests/bin), so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Setup
    Public ReadOnly Dir As String = InstallFolder()

    ''' <summary>
    ''' The runner gives the test domain a base directory without the trailing separator that a
    ''' program's own folder has; the parts append file names to it directly.
    ''' </summary>
    Private Function InstallFolder() As String
        ' The parts leave server responses open, as one run of a program may; this one process makes the
        ' requests of many runs, so every host gets room for them from the first request on.
        Net.ServicePointManager.DefaultConnectionLimit = 1000
        Dim base As String = AppDomain.CurrentDomain.BaseDirectory
        If Not base.EndsWith(Path.DirectorySeparatorChar) Then
            Dim live As Object = GetType(AppDomain).GetProperty("SetupInformationNoCopy", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(AppDomain.CurrentDomain)
            CType(live, AppDomainSetup).ApplicationBase = base & Path.DirectorySeparatorChar
        End If
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>Writes a file in the install folder, one line per entry.</summary>
    Public Sub WriteLines(ByVal name As String, ByVal ParamArray lines() As String)
        File.WriteAllText(Path.Combine(Dir, name), String.Join(vbNewLine, lines) & vbNewLine)
    End Sub

    Public Function ReadLines(ByVal name As String) As String()
        Return File.ReadAllLines(Path.Combine(Dir, name))
    End Function
End Module
