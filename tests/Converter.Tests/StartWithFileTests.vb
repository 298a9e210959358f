''' <summary>
''' Converter.exe started with an .epf file imports it, and a second start with another file hands
''' that file to the running window. The program runs as its own process; xdotool clicks Import.
''' </summary>
<Collection("Window")>
Public Class StartWithFileTests

    Private Shared Function Profile(ByVal DP As Integer) As String
        Dim Xml = "<Root><Meta><App>Unit Converter</App><Ver>2.5.0.0</Ver><Min_Ver>2.5.0.0</Min_Ver><Type>PRO</Type><Type_Ver>1000</Type_Ver></Meta>" &
                  "<Spec_0><DP>" & DP & "</DP><DS>1</DS><IN>1</IN><Area_Con>ac</Area_Con><Area_Int>ha</Area_Int><Den_Int>g</Den_Int><Length_Con>in</Length_Con><Length_Int>cm</Length_Int>" &
                  "<Mass_Con>oz</Mass_Con><Mass_Int>g</Mass_Int><Temp_Con>deg_f</Temp_Con><Temp_Int>deg_c</Temp_Int><Volume_Con>gal_uk</Volume_Con><Volume_Int>l</Volume_Int></Spec_0></Root>"
        Dim Pass = GetType(Converter.main).GetField("EPF_EncryptPASS_1000", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim Salt = GetType(Converter.main).GetField("EPF_EncryptSALT_1000", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim Path = IO.Path.Combine(IO.Path.GetTempPath(), "profile_dp" & DP & ".epf")
        IO.File.WriteAllText(Path, Converter.UC20_Module.EF_Encrypt_1000(Xml, Pass, Salt) & "_1000")
        Return Path
    End Function

    ''' <summary>
    ''' DP as the started program left it: Mono writes registry changes to disk a few seconds
    ''' after them, and this process keeps its own copy of a key once read, so the file is read.
    ''' </summary>
    Private Shared Function SavedDP() As String
        Threading.Thread.Sleep(5000)
        Dim Values = IO.Path.Combine(Home, ".mono/registry/CurrentUser/software/pelronor/unit converter/values.xml")
        Return XDocument.Load(Values).Root.Elements("value").Single(Function(V) V.@name = "DP").Value
    End Function

    ''' <summary>The started program's own home, so that its settings are its own.</summary>
    Private Shared ReadOnly Home As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    Private Shared Function Start(ByVal File As String) As Process
        Window.NoStalePipe()
        Dim Info As New ProcessStartInfo("mono", """" & Installed.CoreSTR & "Converter.exe"" """ & File & """") With {.UseShellExecute = False, .WorkingDirectory = Installed.CoreSTR}
        Info.EnvironmentVariables("HOME") = Home
        Return Process.Start(Info)
    End Function

    ''' <summary>Waits for the Migration dialog and clicks its Import button.</summary>
    Private Shared Sub ClickImport()
        Dim Dialog As String = ""
        For Try_ = 1 To 60
            Dialog = Xdotool("search --name ""Import Utility""")
            If Dialog <> "" Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotEqual("", Dialog)
        Xdotool("windowraise " & Dialog.Split(ControlChars.Lf)(0))
        Dim Where = Xdotool("getwindowgeometry --shell " & Dialog.Split(ControlChars.Lf)(0)).Split(ControlChars.Lf).ToDictionary(Function(L) L.Split("="c)(0), Function(L) CInt(L.Split("="c)(1)))
        Xdotool("mousemove " & (Where("X") + 293) & " " & (Where("Y") + 133) & " click 1")
        Threading.Thread.Sleep(1500)
    End Sub

    <Fact>
    Public Sub Started_With_A_File_Then_Again_With_Another()
        Assert.NotNull(Installed.CoreSTR)
        Dim First = Start(Profile(0))
        Try
            ClickImport()
            Assert.Equal("0", SavedDP())
            Dim Second = Start(Profile(2))
            ClickImport()
            Assert.True(Second.WaitForExit(20000))
            Assert.Equal("2", SavedDP())
            Assert.False(First.HasExited)
        Finally
            If Not First.HasExited Then First.Kill()
        End Try
    End Sub
End Class
