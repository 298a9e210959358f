''' <summary>Converting between units of a group, with density, and BMI, on the running window.</summary>
<Collection("Window")>
Public Class ConversionTests
    Implements IDisposable

    ''' <summary>
    ''' Tests in the Window collection run one at a time, which they need because they drive the
    ''' same form and write the same registry key.
    ''' </summary>
    Private ReadOnly Form As Converter.main = Window.Main()
    ''' <summary>
    ''' The registry key the converter reads its settings from; tests write display settings and
    ''' default units here before the step that reads them.
    ''' </summary>
    Private Const RegSTR As String = "HKEY_CURRENT_USER\Software\Pelronor\Unit Converter"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts at the selection stage and
    ''' Dispose runs after it.
    ''' </summary>
    Public Sub New()
        Form.Initiate_Selection()
    End Sub

    ''' <summary>
    ''' Settings are cleared before the form returns to selection, so the next test starts on the
    ''' group defaults.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Window.ClearSettings()
        Form.Initiate_Selection()
    End Sub

    ''' <summary>
    ''' Units are picked before the value is typed, and Nothing keeps the group's default unit. The
    ''' result is the displayed text, so it carries the display settings, e.g. "4.942".
    ''' </summary>
    Private Function Convert(ByVal Group As String, ByVal Value As String, Optional ByVal IntUnit As String = Nothing, Optional ByVal ConUnit As String = Nothing) As String
        Window.Click(Form, Window.Find(Form, "CG_" & Group))
        If IntUnit IsNot Nothing Then User.PickUnit(Form, "InitialUnit", IntUnit)
        If ConUnit IsNot Nothing Then User.PickUnit(Form, "ConversionUnit", ConUnit)
        User.Type(Window.Find(Form, "InitialVal"), Value)
        Window.Click(Form, Window.Find(Form, "ConvertBTN"))
        Return Window.Find(Form, "ConversionVal").Text
    End Function

    <Fact>
    Public Sub Each_Group_Opens_With_Its_Default_Units()
        ' Each entry holds a group, its default initial unit and its default conversion unit,
        ' separated by spaces.
        For Each Group In {"Area ha ac", "Length cm in", "Mass g oz", "Temperature deg_c deg_f", "Volume l gal_uk"}
            Dim Part = Group.Split(" "c)
            Window.Click(Form, Window.Find(Form, "CG_" & Part(0)))
            Assert.True(Window.Find(Form, "InitialVal").Visible)
            Assert.Equal({Part(1), Part(2)}, {Form.Int_Unit, Form.Con_Unit})
            Form.Initiate_Selection()
        Next
        ' This is set after the loop, so the loop sees only the defaults; Area_Int then replaces
        ' the initial unit ha.
        Registry.SetValue(RegSTR, "Area_Int", "sq_m")
        Window.Click(Form, Window.Find(Form, "CG_Area"))
        Assert.Equal("sq_m", Form.Int_Unit)
    End Sub

    <Fact>
    Public Sub Typed_Value_Converts_With_The_Display_Settings()
        ' 2 ha is 4.942 ac and 100 °C is 212 °F, shown with three decimals and a degree sign for
        ' temperatures.
        Assert.Equal("4.942", Convert("Area", "2"))
        Form.Initiate_Selection()
        Assert.Equal("212.000°", Convert("Temperature", "100"))
    End Sub

    <Fact>
    Public Sub Display_Settings_Format_The_Result()
        ' DP sets the decimal places, DS the thousands separator and IN the input box's increment,
        ' as the asserts below show: 20000 ha gives 49421.1 with no separator.
        Registry.SetValue(RegSTR, "DP", 1)
        Registry.SetValue(RegSTR, "DS", 0)
        Registry.SetValue(RegSTR, "IN", 5)
        Assert.Equal("49421.1", Convert("Area", "20000"))
        Dim Box As NumericUpDown = Window.Find(Form, "InitialVal")
        Assert.Equal({1D, 5D}, {CDec(Box.DecimalPlaces), Box.Increment})
        Form.Initiate_Selection()
        Registry.SetValue(RegSTR, "DS", 1)
        Assert.Equal("49,421.1", Convert("Area", "20000"))
    End Sub

    <Fact>
    Public Sub Picked_Units_Convert()
        ' 2 kg is 2,000,000 mg, shown with the separator and three decimals.
        Assert.Equal("2,000,000.000", Convert("Mass", "2", "kg", "mg"))
        Assert.Equal({"kg", "mg"}, {Form.Int_Unit, Form.Con_Unit})
        Form.Initiate_Selection()
        ' Only the conversion unit is named, so the default initial unit l stays and 1 l gives
        ' 1.760 UK pints.
        Assert.Equal("1.760", Convert("Volume", "1", ConUnit:="pt_uk"))
        ' Imperial units by their exact metric definitions.
        For Each Case_ In {"Mass kg lb 2.205", "Mass tonne ton_short 1.102", "Length m in 39.370", "Area sq_m sq_yd 1.196", "Area sq_km sq_mi 0.386"}
            Dim Part = Case_.Split(" "c)
            Form.Initiate_Selection()
            ' Each case converts 1 of the first unit, e.g. 1 kg gives 2.205 lb.
            Assert.Equal(Part(3), Convert(Part(0), "1", Part(1), Part(2)))
        Next
    End Sub

    <Fact>
    Public Sub Temperature_Offsets()
        ' 212 °F is 100 °C, which is 373.150 K.
        Assert.Equal("373.150°", Convert("Temperature", "212", "deg_f", "deg_k"))
    End Sub

    <Fact>
    Public Sub Copy_Reset_And_Back_To_Selection()
        Assert.Equal("4.942", Convert("Area", "2"))
        Window.Click(Form, Window.Find(Form, "Option_CopyBTN"))
        Assert.Equal("4.942", Clipboard.GetText())
        ' Reset puts back the group defaults ha and ac after the initial unit was changed to a,
        ' and sets the input to 0.
        User.PickUnit(Form, "InitialUnit", "a")
        Window.Click(Form, Window.Find(Form, "Option_ResetBTN"))
        Assert.Equal({"ha", "ac"}, {Form.Int_Unit, Form.Con_Unit})
        Assert.Equal(0D, DirectCast(Window.Find(Form, "InitialVal"), NumericUpDown).Value)
        Window.Click(Form, Window.Find(Form, "Selection_Stage"))
        ' The Pump call comes before the visibility checks, so the switch back to selection has
        ' time to finish.
        Window.Pump(300)
        Assert.True(Window.Find(Form, "CG_Area").Visible)
        Assert.False(Window.Find(Form, "InitialVal").Visible)
    End Sub

    <Fact>
    Public Sub Density_Converts_Mass_To_Volume()
        Window.Click(Form, Window.Find(Form, "CG_Mass"))
        Dim Density = Window.Find(Form, "DensityBTN")
        ' While both units are masses the density button stays hidden; picking the volume unit l
        ' shows it.
        Assert.False(Density.Visible)
        User.PickUnit(Form, "ConversionUnit", "l")
        Assert.True(Density.Visible)
        User.Type(Window.Find(Form, "InitialVal"), "500")
        Window.Click(Form, Density)
        Assert.Equal("g", Form.Den_Unit)
        User.Type(Window.Find(Form, "InitialVal"), "2")
        Window.Click(Form, Window.Find(Form, "ConvertBTN"))
        ' The 0.25 depends on both inputs: the 500 typed before Density was clicked and the 2
        ' typed after it.
        Assert.Equal("0.25", Window.Find(Form, "ConversionVal").Text)
        ' Back to a unit of the same group: the density button goes.
        User.PickUnit(Form, "ConversionUnit", "kg")
        Assert.False(Density.Visible)
    End Sub

    <Fact>
    Public Sub BMI_Shows_Its_Class_And_Resets()
        Window.Click(Form, Window.Find(Form, "SPC_BMI"))
        User.Type(Window.Find(Form, "SPC_BMI_InitialVal"), "70")
        User.Type(Window.Find(Form, "SPC_BMI_InitialVal2"), "1.75")
        Window.Click(Form, Window.Find(Form, "SPC_BMI_ConvertBTN"))
        Dim Result = Window.Find(Form, "SPC_BMI_ConversionVal")
        ' 70 kg at 1.75 m gives 70 / 3.0625 = 22.857, shown as 22.9.
        Assert.Equal("BMI: 22.9 - Desirable", Result.Text)
        Window.Click(Form, Window.Find(Form, "SPC_BMI_Option_ResetBTN"))
        Assert.False(Result.Visible)
        Assert.Equal(0D, DirectCast(Window.Find(Form, "SPC_BMI_InitialVal"), NumericUpDown).Value)
        ' With no decimal places shown, the height still counts as 1.75 m.
        Registry.SetValue(RegSTR, "DP", 0)
        User.Type(Window.Find(Form, "SPC_BMI_InitialVal"), "70")
        User.Type(Window.Find(Form, "SPC_BMI_InitialVal2"), "1.75")
        Window.Click(Form, Window.Find(Form, "SPC_BMI_ConvertBTN"))
        Assert.Equal("BMI: 22.9 - Desirable", Result.Text)
    End Sub

    <Fact>
    Public Sub BMI_With_A_Value_At_Its_Minimum_Is_An_Error()
        Window.Click(Form, Window.Find(Form, "SPC_BMI"))
        Window.Click(Form, Window.Find(Form, "SPC_BMI_Option_ResetBTN"))
        User.Type(Window.Find(Form, "SPC_BMI_InitialVal"), "70")
        Window.Click(Form, Window.Find(Form, "SPC_BMI_ConvertBTN"))
        ' Reset puts both inputs at their minimum and only the weight is typed again, so the
        ' height is still at its minimum.
        Assert.Equal("Unexpected Error", Window.Find(Form, "SPC_BMI_ConversionVal").Text)
    End Sub
End Class
