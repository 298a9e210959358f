''' <summary>The cooking recipe: details, ingredients, the scaled list, print, save and leave.</summary>
<Collection("Window")>
Public Class CookingTests
    Implements IDisposable

    ''' <summary>
    ''' Every test in the "Window" collection uses the same main window, so the constructor and
    ''' Dispose must leave it on the selection screen. xUnit builds a new instance of this class for
    ''' each test, so Folder is a new temporary directory each time.
    ''' </summary>
    Private ReadOnly Form As Converter.main = Window.Main()
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

    ''' <summary>
    ''' Each test starts on stage 0 of the cooking screen: first the selection screen is reset, then
    ''' the cooking button is clicked.
    ''' </summary>
    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        Form.Initiate_Selection()
        Window.Click(Form, Window.Find(Form, "SPC_Cooking"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Leaving the cooking screen lets the next test's constructor start from the selection
        ' screen. The recursive delete removes whatever files the test saved.
        Form.Exit_SPC_Cooking(True)
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Returns the named control as a NumericUpDown, so tests can type into it and compare its
    ''' decimal Value.
    ''' </summary>
    Private Function Box(ByVal Name As String) As NumericUpDown
        Return Window.Find(Form, Name)
    End Function

    ''' <summary>
    ''' The scaled list is the first child of the ingredient list panel. Its Text is the printed
    ''' list, and its Top shifts when the list is scrolled.
    ''' </summary>
    Private ReadOnly Property List As Label
        Get
            Return Window.Find(Form, "SPC_Cooking_IngredLST_Panel").Controls(0)
        End Get
    End Property

    ''' <summary>Stage 0: the recipe's name and servings, then Next.</summary>
    Private Sub Details(ByVal Name As String, ByVal Serves As String)
        ' The name is set directly on the text box, while the servings are typed into the
        ' NumericUpDown so it commits the value.
        Window.Find(Form, "SPC_Cooking_Recipe_NameTXT").Text = Name
        User.Type(Box("SPC_Cooking_Recipe_ServeNUD"), Serves)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
    End Sub

    ''' <summary>Stage 1: one ingredient with its amount and, when given, a unit from the menu.</summary>
    Private Sub Add(ByVal Name As String, ByVal Amount As String, Optional ByVal Unit As String = Nothing)
        Window.Find(Form, "SPC_Cooking_Recipe_IngredientTXT").Text = Name
        ' The unit is picked before the amount is typed. With no unit, the ingredient keeps the
        ' current unit, which the list shows as g (Flour gives 500.00g).
        If Unit IsNot Nothing Then User.PickUnit(Form, "SPC_Cooking_InitialUnit", Unit)
        User.Type(Box("SPC_Cooking_InitialVal"), Amount)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_AddIngBTN"))
    End Sub

    ''' <summary>
    ''' A recipe for 4 servings with Flour 500 (grams) and Milk 2 c. The final Next moves from the
    ''' ingredient stage to the scaled list.
    ''' </summary>
    Private Sub Recipe()
        Details("Pancakes", "4")
        Add("Flour", "500")
        Add("Milk", "2", "c")
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
    End Sub

    <Fact>
    Public Sub Details_Stage_Swaps_Description_And_Servings()
        ' The description toggle is the CypherBTN label that shares a parent with the name box,
        ' and the description is the multiline text box beside it. The first click shows the
        ' description in place of the servings, and the second click swaps them back.
        Dim DescBTN = Window.Find(Form, "SPC_Cooking_Recipe_NameTXT").Parent.Controls.OfType(Of Label).First(Function(L) L.GetType.Name = "CypherBTN")
        Dim DescTXT = Window.Find(Form, "SPC_Cooking_Recipe_NameTXT").Parent.Controls.OfType(Of TextBox).First(Function(T) T.Multiline)
        Window.Click(Form, DescBTN)
        Assert.True(DescTXT.Visible)
        Assert.False(Box("SPC_Cooking_Recipe_ServeNUD").Visible)
        DescTXT.Text = "Light and fluffy."
        Window.Click(Form, DescBTN)
        Assert.False(DescTXT.Visible)
        Assert.True(Box("SPC_Cooking_Recipe_ServeNUD").Visible)
        Details("Pancakes", "4")
        ' After Details the ingredient stage shows the amount box, and its button adds rather than
        ' applies.
        Assert.True(Box("SPC_Cooking_InitialVal").Visible)
        Assert.Equal("Add Ingredient", Window.Find(Form, "SPC_Cooking_Option_AddIngBTN").Text)
    End Sub

    <Fact>
    Public Sub Ingredients_Are_Added_Edited_Converted_And_Deleted()
        Details("Pancakes", "4")
        Add("Flour", "500")
        Add("Milk", "2", "c")
        Add("Sugar", "100")
        Dim Names As DomainUpDown = Window.Find(Form, "SPC_Cooking_Recipe_IngredientTXT")
        ' Item 0 is the "Ingredient Name" placeholder, so the ingredient added k-th sits at index
        ' k.
        Assert.Equal({"Ingredient Name", "Flour", "Milk", "Sugar"}, Names.Items.Cast(Of String))
        ' Select Flour, change its amount and apply.
        Names.SelectedIndex = 1
        ' Selecting an existing ingredient loads its amount and turns the add button into an apply
        ' button.
        Assert.Equal(500D, Box("SPC_Cooking_InitialVal").Value)
        Assert.Equal("Apply Changes", Window.Find(Form, "SPC_Cooking_Option_AddIngBTN").Text)
        User.Type(Box("SPC_Cooking_InitialVal"), "600")
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_AddIngBTN"))
        ' Select Sugar and delete it.
        Names.SelectedIndex = 3
        ' With an ingredient selected, the Reset button deletes it rather than clearing the
        ' fields.
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_ResetBTN"))
        Assert.Equal({"Ingredient Name", "Flour", "Milk"}, Names.Items.Cast(Of String))
        ' Neither the deleted nor a rejected duplicate leaves a gap: Salt is found where the list shows it.
        Dialogs.Answer(Form, "OK_Button")
        Add("flour", "50")
        ' Going back to the placeholder means the next Add creates an ingredient instead of
        ' editing the selected one.
        Names.SelectedIndex = 0
        Add("Salt", "5")
        ' Flour is 1, Milk is 2 and Salt is 3, with the amount 5 loaded from Salt.
        Names.SelectedIndex = 3
        Assert.Equal(5D, Box("SPC_Cooking_InitialVal").Value)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_ResetBTN"))
        ' Convert the amount being entered from g to kg.
        User.Type(Box("SPC_Cooking_InitialVal"), "250")
        ' The conversion only changes the amount being entered: picking kg turns 250 g into 0.25.
        ' Nothing is added, so the list below still holds only Flour and Milk.
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_ConvertBTN"))
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_ConvertBTN"))
        User.PickUnit(Form, "SPC_Cooking_InitialUnit", "kg")
        Assert.Equal(0.25D, Box("SPC_Cooking_InitialVal").Value)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        ' The list is the name, a blank line, then one line per ingredient: the amount with two
        ' decimals, the unit right after it, then the name. Flour shows 600 because of the applied
        ' edit.
        Assert.Equal("Pancakes" & vbCrLf & vbCrLf & "600.00g Flour" & vbCrLf & "2.00c Milk" & vbCrLf, List.Text)
    End Sub

    <Fact>
    Public Sub List_Scales_With_Servings_And_Scrolls()
        Recipe()
        Assert.Equal("Pancakes" & vbCrLf & vbCrLf & "500.00g Flour" & vbCrLf & "2.00c Milk" & vbCrLf, List.Text)
        ' Going from 4 to 10 servings scales every amount by 10 / 4 = 2.5, so 500 g becomes
        ' 1,250.00g (with a group separator) and 2 c becomes 5.00c. Clicking the box commits the
        ' typed value.
        User.Type(Box("SPC_Cooking_Ingred_ServeNUD"), "10")
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Ingred_ServeNUD"))
        Assert.Contains("1,250.00g Flour", List.Text)
        Assert.Contains("5.00c Milk", List.Text)
        ' A long list scrolls down and back up with the Nav arrows.
        For N = 1 To 12
            ' Each call steps back one stage, here from the list to the ingredient stage, so one
            ' more spice can be added. Twelve spices plus the two ingredients make the list taller
            ' than its panel.
            Form.SPC_Cooking_NextStage(True, True)
            Add("Spice " & N, "1")
            Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        Next
        ' The down arrow is the only CypherBTN label at X 203 among the panel's siblings. Single
        ' fails if none or several match.
        Dim Down = Window.Find(Form, "SPC_Cooking_IngredLST_Panel").Parent.Controls.OfType(Of Label).Where(Function(L) L.GetType.Name = "CypherBTN" And L.Location.X = 203).Single()
        Window.Click(Form, Down)
        ' One click scrolls the list up 13 pixels.
        Assert.Equal(-13, List.Top)
        ' Holding the button down keeps scrolling while messages are pumped, so after 500 ms the
        ' list has moved more than two steps.
        Form.Control_MouseDown(Down, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Window.Pump(500)
        Assert.True(List.Top < -26)
    End Sub

    <Fact>
    Public Sub Amounts_Follow_The_Separator_Setting()
        ' With the separator setting at 0, 1500 shows without a group separator, unlike 1,250.00
        ' in the scaling test. Finally restores the default settings even if an assertion fails.
        Registry.SetValue("HKEY_CURRENT_USER\Software\Pelronor\Unit Converter", "DS", 0)
        Try
            Details("Bread", "1")
            Add("Flour", "1500")
            Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
            Assert.Contains("1500.00g Flour", List.Text)
        Finally
            Window.ClearSettings()
        End Try
    End Sub

    <Fact>
    Public Sub Print_Draws_The_Recipe_Over_Its_Pages()
        Details("Pancakes", "4")
        ' Sixty ingredients are more than one page holds, so the print must go over several pages.
        For N = 1 To 60
            Add("Ingredient number " & N, "1")
        Next
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        ' The preview controller renders each page to an image instead of sending it to a printer.
        Dim Pages As New Printing.PreviewPrintController
        Form.Print_Recipe.PrintController = Pages
        Dialogs.Answer(Form, "OK")
        ' On the list stage the add button prints. The queued "OK" answers the dialog that comes
        ' before printing.
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_AddIngBTN"))
        Dim Printed = Pages.GetPreviewPageInfo()
        Assert.True(Printed.Length >= 2)
        For Each Page In Printed
            Using Picture As New Bitmap(Page.Image)
                ' Checks every fourth pixel in each direction and needs at least one with
                ' brightness under 0.5, so a blank page fails.
                Assert.True(Enumerable.Range(0, Picture.Height \ 4).Any(Function(Y) Enumerable.Range(0, Picture.Width \ 4).Any(Function(X) Picture.GetPixel(X * 4, Y * 4).GetBrightness < 0.5)))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Save_Writes_Text_Or_An_Encrypted_Epf()
        Recipe()
        Dim Text = IO.Path.Combine(Folder, "Pancakes.txt")
        Dialogs.Answer(Form, "Save", Text)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_SaveBTN"))
        ' A .txt file gets plain text: "No description..." when none was given, the unscaled list,
        ' and "Serves:" at the end with no trailing line break.
        Assert.Equal("Pancakes" & vbCrLf & vbCrLf & "No description..." & vbCrLf & vbCrLf & "500.00g Flour" & vbCrLf & "2.00c Milk" & vbCrLf & vbCrLf & "Serves: 4", IO.File.ReadAllText(Text))
        Dim Epf = IO.Path.Combine(Folder, "Pancakes.epf")
        Dialogs.Answer(Form, "Save", Epf)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_SaveBTN"))
        Dim Saved = IO.File.ReadAllText(Epf)
        ' An .epf file is an encrypted body followed by "_1000". The body is cut at the last
        ' underscore and decrypted with the private static password and salt read by reflection.
        Assert.EndsWith("_1000", Saved)
        Dim Pass = GetType(Converter.main).GetField("EPF_EncryptPASS_1000", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim Salt = GetType(Converter.main).GetField("EPF_EncryptSALT_1000", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim Xml = XDocument.Parse(Converter.UC20_Module.EF_Decrypt_1000(Saved.Remove(Saved.LastIndexOf("_")), Pass, Salt))
        Assert.Equal("RCP", Xml.Root.Element("Meta").Element("Type").Value)
        ' The file holds 125 for Flour although 500 g was entered for 4 servings, so quantities
        ' are stored per serving (500 / 4 = 125) alongside RCP_Serve.
        Assert.Equal({"Pancakes", "4", "Flour", "125", "g"}, {"RCP_Name", "RCP_Serve", "Ingred_Name_0", "Ingred_Qty_0", "Ingred_Unit_0"}.Select(Function(N) Xml.Root.Element("Spec_0").Element(N).Value))
        ' A file that cannot be written is reported.
        Dialogs.Answer(Form, "Save", IO.Path.Combine(Folder, "missing", "Pancakes.epf"))
        Dialogs.Answer(Form, "OK_Button", After:=1500)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Option_SaveBTN"))
        Assert.Contains("Error Code: #60 - Recipe Not Saved", Dialogs.Shown)
    End Sub

    <Fact>
    Public Sub Leaving_From_The_Details_Clears_The_Recipe()
        ' From the list, two steps back reach the details stage, where leaving through the
        ' selection button discards the recipe.
        Recipe()
        Form.SPC_Cooking_NextStage(True, True)
        Form.SPC_Cooking_NextStage(True, True)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_Selection_Stage"))
        ' The pump lets the switch back to the category area finish before its visibility is
        ' checked.
        Window.Pump(300)
        Assert.True(Window.Find(Form, "CG_Area").Visible)
        Window.Click(Form, Window.Find(Form, "SPC_Cooking"))
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        Window.Click(Form, Window.Find(Form, "SPC_Cooking_NextStageBTN"))
        ' After reopening, the recipe has the default name and no ingredients.
        Assert.Equal("Untitled Recipe" & vbCrLf & vbCrLf, List.Text)
    End Sub
End Class
