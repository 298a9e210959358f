' Declares the state and controls of the unit converter's main form and sets them up in the
' constructor. Registry path strings point at per-user config and quick-convert slots and at
' machine-wide install folders. Controls are grouped into the general converter, the cooking
' recipe tool, the BMI tool, quick convert, printing, and one menu item per unit whose Tag carries
' the unit key. The constructor runs setup routines in a fixed order, then creates three Cypher
' controls by reflection from a DLL under CoreSTR, and finally sets the window title.
Imports System.ComponentModel, ErrorPanel
Imports Microsoft.Win32, System.Drawing.Printing, UC20_Module


Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Registry"
    Friend RegSTR As String = "HKEY_CURRENT_USER\Software\Pelronor\Unit Converter"
    ''' <summary>
    ''' Registry.GetValue falls back to the default only when the key exists but the value is
    ''' missing. If the HKLM Pelronor key itself is absent, it returns Nothing. These initializers
    ''' run before the constructor body.
    ''' </summary>
    Friend CoreSTR As String = If(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Nothing), "C:\Program Files\Pelronor\Launcher\")
    ''' <summary>
    ''' Unlike CoreSTR, the default is passed straight to GetValue with no If wrapper, so it follows
    ''' the rule described above for CoreSTR.
    ''' </summary>
    Dim InstallSTR As String = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "InstallSTR", "C:\Program Files\Pelronor\")
    ''' <summary>
    ''' Config_CUSTR and QC_SlotCUSTR are paths relative to HKEY_CURRENT_USER, for
    ''' Registry.CurrentUser calls. QC_SlotSTR is the same slot key written with the hive prefix
    ''' that Registry.GetValue/SetValue need.
    ''' </summary>
    Dim Config_CUSTR As String = "Software\Pelronor\Unit Converter\Config"
    Dim QC_SlotCUSTR As String = "Software\Pelronor\Unit Converter\Quick_Convert"
    Dim QC_SlotSTR As String = "HKEY_CURRENT_USER\Software\Pelronor\Unit Converter\Quick_Convert"

#End Region

#Region "Declarations and initial values"
    ''' <summary>
    ''' Int_Unit, Con_Unit and Bas_Unit start as Nothing, so any read before they are assigned must
    ''' allow for that.
    ''' </summary>
    Friend Int_Unit As String = Nothing
    Private WithEvents Selection_Stage As New Label
    Private WithEvents InitialVal As New NumericUpDown
    Private WithEvents InitialUnit As New Label
    Friend Con_Unit As String = Nothing
    Private WithEvents ConversionVal As New Label
    Private WithEvents ConversionUnit As New Label
    Friend Bas_Unit As String = Nothing
    Private Caller_Val As Integer = 1
    Private Den_Val As Double = 0.0
    Private Den_Bas As Double = 0.0
    Private DP_Int As Integer = 0 ' backspace key viewer on textbox
    Private DS_Boo As Boolean = False
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives its default value, so IN_Dec starts at 0, not a null.
    ''' </summary>
    Private IN_Dec As Decimal = Nothing
    Private WithEvents DensityBTN As New Label
    Private WithEvents ConvertBTN As New Label
    Private WithEvents Option_CopyBTN As New Web_Label
    Private WithEvents Option_ReseBTN As New Web_Label
    Private WithEvents Option_QConBTN As New Web_Label
#End Region

#Region "SPC - Cooking"
    ''' <summary>
    ''' The picture is 265 by 40 pixels at the form's top-left corner. StretchImage scales Image to
    ''' that box, with BackgroundImage drawn behind it.
    ''' </summary>
    Private WithEvents InstructionPic As New PictureBox With {
            .BackColor = Color.Gainsboro,
            .BackgroundImage = My.Resources.Selection_Stage,
            .Location = New System.Drawing.Point(0, 0),
            .Image = My.Resources.Selection_Stage_Normal,
            .Name = "InstructionPic",
            .Size = New System.Drawing.Size(265, 40),
            .Tag = "Global",
            .SizeMode = PictureBoxSizeMode.StretchImage
        }
    Private WithEvents Pelronor_BTN As New Label
    Dim SPC_Cooking_Stage As Integer = 0
    Dim SPC_Cooking_Recipe_NameSTR As String = "Untitled Recipe"
    WithEvents SPC_Cooking_Recipe_NameTXT As New TextBox
    Dim SPC_Cooking_Recipe_ServeINT As Integer = 0
    Dim SPC_Cooking_Recipe_Desc As String = "Enter Recipe Description"
    ''' <summary>
    ''' Declared with no type, so it is an Object and is accessed late-bound. The constructor
    ''' replaces it with a CypherBTN instance created by reflection.
    ''' </summary>
    Dim SPC_Cooking_Recipe_DescBTN = New Object()
    WithEvents SPC_Cooking_Recipe_DescTXT As New TextBox
    WithEvents SPC_Cooking_Recipe_ServeLB As New Label
    WithEvents SPC_Cooking_Recipe_ServeNUD As New NumericUpDown
    Dim SPC_Cooking_IngredIndx As Integer = 0
    ''' <summary>
    ''' A bound of 150 gives each array 151 slots, indices 0 to 150. The quantity, unit and name
    ''' arrays share that bound, so one index can address all three.
    ''' </summary>
    Dim SPC_Cooking_IngredQuan(150) As Double
    Dim SPC_Cooking_IngredUnit(150) As String
    Dim SPC_Cooking_IngredName(150) As String
    WithEvents SPC_Cooking_IngredLST As New Label
    WithEvents SPC_Cooking_IngredLST_Panel As New Panel
    WithEvents SPC_Cooking_Ingred_ServeLB As New Label
    WithEvents SPC_Cooking_Ingred_ServeNUD As New NumericUpDown
    WithEvents SPC_Cooking_IngredientTXT As New UC25_Domain
    WithEvents SPC_Cooking_Selection_Stage As New Label
    WithEvents SPC_Cooking_SelectionMenu As New ContextMenu
    WithEvents SPC_Cooking_StageMI As New MenuItem
    WithEvents SPC_Cooking_BackMI As New MenuItem
    WithEvents SPC_Cooking_InitialVal As New NumericUpDown
    WithEvents SPC_Cooking_InitialUnit As New Label
    WithEvents SPC_Cooking_NextStageBTN As New Label
    WithEvents SPC_Cooking_ConvertBTN As New Label
    WithEvents SPC_Cooking_Option_PrintBTN As New Web_Label
    WithEvents SPC_Cooking_Option_AddIngBTN As New Web_Label
    WithEvents SPC_Cooking_Option_ReseBTN As New Web_Label
    WithEvents SPC_Cooking_Option_SaveBTN As New Web_Label
    WithEvents SPC_Cooking_Option_ConvertBTN As New Web_Label
    WithEvents SPC_Cooking_Blank_1 As New Control
    ''' <summary>
    ''' Both start as plain Objects and are replaced in the constructor by separate CypherBTN
    ''' instances.
    ''' </summary>
    Dim SPC_Cooking_Nav_Up = New Object()
    Dim SPC_Cooking_Nav_Dw = New Object()

#End Region

#Region "SPC - BMI"
    WithEvents SPC_BMI_Selection_Stage As New Label
    WithEvents SPC_BMI_InitialVal As New NumericUpDown
    WithEvents SPC_BMI_InitialUnit As New Label
    WithEvents SPC_BMI_InitialVal2 As New NumericUpDown
    WithEvents SPC_BMI_InitialUnit2 As New Label
    WithEvents SPC_BMI_ConversionVal As New Label
    WithEvents SPC_BMI_ConvertBTN As New Label
    WithEvents SPC_BMI_Option_CopyBTN As New Web_Label
    WithEvents SPC_BMI_Option_ReseBTN As New Web_Label
    WithEvents SPC_BMI_Option_QConBTN As New Web_Label


#End Region

#Region "Converted Gadgets"
    ''' <summary>
    ''' With As New in a multi-name Dim, each of the five names gets its own Web_Label instance, not
    ''' a shared one.
    ''' </summary>
    WithEvents CG_Area, CG_Length, CG_Mass, CG_Temperature, CG_Volume As New Web_Label
#End Region

#Region "Conversion Unit"
    ''' <summary>
    ''' Starts empty. The Dictionary indexer throws KeyNotFoundException for a missing key, so a
    ''' unit key must be added before it is looked up.
    ''' </summary>
    Dim UC20CA As New Dictionary(Of String, Double)
#End Region

#Region "Control Move"
    ''' <summary>
    ''' This is a Windows Forms Timer, since the constructor hooks its Tick event. It starts
    ''' disabled, and its 1 ms interval is limited in practice by the system timer resolution.
    ''' </summary>
    WithEvents GlobalTimer As New Timer With {.Enabled = False, .Interval = 1}
    WithEvents GlobalToolTip As New ToolTip
    ''' <summary>
    ''' Prebuilt mouse arguments (button, one click, x 0, y 0, wheel delta 0) let code call a mouse
    ''' handler directly, as if clicked at the control's origin.
    ''' </summary>
    Dim EMU_MouseClick_LFT As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
    Dim EMU_MouseClick_RHT As New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)
#End Region

#Region "UC22"
    ''' <summary>
    ''' A bound of 3 gives four slots, indices 0 to 3.
    ''' </summary>
    Dim WebLNK(3) As String
    Public WithEvents Conversion_Menu As New ContextMenu
    Public WithEvents Launcher_Menu As New ContextMenu
    Dim WithEvents HelpCentreMI As New MenuItem
    Dim WithEvents ConfigUtilityMI As New MenuItem
    Dim WithEvents LauncherMI As New MenuItem
    Dim WithEvents EFbMI As New MenuItem
    Dim WithEvents ETMI As New MenuItem
    Dim WithEvents EOSMI As New MenuItem
    Dim WithEvents EOPMI As New MenuItem
#End Region

#Region "Quick Convert"
    ''' <summary>
    ''' Forms timers start disabled, so this 1000 ms tick and the 150 ms Nav_Timer run only once
    ''' something enables them.
    ''' </summary>
    Protected Friend WithEvents QC_Scroll_Timer As New Timer With {.Interval = 1000}
    ''' <summary>
    ''' Each name in this Dim gets its own QC_ArrBTN instance, and the same holds for the five
    ''' QC_Slot labels below.
    ''' </summary>
    Dim QC_Arr_Up, QC_Arr_Dwn As New QC_ArrBTN
    Protected Friend WithEvents Nav_Timer As New Timer With {.Interval = 150}
    Dim Nav_Dir As Integer = 0
    Dim currentINDX As Integer = 0
    Dim WithEvents QC_Slot01, QC_Slot02, QC_Slot03, QC_Slot04, QC_Slot05 As New Web_Label
    Dim QC_Panel As New Panel
#End Region

#Region "Printing"
    Public WithEvents Print_Recipe As New PrintDocument
    ''' <summary>
    ''' Field initializers run in declaration order, so Print_Recipe already exists when it is
    ''' assigned as Document here. UseEXDialog selects the newer-style print dialog.
    ''' </summary>
    Public WithEvents Print_RecipeDialog As New PrintDialog() With {
            .UseEXDialog = True,
            .Document = Print_Recipe
        }
#End Region

#Region "Selection Gadget"
    ''' <summary>
    ''' A 200 by 1 pixel dark-gray line at (34,136), drawn as a separator.
    ''' </summary>
    Dim WithEvents Selection_Separator As New Control With {
            .BackColor = Color.DarkGray,
            .Location = New System.Drawing.Point(34, 136),
            .Name = "Selection_Separator",
            .Size = New System.Drawing.Size(200, 1),
            .Tag = "Selection"
        }
    WithEvents SPC_Cooking, SPC_Currency, SPC_BMI As New Web_Label
    ''' <summary>
    ''' Each unit item keeps a short unit key in Tag (for example "sq_cm") and the label text in
    ''' Text. The text starts with two spaces.
    ''' </summary>
    Dim WithEvents sq_cm_menuitem As New MenuItem With {.Name = "sq_cm_menuitem", .Tag = "sq_cm", .Text = "  Sq. Centimetre (cm²)"}
    Dim WithEvents sq_m_menuitem As New MenuItem With {.Name = "sq_m_menuitem", .Tag = "sq_m", .Text = "  Sq. Metre (m²)"}
    Dim WithEvents sq_km_menuitem As New MenuItem With {.Name = "sq_km_menuitem", .Tag = "sq_km", .Text = "  Sq. Kilometre (km²)"}
    Dim WithEvents a_menuitem As New MenuItem With {.Name = "a_menuitem", .Tag = "a", .Text = "  Are (a)"}
    Dim WithEvents ha_menuitem As New MenuItem With {.Name = "ha_menuitem", .Tag = "ha", .Text = "  Hectare (ha)"}
    Dim WithEvents sq_in_menuitem As New MenuItem With {.Name = "sq_in_menuitem", .Tag = "sq_in", .Text = "  Sq. Inch (in²)"}
    Dim WithEvents sq_ft_menuitem As New MenuItem With {.Name = "sq_ft_menuitem", .Tag = "sq_ft", .Text = "  Sq. Foot (ft²)"}
    Dim WithEvents sq_yd_menuitem As New MenuItem With {.Name = "sq_yd_menuitem", .Tag = "sq_yd", .Text = "  Sq. Yard (yd²)"}
    Dim WithEvents sq_mi_menuitem As New MenuItem With {.Name = "sq_mi_menuitem", .Tag = "sq_mi", .Text = "  Sq. Mile (mi²)"}
    Dim WithEvents ac_menuitem As New MenuItem With {.Name = "ac_menuitem", .Tag = "ac", .Text = "  Acre (ac)"}
    Dim WithEvents mm_menuitem As New MenuItem With {.Name = "mm_menuitem", .Tag = "mm", .Text = "  Millimetre (mm)"}
    Dim WithEvents cm_menuitem As New MenuItem With {.Name = "cm_menuitem", .Tag = "cm", .Text = "  Centimetre (cm)"}
    Dim WithEvents m_menuitem As New MenuItem With {.Name = "m_menuitem", .Tag = "m", .Text = "  Metre (m)"}
    Dim WithEvents km_menuitem As New MenuItem With {.Name = "km_menuitem", .Tag = "km", .Text = "  Kilometre (km)"}
    Dim WithEvents in_menuitem As New MenuItem With {.Name = "in_menuitem", .Tag = "in", .Text = "  Inch (in)"}
    Dim WithEvents ft_menuitem As New MenuItem With {.Name = "ft_menuitem", .Tag = "ft", .Text = "  Foot (ft)"}
    Dim WithEvents yd_menuitem As New MenuItem With {.Name = "yd_menuitem", .Tag = "yd", .Text = "  Yard (yd)"}
    Dim WithEvents mi_menuitem As New MenuItem With {.Name = "mi_menuitem", .Tag = "mi", .Text = "  Mile (mi)"}
    Dim WithEvents mg_menuitem As New MenuItem With {.Name = "mg_menuitem", .Tag = "mg", .Text = "  Milligram (mg)"}
    Dim WithEvents g_menuitem As New MenuItem With {.Name = "g_menuitem", .Tag = "g", .Text = "  Gram (g)"}
    Dim WithEvents kg_menuitem As New MenuItem With {.Name = "kg_menuitem", .Tag = "kg", .Text = "  Kilogram (kg)"}
    Dim WithEvents tonne_menuitem As New MenuItem With {.Name = "tonne_menuitem", .Tag = "tonne", .Text = "  Tonne (metric ton)"}
    Dim WithEvents oz_menuitem As New MenuItem With {.Name = "oz_menuitem", .Tag = "oz", .Text = "  Ounce (oz)"}
    Dim WithEvents lb_menuitem As New MenuItem With {.Name = "lb_menuitem", .Tag = "lb", .Text = "  Pound (lb)"}
    Dim WithEvents st_menuitem As New MenuItem With {.Name = "st_menuitem", .Tag = "st", .Text = "  Stone (st)"}
    ''' <summary>
    ''' The field names and the Name property differ for these items and the temperature items:
    ''' short_ton_menuitem has Name "ton_short_menuitem". A lookup by Name must use the Name string,
    ''' not the field name.
    ''' </summary>
    Dim WithEvents short_ton_menuitem As New MenuItem With {.Name = "ton_short_menuitem", .Tag = "ton_short", .Text = "  Ton - US (short)"}
    Dim WithEvents long_ton_menuitem As New MenuItem With {.Name = "ton_long_menuitem", .Tag = "ton_long", .Text = "  Ton - UK (long)"}
    Dim WithEvents c_menuitem As New MenuItem With {.Name = "deg_c_menuitem", .Tag = "deg_c", .Text = "  Celsius / Centigrade (C)"}
    Dim WithEvents f_menuitem As New MenuItem With {.Name = "deg_f_menuitem", .Tag = "deg_f", .Text = "  Fahrenheit (F)"}
    Dim WithEvents k_menuitem As New MenuItem With {.Name = "deg_k_menuitem", .Tag = "deg_k", .Text = "  Kelvin (K)"}
    Dim WithEvents ml_menuitem As New MenuItem With {.Name = "ml_menuitem", .Tag = "ml", .Text = "  Millilitre (ml)"}
    Dim WithEvents l_menuitem As New MenuItem With {.Name = "l_menuitem", .Tag = "l", .Text = "  Litre (l)"}
    Dim WithEvents tsp_menuitem As New MenuItem With {.Name = "tsp_menuitem", .Tag = "tsp", .Text = "  Teaspoon (tsp)"}
    Dim WithEvents tbsp_menuitem As New MenuItem With {.Name = "tbsp_menuitem", .Tag = "tbsp", .Text = "  Tablespoon (tbsp)"}
    ''' <summary>
    ''' The field c_menuitem is Celsius (Name "deg_c_menuitem"), while this cup item's Name is
    ''' "c_menuitem" and its Tag is "c". Matching on Name "c_menuitem" finds the cup, not Celsius.
    ''' </summary>
    Dim WithEvents cup_menuitem As New MenuItem With {.Name = "c_menuitem", .Tag = "c", .Text = "  Cup (c)"}
    Dim WithEvents fl_oz_uk_menuitem As New MenuItem With {.Name = "fl_oz_uk_menuitem", .Tag = "fl_oz_uk", .Text = "  Fluid Ounce - UK (fl. oz)"}
    Dim WithEvents fl_oz_us_menuitem As New MenuItem With {.Name = "fl_oz_us_menuitem", .Tag = "fl_oz_us", .Text = "  Fluid Ounce - US (fl. oz)"}
    Dim WithEvents pt_uk_menuitem As New MenuItem With {.Name = "pt_uk_menuitem", .Tag = "pt_uk", .Text = "  Pint - UK (pt)"}
    Dim WithEvents pt_us_menuitem As New MenuItem With {.Name = "pt_us_menuitem", .Tag = "pt_us", .Text = "  Pint - US (pt)"}
    Dim WithEvents qt_uk_menuitem As New MenuItem With {.Name = "qt_uk_menuitem", .Tag = "qt_uk", .Text = "  Quart - UK (qt)"}
    Dim WithEvents qt_us_menuitem As New MenuItem With {.Name = "qt_us_menuitem", .Tag = "qt_us", .Text = "  Quart - US (qt)"}
    Dim WithEvents gal_uk_menuitem As New MenuItem With {.Name = "gal_uk_menuitem", .Tag = "gal_uk", .Text = "  Gallon - UK (gal)"}
    Dim WithEvents gal_us_menuitem As New MenuItem With {.Name = "gal_us_menuitem", .Tag = "gal_us", .Text = "  Gallon - US (gal)"}
#End Region


    ''' <summary>
    ''' Field initializers, including the registry reads above, have already run when this body
    ''' starts. A failure in any step before the Try block stops the form from being created.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Call Critical_ComponentSearch()                                                     'search for critical components

        'Add any initialization after the InitializeComponent() call.
        'Load extra references
        Registry.CurrentUser.CreateSubKey("Software\Pelronor\Unit Converter\Quick_Convert").Close()  'create a subkey for first run
        Call Load_Conversion()                                                              'call all unit value
        Call Initiate_Global()                                                              'initiate core conversion parameter
        Call Initiate_Selection()                                                           'call selection gadget

        ' GlobalTimer is also declared WithEvents. This AddHandler attaches the Tick handler,
        ' which runs only after the timer is enabled.
        AddHandler GlobalTimer.Tick, AddressOf GlobalTimer_Elapsed                          'child of control move timer
        AddHandler Me.KeyDown, AddressOf main_KeyDown                                       'key inputs

        ' LoadFrom sits outside any Try, so a missing or unloadable Cypher.dll throws here and the
        ' form is never created.
        Dim asmReader As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(CoreSTR & "\Cypher.dll")
        ' Assembly.GetType returns Nothing rather than throwing when the type name is not found.
        ' In that case the InvokeMember calls below throw.
        Dim cypherType As Type = asmReader.GetType("Cypher.Pelronor.Controls.CypherBTN")
        'first
        SPC_Cooking_Recipe_DescBTN = cypherType.InvokeMember("New()", Reflection.BindingFlags.CreateInstance, Type.DefaultBinder, "", New Object() {})
        'navigations
        SPC_Cooking_Nav_Up = cypherType.InvokeMember("New()", Reflection.BindingFlags.CreateInstance, Type.DefaultBinder, "", New Object() {})
        SPC_Cooking_Nav_Dw = cypherType.InvokeMember("New()", Reflection.BindingFlags.CreateInstance, Type.DefaultBinder, "", New Object() {})

        'fixing the icon backguard problem when using dialogs and messageBox
        Try
            ' GetField returns Nothing if Form has no private static field named defaultIcon.
            ' SetValue then throws, the empty Catch swallows it, and loading continues. When it
            ' succeeds, dialogs that fall back to Form's default icon show this form's icon.
            Dim _fieldInfo As Reflection.FieldInfo = GetType(Form).GetField("defaultIcon", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
            _fieldInfo.SetValue(Nothing, Me.Icon)
        Catch ex As Exception
        End Try

        ' Substring(0, 3) keeps the first three characters of ProductVersion. A single-digit major
        ' and minor part give "v" plus "major.minor", a two-digit major leaves a trailing dot, and
        ' a string shorter than three characters throws ArgumentOutOfRangeException.
        Me.Text = Me.ProductName & " v" & Me.ProductVersion.Substring(0, 3)
    End Sub


End Class
