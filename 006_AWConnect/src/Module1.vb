' Sets indices 3 to 6 of admin.config, next to the executable, to standalone, local-server or
' cloud settings chosen from the two arguments, then writes every line back.
Imports System.IO

Module Module1

    Sub Main(ByVal cmdArgs() As String)
        ' Both arguments are required; a missing one, or a missing config file, ends in the Catch.
        Try
            Dim company_id As String = cmdArgs(0)
            Dim server As String = cmdArgs(1)
            Dim awcConfigFile As String = AppDomain.CurrentDomain.BaseDirectory & "admin.config"
            Dim list_of_lines() As String = File.ReadAllLines(awcConfigFile)
            ' Example: "NA NA" gives standalone; any server other than "NA" gives local mode,
            ' whatever company_id is.
            If company_id = "NA" And server = "NA" Then
                ' The config needs at least seven lines, or this index fails and the Catch reports
                ' it.
                list_of_lines(3) = "CompanyID="
                list_of_lines(4) = "ComputerID="
                list_of_lines(5) = "AWCServer="
                list_of_lines(6) = "Mode=Standalone"
            ElseIf server <> "NA" Then
                list_of_lines(3) = "CompanyID=Default"
                list_of_lines(4) = "ComputerID="
                list_of_lines(5) = "AWCServer=" & server
                list_of_lines(6) = "Mode=Local"
            Else
                ' Reached only when server is "NA" and company_id is not.
                list_of_lines(3) = "CompanyID=" & company_id
                list_of_lines(4) = "ComputerID="
                list_of_lines(5) = "AWCServer=cloud.backup.example"
                list_of_lines(6) = "Mode=Cloud"
            End If
            ' Empties the file first, then appends each line through its own writer, so the file
            ' ends with a newline. A failure midway leaves it partly written.
            Dim sw1 As StreamWriter = New StreamWriter(awcConfigFile, False)
            sw1.Write("")
            sw1.Close()
            For Each j As String In list_of_lines
                Dim sw2 As StreamWriter = New StreamWriter(awcConfigFile, True)
                sw2.Write(j & vbNewLine)
                sw2.Close()
            Next
        Catch ex As Exception
            ' Any failure is reported and the run exits with code 1.
            Console.Error.WriteLine(ex.Message)
            Environment.ExitCode = 1
        End Try
    End Sub
End Module
