''' <summary>The Quick Convert panel: saving, listing, scrolling, opening and deleting slots.</summary>
<Collection("Window")>
Public Class QuickConvertTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test, but Window.Main returns the same
    ''' shown form each time.
    ''' </summary>
    Private ReadOnly Form As Converter.main = Window.Main()
    ''' <summary>
    ''' This path is relative to HKEY_CURRENT_USER; the Registry.SetValue and GetValue calls below
    ''' need the root name prefixed.
    ''' </summary>
    Private Const SlotKey As String = "Software\Pelronor\Unit Converter\Quick_Convert"

    ''' <summary>
    ''' Runs before each test: the key is deleted (False means no error if it is absent) and
    ''' recreated empty before Initiate_Selection is called; Dispose repeats this after the test.
    ''' </summary>
    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree(SlotKey, False)
        Registry.CurrentUser.CreateSubKey(SlotKey)
        Form.Initiate_Selection()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.CurrentUser.DeleteSubKeyTree(SlotKey, False)
        Registry.CurrentUser.CreateSubKey(SlotKey)
        Form.Initiate_Selection()
    End Sub

    ''' <summary>A saved slot as Save_QCSlot writes it, for the numbering rules.</summary>
    Private Shared Sub Saved(ByVal N As Integer, ByVal IntUnit As String, ByVal ConUnit As String)
        ' Each value name ends in the slot number, so N = 3 writes Int_Unit_3; the group and
        ' Den_Unit are always Mass and g.
        Dim Key = "HKEY_CURRENT_USER\" & SlotKey
        Registry.SetValue(Key, "Conversion_Group_" & N, "Mass")
        Registry.SetValue(Key, "Int_Unit_" & N, IntUnit)
        Registry.SetValue(Key, "Den_Unit_" & N, "g")
        Registry.SetValue(Key, "Con_Unit_" & N, ConUnit)
        ' A DWord reads back as an Integer, which is what the save test compares Intr_Convert_2
        ' against.
        Registry.SetValue(Key, "Intr_Convert_" & N, 0, RegistryValueKind.DWord)
        Registry.SetValue(Key, "Int_UnitSTR_" & N, IntUnit)
        Registry.SetValue(Key, "Con_UnitSTR_" & N, ConUnit)
        Using Thumb As New Bitmap(42, 32), Bytes As New IO.MemoryStream
            Thumb.Save(Bytes, Imaging.ImageFormat.Png)
            Registry.SetValue(Key, "Thumb_" & N, Bytes.ToArray, RegistryValueKind.Binary)
        End Using
    End Sub

    ''' <summary>
    ''' Label names carry a leading zero, so this fits one-digit N only: N = 1 finds QC_Slot01.
    ''' </summary>
    Private Function Slot(ByVal N As Integer) As Label
        Return Window.Find(Form, "QC_Slot0" & N)
    End Function

    ''' <summary>
    ''' Raises the arrow's own MouseClick event through the protected OnMouseClick, unlike
    ''' Window.Click, which calls the form's Control_MouseClick directly.
    ''' </summary>
    Private Sub Arrow(ByVal Name As String)
        Dim Click = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Click.Invoke(Window.Find(Form, Name), {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub Save_Stores_The_Pair_In_The_Next_Slot()
        ' Slot 1 is already taken, so the save must land in slot 2.
        Saved(1, "kg", "lb")
        Window.Click(Form, Window.Find(Form, "CG_Mass"))
        Dim SaveBTN = Window.Find(Form, "Option_QConBTN")
        Assert.Equal("Save", SaveBTN.Text)
        Window.Click(Form, SaveBTN)
        Dim Key = "HKEY_CURRENT_USER\" & SlotKey
        Assert.Equal({"Mass", "g", "oz", "g", "Grams", "Ounces"},
                     {"Conversion_Group_2", "Int_Unit_2", "Con_Unit_2", "Den_Unit_2", "Int_UnitSTR_2", "Con_UnitSTR_2"}.Select(Function(V) Registry.GetValue(Key, V, Nothing)))
        Assert.Equal(0, Registry.GetValue(Key, "Intr_Convert_2", Nothing))
        Using Thumb = Image.FromStream(New IO.MemoryStream(DirectCast(Registry.GetValue(Key, "Thumb_2", Nothing), Byte())))
            Assert.Equal(New Size(42, 32), Thumb.Size)
        End Using
        Assert.Equal("Delete", SaveBTN.Text)
    End Sub

    <Fact>
    Public Sub Panel_Lists_Saved_Slots_And_Opens_One()
        Saved(1, "kg", "lb")
        Form.Get_QCSlots(0)
        Assert.Equal("Convert kg to lb", Window.Tip(Form, Slot(1)))
        Assert.Equal("Empty Quick-Convert Slot", Window.Tip(Form, Slot(2)))
        Window.Click(Form, Slot(1))
        Assert.True(Window.Find(Form, "InitialVal").Visible)
        Assert.Equal({"kg", "lb"}, {Form.Int_Unit, Form.Con_Unit})
        Assert.Equal("Delete", Window.Find(Form, "Option_QConBTN").Text)
    End Sub

    <Fact>
    Public Sub Delete_Asks_And_Removes_The_Slot()
        Saved(1, "kg", "lb")
        Form.Get_QCSlots(0)
        ' Answer only starts a polling thread, so it has to be armed before the right-click; the
        ' modal confirmation would otherwise block that call.
        Dialogs.Answer(Form, "Cancel_Button")
        Form.Control_MouseClick(Slot(1), New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        Assert.Contains("Are you sure you want to delete this Quick-Convert Slot?", Dialogs.Shown)
        Assert.Equal("kg", Registry.GetValue("HKEY_CURRENT_USER\" & SlotKey, "Int_Unit_1", Nothing))
        Dialogs.Answer(Form, "OK_Button")
        Form.Control_MouseClick(Slot(1), New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        ' After OK the key has no values left at all.
        Assert.Empty(Registry.CurrentUser.OpenSubKey(SlotKey).GetValueNames)
        Assert.Equal("Empty Quick-Convert Slot", Window.Tip(Form, Slot(1)))
    End Sub

    <Fact>
    Public Sub A_Gap_Left_By_A_Deletion_Is_Skipped()
        Saved(1, "kg", "lb")
        Saved(3, "g", "oz")
        Form.Get_QCSlots(0)
        ' Slots 1 and 3 exist, and label 2 shows slot 3, so the labels follow the saved slots in
        ' order and skip the missing number.
        Assert.Equal("Convert g to oz", Window.Tip(Form, Slot(2)))
        Window.Click(Form, Slot(2))
        Assert.Equal({"g", "oz"}, {Form.Int_Unit, Form.Con_Unit})
    End Sub

    <Fact>
    Public Sub Arrows_Scroll_Past_Five_Slots()
        Dim Units = {"mg", "g", "kg", "tonne", "oz", "lb", "st"}
        For N = 1 To 7
            Saved(N, Units(N - 1), "g")
        Next
        Form.Get_QCSlots(0)
        Assert.Equal("Convert tonne to g", Window.Tip(Form, Slot(4)))
        ' Seven slots, five labels: after three Down presses label 5 shows st, the seventh and
        ' last entry. One Up brings it back to the sixth, lb, which the click below then opens.
        Arrow("QC_Arr_Dwn")
        Arrow("QC_Arr_Dwn")
        Arrow("QC_Arr_Dwn")
        Assert.Equal("Convert st to g", Window.Tip(Form, Slot(5)))
        Arrow("QC_Arr_Up")
        Assert.Equal("Convert lb to g", Window.Tip(Form, Slot(5)))
        Window.Click(Form, Slot(5))
        Assert.Equal("lb", Form.Int_Unit)
    End Sub
End Class
