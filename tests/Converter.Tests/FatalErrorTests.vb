''' <summary>
''' An unhandled exception ends the program through UC_Fail with its message. The program runs as
''' its own process from an install folder whose Launcher.exe is no program, so the Launcher menu's
''' Help Centre, which loads it, fails.
''' </summary>
<Collection("Window")>
Public Class FatalErrorTests
    Private Shared Program As Process

    Private Shared Function Windows() As String()
        Return Xdotool("search --pid " & Program.Id & " --name ""^Unit Converter v2.5$""").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub Unhandled_Exception_Shows_The_Fatal_Error_And_Ends()
        Dim Root = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim Core = IO.Path.Combine(Root, "core") & "/"
        IO.Directory.CreateDirectory(Core)
        For Each File In IO.Directory.GetFiles(Installed.CoreSTR)
            IO.File.Copy(File, Core & IO.Path.GetFileName(File))
        Next
        IO.File.WriteAllText(Core & "Launcher.exe", "not a program")
        Dim Pelronor = IO.Path.Combine(Root, "registry/LocalMachine/software/pelronor")
        IO.Directory.CreateDirectory(Pelronor)
        IO.File.WriteAllText(IO.Path.Combine(Pelronor, "values.xml"), "<values><value name=""CoreSTR"" type=""string"">" & Core & "</value></values>")
        Dim Start As New ProcessStartInfo("mono", """" & Core & "Converter.exe""") With {.UseShellExecute = False, .WorkingDirectory = Core}
        Start.EnvironmentVariables("MONO_REGISTRY_PATH") = IO.Path.Combine(Root, "registry")
        Start.EnvironmentVariables("HOME") = Root
        Window.NoStalePipe()
        Program = Process.Start(Start)
        Try
            For Try_ = 1 To 60
                If Windows().Length > 0 Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Threading.Thread.Sleep(2000)
            Dim Before = Windows().Length
            ' The tests' own window may stand at the same place, so this one comes to the top.
            For Each Shown In Windows()
                Xdotool("windowraise " & Shown)
            Next
            Dim Where = Xdotool("getwindowgeometry --shell " & Windows()(0)).Split(ControlChars.Lf).ToDictionary(Function(L) L.Split("="c)(0), Function(L) CInt(L.Split("="c)(1)))
            ' The Pelronor button, then Help Centre, the third line of the menu that opens below it.
            Xdotool("mousemove " & (Where("X") + 250) & " " & (Where("Y") + 215) & " click 1")
            Threading.Thread.Sleep(1500)
            Xdotool("mousemove " & (Where("X") + 298) & " " & (Where("Y") + 258) & " click 1")
            For Try_ = 1 To 20
                If Windows().Length > Before Then Exit For
                Threading.Thread.Sleep(500)
            Next
            ' The message box is titled as the window, so one more window now carries that title.
            Dim Message = Windows().Except(Windows().Take(Before)).ToArray
            Assert.True(Windows().Length > Before)
            Xdotool("windowfocus " & Windows().Last)
            Xdotool("key Return")
            Assert.True(Program.WaitForExit(20000))
        Finally
            If Not Program.HasExited Then Program.Kill()
            IO.Directory.Delete(Root, True)
        End Try
    End Sub
End Class
