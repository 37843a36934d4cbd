''' <summary>The jobs that start and end the program, run on DRALETO50.exe in its own process.</summary>
Public Class ProgramTests

    Private Shared Function Run(ByVal program As String, ByVal arguments As String) As Process
        Return Process.Start(New ProcessStartInfo(program, arguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True,
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
    End Function

    Private Shared Function Windows() As String()
        Dim search = Run("xdotool", "search --onlyvisible --name """ & SYS_Main_Caption & """")
        Return search.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Starts the program and returns the id of its main window, once that shows the caption
    ''' that a new project sets; the tests' own main window may show it too.</summary>
    Private Shared Function Start(ByRef program As Process) As String
        Dim before = Windows()
        program = Run("mono", "DRALETO50.exe")
        For attempt = 1 To 60
            Dim opened = Windows().Except(before).FirstOrDefault()
            If opened IsNot Nothing Then Return opened
            Threading.Thread.Sleep(500)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Start_OpensTheMainWindowOnANewProject()
        Dim program As Process = Nothing
        Try
            Assert.NotNull(Start(program))
        Finally
            program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub FileExit_EndsTheProgram()
        Dim program As Process = Nothing
        Dim window = Start(program)
        Run("xdotool", "mousemove --window " & window & " 29 15 click 1").WaitForExit()
        Threading.Thread.Sleep(500)
        Run("xdotool", "key Up Return").WaitForExit()
        If Not program.WaitForExit(10000) Then program.Kill()
        Assert.True(program.HasExited AndAlso program.ExitCode = 0)
    End Sub

End Class
