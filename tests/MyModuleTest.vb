''' <summary>
''' Runs App.exe under mono on a virtual X screen of the given width and checks the trimmed output
''' of the command passed to it, with each data row pairing a width with its expected output.
''' </summary>
Public Class MyModuleTest

    <Theory>
    <InlineData(1280, "echo $COLUMNS", "150")>
    <InlineData(1152, "echo $COLUMNS", "135")>
    <InlineData(1024, "echo $COLUMNS", "120")>
    <InlineData(1023, "echo $COLUMNS", "")>
    <InlineData(1280, "echo ""a  b""", "a  b")>
    Public Sub RunsArgumentsInConsoleSizedFromScreen(width As Integer, command As String, output As String)
        ' Only the screen width varies; height 768 and depth 24 are fixed.
        Dim si As New ProcessStartInfo("xvfb-run", "-a -s ""-screen 0 " & width & "x768x24"" mono App.exe " & command)
        si.WorkingDirectory = AppContext.BaseDirectory
        si.RedirectStandardOutput = True
        ' Prepending the stubs directory makes commands found there take precedence over system
        ' ones.
        si.Environment("PATH") = IO.Path.GetFullPath(AppContext.BaseDirectory & "../../../../stubs") & ":" & si.Environment("PATH")
        ' Trim drops the newline that echo appends.
        Assert.Equal(output, Process.Start(si).StandardOutput.ReadToEnd().Trim())
    End Sub

End Class
