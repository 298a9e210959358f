''' <summary>The Pelronor button's Launcher menu, its keys F1-F3, the web links and the fatal error.</summary>
<Collection("Window")>
Public Class LauncherMenuTests
    Private ReadOnly Form As Converter.main = Window.Main()

    Public Sub New()
        Form.Initiate_Selection()
    End Sub

    Private Sub Key(ByVal Pressed As Keys)
        ' OnKeyDown is protected, so it is called through reflection as if the key were pressed on
        ' the form. DoEvents then lets whatever the key opened run.
        Dim KeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        KeyDown.Invoke(Form, {New KeyEventArgs(Pressed)})
        Application.DoEvents()
    End Sub

    Private Shared Function Launchers() As Integer
        ' Counts processes whose command line contains Launcher.exe. ReadCmdline returns an empty
        ' string when a process ends between listing and reading.
        Return IO.Directory.GetDirectories("/proc").Count(Function(P) IO.File.Exists(P & "/cmdline") AndAlso ReadCmdline(P).Contains("Launcher.exe"))
    End Function

    Private Shared Function ReadCmdline(ByVal P As String) As String
        Try
            Return IO.File.ReadAllText(P & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub Pelronor_Button_Opens_The_Launcher_Menu()
        Window.Pump(1500)
        Dim Button = Window.Find(Form, "Pelronor_BTN")
        Assert.True(Form.ClientRectangle.Contains(Button.Location), Button.Bounds.ToString)
        Dim Popped = 0
        AddHandler Form.Launcher_Menu.Popup, Sub() Popped += 1
        ' The closer thread clicks beside the menu to close it, since the popup blocks
        ' Window.Click until it closes. Join waits for it before the count is checked.
        Dim Closer = User.ClickBesideMenu()
        Window.Click(Form, Button)
        Closer.Join()
        Assert.Equal(1, Popped)
        Assert.Equal({"Launcher", "-", "Help Centre", "Configuration Utility", "-", "Visit Pelronor Online", " Facebook", " Twitter", " The Evrnetwork", " Official Unit Converter"},
                     Form.Launcher_Menu.MenuItems.Cast(Of MenuItem).Select(Function(M) M.Text))
    End Sub

    <Fact>
    Public Sub F1_Opens_The_Help_Centre_And_F2_The_Config_Utility()
        Key(Keys.F1)
        Dim HelpCentre = Application.OpenForms.Cast(Of Form).Single(Function(F) F.Text = "Help Centre - Unit Converter")
        HelpCentre.Close()
        Window.Click(Form, Window.Find(Form, "CG_Mass"))
        Registry.SetValue("HKEY_CURRENT_USER\Software\Pelronor\Unit Converter", "DP", 1, RegistryValueKind.DWord)
        ' DP is set before F2 and the Config Utility is queued to close, so the conversion screen
        ' must reread the settings for the box to show 1 decimal place.
        Dialogs.CloseWindow(Form, "Config Utility - Unit Converter")
        Key(Keys.F2)
        ' After the Config Utility the conversion screen reads its settings again.
        Assert.Equal(1, DirectCast(Window.Find(Form, "InitialVal"), NumericUpDown).DecimalPlaces)
        Window.ClearSettings()
    End Sub

    <Fact>
    Public Sub F3_Starts_The_Launcher()
        Dim Before = Launchers()
        Key(Keys.F3)
        ' Polls for up to 50 × 100 ms for the new process to appear.
        For Try_ = 1 To 50
            If Launchers() > Before Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Before + 1, Launchers())
        ' Ends the started launcher so later counts start from the same number.
        Process.Start("pkill", "-f Launcher.exe").WaitForExit()
    End Sub

    <Fact>
    Public Sub Web_Links_Are_Cypher_Link_Constants()
        Dim Cypher = Installed.CypherType("Cypher.Cypher")
        ' WebLNK is a private instance field, read by reflection and compared item by item with
        ' the Cypher constants.
        Dim Links = DirectCast(GetType(Converter.main).GetField("WebLNK", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), String())
        Assert.Equal({"PelronorBTN_OffLNK", "PelronorBTN_FacLNK", "PelronorBTN_TwiLNK", "PelronorBTN_OffLNK_UC"}.Select(Function(N) Cypher.GetField(N).GetValue(Nothing)), Links)
        ' The items from the seventh on are the web links. Clicking each must leave the main
        ' window shown.
        For Each Item In Form.Launcher_Menu.MenuItems.Cast(Of MenuItem).Skip(6)
            Item.PerformClick()
        Next
        Assert.True(Form.Visible)
    End Sub
End Class
