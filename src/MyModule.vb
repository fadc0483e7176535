Module MyModule

    Public Sub Main(ByVal CmdArgs() As String)

        Dim execstr As String
        Dim bsize As String
        Dim nwidth As Integer
        Dim si As ProcessStartInfo = New ProcessStartInfo("cmd.exe")
        Dim index As Integer
        si.WindowStyle = ProcessWindowStyle.Maximized

        'calculate size of buffer
        nwidth = Screen.PrimaryScreen.Bounds.Width
        bsize = ""
        ' Ascending checks let the widest threshold reached win, so 1200 pixels gives 135; below
        ' 1024 bsize stays empty.
        If nwidth >= 1024 Then
            bsize = "120"
        End If
        If nwidth >= 1152 Then
            bsize = "135"
        End If
        If nwidth >= 1280 Then
            bsize = "150"
        End If

        'default cmd execstr
        execstr = "/k mode con: cols=" & bsize

        'process commands from argument list
        index = 0
        If CmdArgs.GetUpperBound(0) <> -1 Then
            ' cmd's & runs the joined arguments after the mode command finishes.
            execstr = execstr & " & "
            For index = 0 To CmdArgs.GetUpperBound(0)
                ' Quotes keep an argument with spaces, such as a path, whole for cmd.
                If CmdArgs(index).Contains(" ") Then CmdArgs(index) = """" & CmdArgs(index) & """"
                execstr = execstr & " " & CmdArgs(index)
            Next
        End If

        'execute
        si.Arguments = execstr
        Process.Start(si)

    End Sub

End Module
