Imports System.Reflection

''' <summary>Cypher.dll's dialogs, controls and helpers, through the built Cypher.dll.</summary>
<Collection("Cypher")>
Public Class CypherTests
    ''' <summary>
    ''' Shared initializers run in order on first use, so this visible host form is shown before
    ''' Cypher.dll is loaded and stays open for every test.
    ''' </summary>
    Private Shared ReadOnly Host As Form = Shown()
    Private Shared ReadOnly CypherClass As Type = CypherType("Cypher.Cypher")

    Private Shared Function Shown() As Form
        Dim Window As New Form With {.Text = "Cypher Tests"}
        Window.Show()
        Return Window
    End Function

    ''' <summary>
    ''' Makes a late-bound call of a shared method by name. The empty-string target is ignored for a
    ''' shared method, and DefaultBinder picks the overload from the runtime types of Args.
    ''' </summary>
    Private Shared Function Shared_(ByVal Name As String, ParamArray Args() As Object) As Object
        Return CypherClass.InvokeMember(Name, BindingFlags.InvokeMethod, Type.DefaultBinder, "", Args)
    End Function

    ''' <summary>Shows a dialog through Show, clicks its Button and returns its caption and text.</summary>
    Private Shared Function Answer(ByVal Button As String, ByVal Show As Func(Of Object), Optional ByRef Result As DialogResult = DialogResult.None) As String
        Dim Seen As String = Nothing
        ' A Windows Forms timer ticks on the UI thread inside the dialog's modal loop. It is
        ' therefore started before Show, because Show returns only after the dialog closes.
        Dim Clicker As New Timer With {.Interval = 200}
        AddHandler Clicker.Tick, Sub()
                                     Dim Open = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Modal AndAlso F.Visible)
                                     If Open Is Nothing Then Exit Sub
                                     Clicker.Stop()
                                     ' Caption and MsgLB text are joined by " | ". Callers split
                                     ' on that bar or match the end with EndsWith, because the
                                     ' caption has a leading part before " - ".
                                     Seen = Open.Text & " | " & Open.Controls.Find("MsgLB", True)(0).Text
                                     DirectCast(Open.Controls.Find(Button, True)(0), Button).PerformClick()
                                 End Sub
        Clicker.Start()
        Result = CType(Show(), DialogResult)
        Return Seen
    End Function

    <Fact>
    Public Sub Preset_Dialogs_Show_Their_Text_And_Return_The_Button()
        Dim Result As DialogResult
        ' Mode 4 is the exit confirmation, and OK comes back as DialogResult.OK through the ByRef
        ' Result.
        Assert.EndsWith(" - Confirmation | Are you sure you want to exit?", Answer("OK_Button", Function() Shared_("PresetMode", 4), Result))
        Assert.Equal(DialogResult.OK, Result)
        Answer("Cancel_Button", Function() Shared_("WDialog_Show", 0, "Plain text"), Result)
        Assert.Equal(DialogResult.Cancel, Result)
        ' Modes 9 and 13 put the UAC shield on OK through user32 (the stand-in library).
        Assert.EndsWith(" - Documentation Error | Required Documentation Not Found.", Answer("OK_Button", Function() Shared_("PresetMode", 13)))
        Assert.EndsWith(" - Dialog | Do you wish to synchronize clock with time server?", Answer("OK_Button", Function() Shared_("PresetMode", 9)))
        Dim Webware = CypherClass.GetField("WDialog").GetValue(Nothing)
        Assert.EndsWith(" - Example | Shown through Webware", Answer("OK_Button", Function() Webware.Webware("Shown through Webware", "Example", 2)))
    End Sub

    <Fact>
    Public Sub PresetMode_Text_Builds_Each_Modes_Text()
        ' Keeps the message part: the text after the first bar, trimmed.
        Dim Text = Function(Code As String, Mode As Integer, TextCode As String) Answer("OK_Button", Function() Shared_("PresetMode_Text", Code, Mode, TextCode)).Split("|"c)(1).Trim()
        ' Mode 1 prefixes "Deleting : " and maps Full and MenuText to longer labels, passing other
        ' codes through unchanged.
        Assert.Equal("Deleting : Full Background", Text("Full", 1, Nothing))
        Assert.Equal("Deleting : MenuText Color", Text("MenuText", 1, Nothing))
        Assert.Equal("Deleting : Other", Text("Other", 1, Nothing))
        ' Mode 3 builds "Error Code: #" plus the code, adding " - " and TextCode only when
        ' TextCode is given.
        Assert.Equal("Error Code: #12 - Timeout", Text("12", 3, "Timeout"))
        Assert.Equal("Error Code: #12", Text("12", 3, Nothing))
        Assert.Equal("Are you sure you wish to reset Colors?", Text("Colors", 5, Nothing))
        Assert.Equal("Any text", Text("Any text", 2, Nothing))
        Assert.Equal("Are you sure you want to exit?", Text("Exit", 4, Nothing))
    End Sub

    <Fact>
    Public Sub Controls_Take_Their_Images_And_Font()
        ' NavBTN is used as a Label. Its Image is empty until Refresh; after that it holds an
        ' image, and its background is 15 by 36.
        Dim Nav As Label = Activator.CreateInstance(CypherType("Cypher.Pelronor.Controls.NavBTN"))
        Assert.Null(Nav.Image)
        Nav.Refresh()
        Assert.NotNull(Nav.Image)
        Assert.Equal(New Size(15, 36), Nav.BackgroundImage.Size)
        ' ApplyFont is a parameterised property, so the size and style go in GetValue's index
        ' array.
        Dim Font As Font = CypherType("Cypher.Cypher_Module").GetProperty("ApplyFont").GetValue(Nothing, {11.0F, FontStyle.Bold})
        Assert.Equal("Garuda", Font.Name)
        Assert.Equal(FontStyle.Bold, Font.Style)
        Dim Button As Label = Activator.CreateInstance(CypherType("Cypher.Pelronor.Controls.CypherBTN"))
        Dim Normal As New Bitmap(8, 8), Pressed As New Bitmap(8, 8)
        Button.GetType.GetProperty("NormIMG").SetValue(Button, Normal)
        Button.GetType.GetProperty("PresIMG").SetValue(Button, Pressed)
        ' With BackIMG False, a left mouse-down sets BackgroundImage to the very PresIMG bitmap,
        ' which Assert.Same checks by reference.
        Button.GetType.GetProperty("BackIMG").SetValue(Button, False)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Button, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.Same(Pressed, Button.BackgroundImage)
        ' The mouse over a Cypher label or image raises WM_SETCURSOR, which loads the hand cursor.
        For Each Name In {"Cypher.Cypher_Module+Cypher_Label", "Cypher.Cypher_Module+Cypher_Image"}
            ' Nothing is asserted here; the test fails only if WndProc throws, and reflection
            ' reports that as a TargetInvocationException.
            Dim Hand As Control = Activator.CreateInstance(CypherType(Name))
            Hand.GetType.GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Hand, {Message.Create(IntPtr.Zero, &H20, IntPtr.Zero, IntPtr.Zero)})
        Next
    End Sub

    <Fact>
    Public Sub TriggerBTN_Toggles_Only_As_A_Trigger()
        ' Sends a left click through the protected OnMouseClick. Trigger is an Object, so its
        ' members below are bound at run time.
        Dim Click = Sub(Target As Object) GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Dim Trigger As Object = Activator.CreateInstance(CypherType("Cypher.Pelronor.Controls.TriggerBTN"))
        Click(Trigger)
        Assert.False(Trigger.IsTriggerActive)
        Trigger.Trigger = True
        ' Once Trigger is True, clicks toggle the state: on, off, then on again before KillTrigger
        ' resets it.
        Click(Trigger)
        Assert.True(Trigger.IsTriggerActive)
        Click(Trigger)
        Assert.False(Trigger.IsTriggerActive)
        Click(Trigger)
        Trigger.KillTrigger()
        Assert.False(Trigger.IsTriggerActive)
        Trigger.IgnoreRightClick = True
        ' With IgnoreRightClick set, a right click does not activate the button.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Trigger, {New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
        Assert.False(Trigger.IsTriggerActive)
    End Sub

    <Fact>
    Public Sub Encryption_Round_Trips_And_A_Wrong_Password_Fails()
        Dim Encryption = CypherType("Cypher.Pelronor.Functions.Encryption")
        Dim Call_ = Function(Name As String, Args() As Object) Encryption.GetMethod(Name).Invoke(Nothing, Args)
        ' AESDecrypt turns this back into the input when given the same password and salt; an
        ' empty input gives an empty string.
        Dim Cipher = Call_("AESEncrypt", {"Hello", "password", "saltsalt"})
        Assert.Equal("Hello", Call_("AESDecrypt", {Cipher, "password", "saltsalt"}))
        Assert.Equal("", Call_("AESEncrypt", {"", "password", "saltsalt"}))
        Dim Wrong As Object = Nothing
        ' A wrong password may throw, which Invoke wraps in TargetInvocationException, leaving
        ' Wrong as Nothing. It may instead return other text. Either way the result must not be
        ' Hello.
        Try
            Wrong = Call_("AESDecrypt", {Cipher, "other", "saltsalt"})
        Catch ex As TargetInvocationException
        End Try
        Assert.NotEqual("Hello", Wrong)
        Cipher = Call_("EF_Encrypt_1000", {"<Root/>", "password", "saltsalt", 128})
        Assert.Equal("<Root/>", Call_("EF_Decrypt_1000", {Cipher, "password", "saltsalt", 128}))
    End Sub

    <Fact>
    Public Sub GZip_Round_Trips_A_File()
        Dim Compression = CypherType("Cypher.Pelronor.Functions.Compression")
        Dim Plain = IO.Path.GetTempFileName()
        ' The numbers 0 to 1499 joined by commas give 4,890 digits plus 1,499 commas, 6,389
        ' characters of repetitive text that GZip must shrink.
        Dim Text = String.Join(",", Enumerable.Range(0, 1500))
        IO.File.WriteAllText(Plain, Text)
        Compression.GetMethod("GZip_CompressFile").Invoke(Nothing, {Plain, Plain & ".gz"})
        Assert.True(New IO.FileInfo(Plain & ".gz").Length < Text.Length)
        Compression.GetMethod("GZip_DecompressFile").Invoke(Nothing, {Plain & ".gz", Plain & ".out"})
        Assert.Equal(Text, IO.File.ReadAllText(Plain & ".out"))
    End Sub

    <Fact>
    Public Sub Registry_Helpers_Find_Keys_And_Values()
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Pelronor\Cypher Tests").SetValue("Set", "yes")
        Dim Registry_ = CypherType("Cypher.Pelronor.Functions.Windows_Registry")
        ' KeyExists takes the parent path and a subkey name; ValueExists takes the key path and a
        ' value name.
        Assert.True(Registry_.GetMethod("KeyExists").Invoke(Nothing, {"Software\Pelronor", "Cypher Tests"}))
        Assert.False(Registry_.GetMethod("KeyExists").Invoke(Nothing, {"Software\Pelronor", "No Such Key"}))
        Assert.True(Registry_.GetMethod("ValueExists").Invoke(Nothing, {"Software\Pelronor\Cypher Tests", "Set"}))
        Assert.False(Registry_.GetMethod("ValueExists").Invoke(Nothing, {"Software\Pelronor\Cypher Tests", "Unset"}))
        ' A program with no advert address gets none written.
        Shared_("AdURL", "Cypher Tests")
        Assert.False(Registry_.GetMethod("ValueExists").Invoke(Nothing, {"Software\Pelronor\Cypher Tests", "AdURL"}))
    End Sub

    <Fact>
    Public Sub GetEHF_Names_The_Help_File_Of_A_Program_And_Version()
        Dim GetEHF = Function(App As String, Ver As String, Display As Boolean) CypherType("Cypher.Pelronor.Nexus.EHF").GetMethod("GetEHF").Invoke(Nothing, {App, Ver, Display})
        ' The EHF folder under CoreSTR is where the later file is placed; CreateDirectory does
        ' nothing if the folder already exists.
        IO.Directory.CreateDirectory(CoreSTR & "EHF")
        ' With Display True, a known program and version give a bare file name. An unknown version
        ' with Display False gives Nothing.
        Assert.Equal("uc_25.ehf", GetEHF("Unit Converter", "2.5", True))
        Assert.Equal("la_10.ehf", GetEHF("Launcher", "1.0", True))
        Assert.Null(GetEHF("Unit Converter", "9.9", False))
        IO.File.WriteAllText(CoreSTR & "EHF/ws_11.ehf", "help")
        Try
            ' Once the file exists, Display False returns a path ending in its name. Backslashes
            ' become slashes so that EndsWith holds with either separator.
            Assert.EndsWith("ws_11.ehf", GetEHF("Wallpaper Switcher", "1.1", False).ToString.Replace("\", "/"))
        Finally
            IO.File.Delete(CoreSTR & "EHF/ws_11.ehf")
        End Try
    End Sub

    <Fact>
    Public Sub Image_Helpers_And_Processes()
        Dim Picture As New Bitmap(6, 4)
        Picture.SetPixel(1, 1, Color.FromArgb(200, 10, 20, 30))
        Dim Faded As Bitmap = Shared_("SetImageOpacity", Picture, 0.5)
        ' Alpha 200 at opacity 0.5 is expected to come out as 100.
        Assert.Equal(100, Faded.GetPixel(1, 1).A, 1)
        Dim Back As Bitmap = Shared_("GetImageFromByteArray", Shared_("GetByteArrayFromImage", Picture))
        Assert.Equal(Picture.GetPixel(1, 1), Back.GetPixel(1, 1))
        ' With Ico1 as the second argument, a missing name still yields a result; with Nothing,
        ' the result is Nothing.
        Assert.NotNull(Shared_("GetIcon", "Missing", "Ico1"))
        Assert.Null(Shared_("GetIcon", "Missing", Nothing))
        Assert.False(Shared_("ProcessesRunning", "no-such-program"))
        ' Matches by process name: false for a made-up name, true for this test process's own
        ' name.
        Assert.True(Shared_("ProcessesRunning", Process.GetCurrentProcess.ProcessName))
    End Sub
End Class
