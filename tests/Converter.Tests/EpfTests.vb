''' <summary>Pelronor Preference Format files: export, import through the Migration dialog, refusals.</summary>
<Collection("Window")>
Public Class EpfTests
    Implements IDisposable

    ''' <summary>
    ''' The window is shared with the other "Window" tests. Each test instance gets its own
    ''' temporary folder for exported files.
    ''' </summary>
    Private ReadOnly Form As Converter.main = Window.Main()
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' Registry.GetValue and SetValue take full key names that include the hive. DeleteSubKeyTree
    ''' and CreateSubKey take SlotKey relative to CurrentUser.
    ''' </summary>
    Private Const RegSTR As String = "HKEY_CURRENT_USER\Software\Pelronor\Unit Converter"
    Private Const SlotKey As String = "Software\Pelronor\Unit Converter\Quick_Convert"

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' Passing False means no exception when the key is absent. Recreating it empty makes the
        ' slots start again at 1.
        Registry.CurrentUser.DeleteSubKeyTree(SlotKey, False)
        Registry.CurrentUser.CreateSubKey(SlotKey)
        Form.Initiate_Selection()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Exit_SPC_Cooking(True)
        ' Dispose restores the default settings and empties the quick-convert slots so later tests
        ' see neither this test's values nor its slots.
        Window.ClearSettings()
        Registry.CurrentUser.DeleteSubKeyTree(SlotKey, False)
        Registry.CurrentUser.CreateSubKey(SlotKey)
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>An .epf file made as the program makes them, from the XML given.</summary>
    Private Function Epf(ByVal Name As String, ByVal Xml As String) As String
        Dim Pass = GetType(Converter.main).GetField("EPF_EncryptPASS_1000", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim Salt = GetType(Converter.main).GetField("EPF_EncryptSALT_1000", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim Path = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllText(Path, Converter.UC20_Module.EF_Encrypt_1000(Xml, Pass, Salt) & "_1000")
        Return Path
    End Function

    ''' <summary>
    ''' Stores the chosen mass units as the next quick-convert slot and checks they landed in slot
    ''' N, so calls must come in slot order.
    ''' </summary>
    Private Sub Slot(ByVal N As Integer, ByVal IntUnit As String, ByVal ConUnit As String)
        Form.Initiate_Selection()
        Window.Click(Form, Window.Find(Form, "CG_Mass"))
        User.PickUnit(Form, "InitialUnit", IntUnit)
        User.PickUnit(Form, "ConversionUnit", ConUnit)
        Window.Click(Form, Window.Find(Form, "Option_QConBTN"))
        Assert.Equal(IntUnit, Registry.GetValue(RegSTR & "\Quick_Convert", "Int_Unit_" & N, Nothing))
    End Sub

    <Fact>
    Public Sub Profile_Exports_And_Imports()
        ' DP is written as a DWord, the same kind the program reads. After the export both values
        ' are changed, so the asserts can only pass if the import wrote them back.
        Registry.SetValue(RegSTR, "DP", 1, RegistryValueKind.DWord)
        Registry.SetValue(RegSTR, "Mass_Int", "kg")
        Dim File = IO.Path.Combine(Folder, "profile.epf")
        Dialogs.Answer(Form, "Save", File)
        Converter.main.Export_PRO("2.5.0.0")
        Registry.SetValue(RegSTR, "DP", 4, RegistryValueKind.DWord)
        Registry.SetValue(RegSTR, "Mass_Int", "mg")
        ' The queued "Import" accepts the Migration dialog, whose text lists the settings it
        ' holds.
        Dialogs.Answer(Form, "Import")
        Form.Read_EPF(File)
        Assert.Contains("Decimal Places: 1", Dialogs.Shown)
        ' ToString is used because a DWord comes back as an Integer.
        Assert.Equal("1", Registry.GetValue(RegSTR, "DP", Nothing).ToString)
        Assert.Equal("kg", Registry.GetValue(RegSTR, "Mass_Int", Nothing))
    End Sub

    <Fact>
    Public Sub Quick_Convert_Slots_Export_And_Import_After_The_Existing_Ones()
        Slot(1, "kg", "lb")
        Slot(2, "g", "oz")
        Dim File = IO.Path.Combine(Folder, "slots.epf")
        Dialogs.Answer(Form, "Save", File)
        ' Exports slots 1 and 2 to the path given to the Save dialog. The slots are then wiped and
        ' a different pair goes into slot 1.
        Converter.main.Export_QCS({1, 2}, "2.5.0.0")
        Registry.CurrentUser.DeleteSubKeyTree(SlotKey, False)
        Registry.CurrentUser.CreateSubKey(SlotKey)
        Slot(1, "mg", "st")
        Dialogs.Answer(Form, "Import")
        ' Two Import answers are queued, the second after 1500 ms, for dialogs that come one after
        ' the other.
        Dialogs.Answer(Form, "Import", After:=1500)
        Form.Read_EPF(File)
        Dim Key = RegSTR & "\Quick_Convert"
        ' Imported slots are appended after the existing ones: mg/st stays in slot 1, kg/lb moves
        ' to 2 and g/oz to 3.
        Assert.Equal({"mg", "kg", "g"}, {1, 2, 3}.Select(Function(N) Registry.GetValue(Key, "Int_Unit_" & N, Nothing)))
        Assert.Equal({"st", "lb", "oz"}, {1, 2, 3}.Select(Function(N) Registry.GetValue(Key, "Con_Unit_" & N, Nothing)))
        ' The import also writes the slot's Thumb value, not only its units.
        Assert.NotNull(Registry.GetValue(Key, "Thumb_3", Nothing))
        ' The same file again: both pairs are there, so each is skipped with a message.
        Dialogs.Answer(Form, "OK_Button")
        Dialogs.Answer(Form, "OK_Button", After:=1500)
        Form.Read_EPF(File)
        Assert.Contains("Quick-Conversion Slot Already Present", Dialogs.Shown)
        ' Both pairs were skipped, so no fourth slot was created.
        Assert.Null(Registry.GetValue(Key, "Int_Unit_4", Nothing))
        ' A file that cannot be written is reported.
        Dialogs.Answer(Form, "Save", IO.Path.Combine(Folder, "missing", "slots.epf"))
        Dialogs.Answer(Form, "OK_Button", After:=1500)
        Converter.main.Export_QCS({1, 2}, "2.5.0.0")
        ' The missing folder makes the write fail, reported with error code #52.
        Assert.Contains("Error Code: #52 - Quick-Conversion Slot Not Saved", Dialogs.Shown)
    End Sub

    <Fact>
    Public Sub Recipe_Imports_Into_The_Cooking_Screen()
        ' Builds and saves a one-ingredient recipe (2 servings, 800 g of water) through the
        ' cooking screen, then leaves it.
        Window.Click(Form, Window.Find(Form, "SPC_Cooking"))
        Window.Find(Form, "SPC_Cooking_Recipe_NameTXT").Text = "Soup"
        User.Type(Window.Find(Form, "SPC_Cooking_Recipe_ServeNUD"), "2")
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        Window.Find(Form, "SPC_Cooking_Recipe_IngredientTXT").Text = "Water"
        User.Type(Window.Find(Form, "SPC_Cooking_InitialVal"), "800")
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_AddIngBTN"))
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        Dim File = IO.Path.Combine(Folder, "soup.epf")
        Dialogs.Answer(Form, "Save", File)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_SaveBTN"))
        Form.Exit_SPC_Cooking(True)
        ' The cooking screen's Import Recipe, through its file dialog and the Migration dialog.
        Window.Click(Form, Window.Find(Form, "SPC_Cooking"))
        Dialogs.Answer(Form, "Open", File)
        Dialogs.Answer(Form, "Import", After:=1500)
        ' On the details stage the add button imports a recipe: the Open dialog picks the file,
        ' then the Migration dialog accepts it.
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_AddIngBTN"))
        Assert.Contains("Soup", Dialogs.Shown)
        Assert.Equal("Soup", Window.Find(Form, "SPC_Cooking_Recipe_NameTXT").Text)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        ' Two Nexts lead to the list, which shows the imported ingredient with its unit.
        Assert.Equal("Soup" & vbCrLf & vbCrLf & "800.00g Water" & vbCrLf, Window.Find(Form, "SPC_Cooking_IngredLST_Panel").Controls(0).Text)
        ' The Migration dialog's Print button prints the recipe instead.
        Dim Pages As New Printing.PreviewPrintController
        Form.Print_Recipe.PrintController = Pages
        Dialogs.Answer(Form, "Print")
        ' Answering Print on the Migration dialog and then OK prints instead of importing. The
        ' one-ingredient recipe fits on a single page.
        Dialogs.Answer(Form, "OK", After:=1500)
        Form.Read_EPF(File)
        Assert.Single(Pages.GetPreviewPageInfo())
    End Sub

    <Fact>
    Public Sub Recipe_Opened_While_A_Conversion_Shows_Grows_Into_The_Cooking_View()
        Window.Click(Form, Window.Find(Form, "CG_Mass"))
        ' The pump waits for the mass conversion screen to finish opening before the import is
        ' read over it.
        Window.Pump(1500)
        Dialogs.Answer(Form, "Import")
        Form.Read_EPF(Epf("soup.epf", "<Root><Meta><App>Unit Converter</App><Ver>2.5.0.0</Ver><Min_Ver>2.5.0.0</Min_Ver><Type>RCP</Type><Type_Ver>1000</Type_Ver></Meta>" &
                      "<Spec_0><RCP_Name>Soup</RCP_Name><RCP_Desc>Hot</RCP_Desc><RCP_Serve>2</RCP_Serve><Ingred_Name_0>Water</Ingred_Name_0><Ingred_Qty_0>400</Ingred_Qty_0><Ingred_Unit_0>g</Ingred_Unit_0></Spec_0></Root>"))
        Window.Pump(1500)
        ' The window grows to the cooking view's client height of 192.
        Assert.Equal(192, Form.ClientSize.Height)
        Assert.Equal({"Soup", "2"}, {Window.Find(Form, "SPC_Cooking_Recipe_NameTXT").Text, Window.Find(Form, "SPC_Cooking_Recipe_ServeNUD").Text})
        ' The imported ingredient is offered in the ingredient name list.
        Assert.Contains("Water", DirectCast(Window.Find(Form, "SPC_Cooking_Recipe_IngredientTXT"), DomainUpDown).Items.Cast(Of String))
        ' A recipe that does not read through, here its servings, is reported.
        Dialogs.Answer(Form, "Import")
        Dialogs.Answer(Form, "OK_Button", After:=1500)
        Form.Read_EPF(Epf("serves.epf", "<Root><Meta><App>Unit Converter</App><Ver>2.5.0.0</Ver><Min_Ver>2.5.0.0</Min_Ver><Type>RCP</Type><Type_Ver>1000</Type_Ver></Meta>" &
                      "<Spec_0><RCP_Name>Soup</RCP_Name><RCP_Desc>Hot</RCP_Desc><RCP_Serve>two</RCP_Serve></Spec_0></Root>"))
        ' An RCP_Serve value that is not a number makes the recipe fail to read, with error code
        ' #61.
        Assert.Contains("Error Code: #61 - Invalid Recipe", Dialogs.Shown)
    End Sub

    Private Function Profile(ByVal App As String, ByVal MinVer As String) As String
        ' A PRO file with DP 0, where only the program name and minimum version vary, so each
        ' refusal has a single cause.
        Return "<Root><Meta><App>" & App & "</App><Ver>2.5.0.0</Ver><Min_Ver>" & MinVer & "</Min_Ver><Type>PRO</Type><Type_Ver>1000</Type_Ver></Meta>" &
               "<Spec_0><DP>0</DP><DS>0</DS><IN>2</IN><Area_Con>ac</Area_Con><Area_Int>ha</Area_Int><Den_Int>g</Den_Int><Length_Con>in</Length_Con><Length_Int>cm</Length_Int>" &
               "<Mass_Con>oz</Mass_Con><Mass_Int>g</Mass_Int><Temp_Con>deg_f</Temp_Con><Temp_Int>deg_c</Temp_Int><Volume_Con>gal_uk</Volume_Con><Volume_Int>l</Volume_Int></Spec_0></Root>"
    End Function

    <Fact>
    Public Sub Files_For_Another_Program_Newer_Versions_Or_Damaged_Are_Refused()
        ' DP 3 is the baseline: refused files must leave it unchanged, and only the good file may
        ' set it to 0.
        Registry.SetValue(RegSTR, "DP", 3, RegistryValueKind.DWord)
        Form.Read_EPF(Epf("other.epf", Profile("Launcher", "1.0.0.0")))
        Dialogs.Answer(Form, "OK_Button")
        Form.Read_EPF(Epf("newer.epf", Profile("Unit Converter", "9.0.0.0")))
        Assert.Contains("Error Code: #73 - Unsupported Version", Dialogs.Shown)
        ' Versions compare by their numbers, not as text (Cancel also closes an import offer).
        Dialogs.Shown = Nothing
        Dialogs.Answer(Form, "Cancel")
        Form.Read_EPF(Epf("newest.epf", Profile("Unit Converter", "10.0.0.0")))
        Assert.Contains("Error Code: #73 - Unsupported Version", Dialogs.Shown)
        ' The file has the "_1000" suffix but its body does not decrypt, so nothing is imported.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "damaged.epf"), "not a file_1000")
        Form.Read_EPF(IO.Path.Combine(Folder, "damaged.epf"))
        Assert.Equal("3", Registry.GetValue(RegSTR, "DP", Nothing).ToString)
        ' The same profile, for this program and version, does import.
        Dialogs.Answer(Form, "Import")
        Form.Read_EPF(Epf("good.epf", Profile("Unit Converter", "2.5.0.0")))
        ' The same profile built for this program and version is accepted, and its DP of 0
        ' replaces 3.
        Assert.Equal("0", Registry.GetValue(RegSTR, "DP", Nothing).ToString)
    End Sub
End Class
