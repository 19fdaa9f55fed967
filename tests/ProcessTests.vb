' The folder the updater starts in: the test output folder, with the host stand-in and a Scripts layout.
Public Module Layout
    Public ReadOnly Folder As String = Application.StartupPath

    Public Sub Reset()
        For Each scripts In {"Scripts", "Sidas_Script_Manager.Scripts"}
            If Directory.Exists(Path.Combine(Folder, scripts)) Then Directory.Delete(Path.Combine(Folder, scripts), True)
        Next
        Directory.CreateDirectory(Path.Combine(Folder, "Scripts", "Common"))
        File.Copy(Path.Combine(Folder, "stubs", "BoL Studio.exe"), Path.Combine(Folder, "BoL Studio.exe"), True)
    End Sub
End Module

' Runs the built program as a child process (its End ends the process) and works its window with xdotool.
Public Class ProcessTests

    Public Sub New()
        Layout.Reset()
    End Sub

    Private Shared Function Run(ByVal file As String, ByVal arguments As String) As Process
        Return Process.Start(New ProcessStartInfo(file, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Layout.Folder})
    End Function

    Private Shared Function Xdotool(ByVal arguments As String) As String
        Using p = Run("timeout", "20 xdotool " & arguments)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Private Shared Function StartUpdater() As Process
        Return Run("mono", """" & Path.Combine(Layout.Folder, "BoLUpdater.exe") & """")
    End Function

    ' Starts the updater, presses Enter on its error box and tells whether it then ended.
    Private Shared Function EndsAfterItsError() As Boolean
        Using updater = StartUpdater()
            Dim box = Xdotool("search --sync --name ^Error$")
            Xdotool("windowfocus " & box & " key Return")
            Return Ended(updater)
        End Using
    End Function

    ' Waits for the updater to end, and ends it where it doesn't.
    Private Shared Function Ended(ByVal updater As Process) As Boolean
        If updater.WaitForExit(20000) Then Return True
        updater.Kill()
        Return False
    End Function

    <Fact>
    Public Sub EndsWithAMessageWithoutTheHostProgramOrScripts()
        File.Delete(Path.Combine(Layout.Folder, "BoL Studio.exe"))
        Assert.True(EndsAfterItsError())

        Layout.Reset()
        Directory.Delete(Path.Combine(Layout.Folder, "Scripts"), True)
        Assert.True(EndsAfterItsError())
    End Sub

    <Fact>
    Public Sub StartBoLStartsTheHostProgramAndEnds()
        ' Where the form lays the item out; unshown, it opens no window of this process.
        Dim target As Drawing.Rectangle
        Using unshown As New frmBoLUpdate()
            target = unshown.MainMenuStrip.Items("StartBoLToolStripMenuItem").Bounds
        End Using
        Using updater = StartUpdater()
            Dim window = Xdotool("search --sync --name ""^Script Updater$""")
            Xdotool("mousemove --window " & window & " " & (target.X + target.Width \ 2) & " " & (target.Y + target.Height \ 2) & " click 1")

            Assert.True(Ended(updater))
            Assert.Contains("host program stand-in started", updater.StandardOutput.ReadToEnd())
        End Using
    End Sub
End Class
