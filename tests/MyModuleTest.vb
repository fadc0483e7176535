Public Class MyModuleTest

    <Theory>
    <InlineData(1280, "150")>
    <InlineData(1152, "135")>
    <InlineData(1024, "120")>
    <InlineData(1023, "")>
    Public Sub RunsArgumentsInConsoleSizedFromScreen(width As Integer, columns As String)
        Dim si As New ProcessStartInfo("xvfb-run", "-a -s ""-screen 0 " & width & "x768x24"" mono App.exe echo $COLUMNS")
        si.WorkingDirectory = AppContext.BaseDirectory
        si.RedirectStandardOutput = True
        si.Environment("PATH") = IO.Path.GetFullPath(AppContext.BaseDirectory & "../../../../stubs") & ":" & si.Environment("PATH")
        Assert.Equal(columns, Process.Start(si).StandardOutput.ReadToEnd().Trim())
    End Sub

End Class
