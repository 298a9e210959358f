Imports Microsoft.Win32

Partial Public Class main
#Region "Globals"
#Region "Registry"
#End Region
#Region "Settings"
#End Region
#Region "Conversion Result"
#Region "Unit Conversions / Conversion Factors"

    ''' <summary>
    ''' Rebuilds Conversion_Menu for one group and sets Bas_Unit, Int_Unit and Con_Unit. UC20CA must
    ''' be assigned before the first call, because it is not created here. An unmatched group string
    ''' leaves the menu empty and the unit fields unchanged. Repeated calls never add a factor
    ''' twice.
    ''' </summary>
    Public Sub UC20CA_Initiate(ConversionGroupSTR As String)

        ' The designer menu items are reused on every call, so the previous group's entries are
        ' cleared before this group's items are added.
        Conversion_Menu.MenuItems.Clear()
        ' Every ContainsKey and Add below acts on UC20CA, which keeps its entries between calls.
        ' Keys from all groups share this one table and are kept apart by their base-unit prefix,
        ' so "mg-g" and "ml-l" can sit side by side. Each value is how many base units make one of
        ' the named unit. For example, "mm-in" is 25.4 because one inch is 25.4 mm.
        With UC20CA
            ' The group string is compared against five fixed names in turn, and only the matching
            ' branch runs. Each branch sets Bas_Unit, then the two displayed units, then fills the
            ' factors, then builds the menu.
            If ConversionGroupSTR = "Area" Then 'Area - Units
                ' Every area key begins with this base unit, so all the factors below count square
                ' centimetres.
                Bas_Unit = "sq_cm"
                ' Registry.GetValue returns the default only when the value is missing under an
                ' existing key. It returns Nothing when the key itself does not exist.
                Int_Unit = Registry.GetValue(RegSTR, "Area_Int", "ha")
                ' Con_Unit is read from its own value under RegSTR in the same way, falling back
                ' to ac. Area has no Caller_Val case, so both units are reloaded from the registry
                ' whenever this branch runs.
                Con_Unit = Registry.GetValue(RegSTR, "Area_Con", "ac")
                ' Only the first key is checked, so all area keys must be added together here. Any
                ' one of them already present on its own would make Add throw.
                If Not .ContainsKey("sq_cm-sq_cm") Then
                    ' The identity entry is the one the guard above tests, so its presence marks
                    ' the whole area set as loaded.
                    .Add("sq_cm-sq_cm", 1)
                    ' 1 sq_m = 100 cm x 100 cm = 10000 sq_cm.
                    .Add("sq_cm-sq_m", 10000)
                    ' 1 sq_km = 100000 cm x 100000 cm = 10^10 sq_cm.
                    .Add("sq_cm-sq_km", 10000000000)
                    .Add("sq_cm-a", 1000000)
                    ' 1 a = 100 sq_m = 10^6 sq_cm. 1 ha = 100 m x 100 m = 10^8 sq_cm.
                    .Add("sq_cm-ha", 100000000)
                    ' The imperial area factors are squares of the exact inch-based lengths. 2.54
                    ' cm squared gives 6.4516.
                    .Add("sq_cm-sq_in", 6.4516)
                    ' 30.48 cm per foot, squared: 30.48 x 30.48 = 929.0304.
                    .Add("sq_cm-sq_ft", 929.0304)
                    ' 91.44 cm per yard, squared: 91.44 x 91.44 = 8361.2736.
                    .Add("sq_cm-sq_yd", 8361.2736)
                    ' 160934.4 cm per mile, squared, gives 25899881103.36.
                    .Add("sq_cm-sq_mi", 25899881103.36)
                    ' One acre is 43560 sq_ft, and 43560 x 929.0304 = 40468564.224.
                    .Add("sq_cm-ac", 40468564.224)
                End If
                ' Disabled items serve as headings and "-" items render as separators. The order
                ' here is the order shown in the menu.
                Conversion_Menu.MenuItems.AddRange(New MenuItem() _
                {New MenuItem With {.Text = "Area / Square Measure", .Enabled = False},
                New MenuItem With {.Text = "Metric", .Enabled = False},
                New MenuItem With {.Text = "-"},
                sq_cm_menuitem,
                sq_m_menuitem,
                sq_km_menuitem,
                a_menuitem,
                ha_menuitem,
                New MenuItem With {.Text = " Imperial", .Enabled = False},
                New MenuItem With {.Text = "-"},
                sq_in_menuitem,
                sq_ft_menuitem,
                sq_yd_menuitem,
                sq_mi_menuitem,
                ac_menuitem})

            ElseIf ConversionGroupSTR = "Length" Then  'Length - Units
                ' Length factors count millimetres, so every key in this branch starts with "mm-".
                Bas_Unit = "mm"
                ' With Caller_Val 7 the current Int_Unit and Con_Unit are kept instead of being
                ' reset from the registry.
                If Caller_Val = 7 Then
                    'dont update
                Else
                    ' Int_Unit is read from the registry, defaulting to cm, only when Caller_Val
                    ' is not 7.
                    Int_Unit = Registry.GetValue(RegSTR, "Length_Int", "cm")
                End If
                ' The same Caller_Val test guards Con_Unit separately. With 7, neither unit
                ' changes, so whatever was set before this call stays in place.
                If Caller_Val = 7 Then
                    'dont update
                Else
                    Con_Unit = Registry.GetValue(RegSTR, "Length_Con", "in")
                End If
                ' The outer test skips the block once the identity key exists. Inside it, each key
                ' has its own guard, so a table that already holds some length keys but not others
                ' is filled in without Add throwing on a duplicate.
                If Not .ContainsKey("mm-mm") Then
                    If Not .ContainsKey("mm-mm") Then
                        .Add("mm-mm", 1)
                    End If
                    If Not .ContainsKey("mm-cm") Then
                        ' 1 cm = 10 mm, 1 m = 1000 mm, 1 km = 10^6 mm.
                        .Add("mm-cm", 10)
                    End If
                    If Not .ContainsKey("mm-m") Then
                        .Add("mm-m", 1000)
                    End If
                    If Not .ContainsKey("mm-km") Then
                        .Add("mm-km", 1000000)
                    End If
                    If Not .ContainsKey("mm-in") Then
                        ' The inch is exactly 25.4 mm, and the other imperial lengths below are
                        ' built from it.
                        .Add("mm-in", 25.4)
                    End If
                    If Not .ContainsKey("mm-ft") Then
                        ' 12 in x 25.4 = 304.8 mm.
                        .Add("mm-ft", 304.8)
                    End If
                    If Not .ContainsKey("mm-yd") Then
                        ' 3 ft x 304.8 = 914.4 mm.
                        .Add("mm-yd", 914.4)
                    End If
                    If Not .ContainsKey("mm-mi") Then
                        ' 5280 ft x 304.8 = 1609344 mm.
                        .Add("mm-mi", 1609344)
                    End If
                End If
                ' The length menu follows the area layout: a disabled title, then Metric and
                ' Imperial headings, each followed by a separator and then its unit items in the
                ' order listed.
                Conversion_Menu.MenuItems.AddRange(New MenuItem() _
                {New MenuItem With {.Text = "Length / Linear Measure", .Enabled = False},
                New MenuItem With {.Text = "Metric", .Enabled = False},
                New MenuItem With {.Text = "-"},
                mm_menuitem,
                cm_menuitem,
                m_menuitem,
                km_menuitem,
                New MenuItem With {.Text = " Imperial", .Enabled = False},
                New MenuItem With {.Text = "-"},
                in_menuitem,
                ft_menuitem,
                yd_menuitem,
                mi_menuitem})

            ElseIf ConversionGroupSTR = "Mass" Then 'Mass - Units
                ' Mass factors count milligrams. This branch also loads the ml volume factors,
                ' which carry their own base prefix.
                Bas_Unit = "mg"
                ' With Caller_Val 6 the current units are kept, and the volume factors and the
                ' volume menu below are left out.
                If Caller_Val = 6 Then
                    'dont update
                Else
                    ' The value is reloaded from the registry, defaulting to g, only when
                    ' Caller_Val is not 6.
                    Int_Unit = Registry.GetValue(RegSTR, "Mass_Int", "g")
                End If
                If Caller_Val = 6 Then
                    'dont update
                Else
                    ' Con_Unit defaults to oz. With Caller_Val 6, both Int_Unit and Con_Unit keep
                    ' their earlier values.
                    Con_Unit = Registry.GetValue(RegSTR, "Mass_Con", "oz")
                End If
                ' Runs while either set is missing, so the ml entries that an earlier call with
                ' Caller_Val 6 left out are added later.
                If Not .ContainsKey("mg-mg") Or Not .ContainsKey("ml-ml") Then
                    ' Each mass key is guarded because the Volume branch adds the same mg keys and
                    ' may have run first.
                    If Not .ContainsKey("mg-mg") Then
                        .Add("mg-mg", 1)
                    End If
                    If Not .ContainsKey("mg-g") Then
                        .Add("mg-g", 1000)
                    End If
                    If Not .ContainsKey("mg-kg") Then
                        .Add("mg-kg", 1000000)
                    End If
                    If Not .ContainsKey("mg-tonne") Then
                        ' 1 tonne = 1000 kg = 10^9 mg.
                        .Add("mg-tonne", 1000000000)
                    End If
                    If Not .ContainsKey("mg-oz") Then
                        ' The ounce is one sixteenth of the pound: 453592.37 / 16 = 28349.523125.
                        .Add("mg-oz", 28349.523125)
                    End If
                    If Not .ContainsKey("mg-lb") Then
                        ' One pound is exactly 453592.37 mg, and the larger imperial masses below
                        ' are whole multiples of it.
                        .Add("mg-lb", 453592.37)
                    End If
                    If Not .ContainsKey("mg-ton_short") Then
                        ' A short ton is 2000 lb: 2000 x 453592.37 = 907184740.
                        .Add("mg-ton_short", 907184740)
                    End If
                    If Not .ContainsKey("mg-ton_long") Then
                        ' A long ton is 2240 lb: 2240 x 453592.37 = 1016046908.8.
                        .Add("mg-ton_long", 1016046908.8)
                    End If
                    If Not .ContainsKey("mg-st") Then
                        ' A stone is 14 lb: 14 x 453592.37 = 6350293.18.
                        .Add("mg-st", 6350293.18)
                    End If
                    ' This test is made on each call. With Caller_Val 6 the whole ml section is
                    ' skipped, while the mg keys above are still added.
                    If Not (Caller_Val = 6) Then
                        If Not .ContainsKey("ml-ml") Then
                            .Add("ml-ml", 1)
                        End If
                        If Not .ContainsKey("ml-l") Then
                            .Add("ml-l", 1000)
                        End If
                        If Not .ContainsKey("ml-tsp") Then
                            ' tsp, tbsp and cup use the rounded metric measures of 5, 15 and 240
                            ' ml rather than values derived from a gallon.
                            .Add("ml-tsp", 5)
                        End If
                        If Not .ContainsKey("ml-tbsp") Then
                            .Add("ml-tbsp", 15)
                        End If
                        If Not .ContainsKey("ml-c") Then
                            .Add("ml-c", 240)
                        End If
                        If Not .ContainsKey("ml-fl_oz_uk") Then
                            ' The UK factors hang together as gal_uk = 4 x qt_uk: 4 x 1136.52297 =
                            ' 4546.09188.
                            .Add("ml-fl_oz_uk", 28.4130742)
                        End If
                        If Not .ContainsKey("ml-fl_oz_us") Then
                            ' The US factors agree with one another: 8 x pt_us = 4 x qt_us =
                            ' 3785.411784, which is gal_us.
                            .Add("ml-fl_oz_us", 29.5735296)
                        End If
                        If Not .ContainsKey("ml-pt_uk") Then
                            .Add("ml-pt_uk", 568.26125)
                        End If
                        If Not .ContainsKey("ml-pt_us") Then
                            .Add("ml-pt_us", 473.176473)
                        End If
                        If Not .ContainsKey("ml-qt_uk") Then
                            .Add("ml-qt_uk", 1136.52297)
                        End If
                        If Not .ContainsKey("ml-qt_us") Then
                            .Add("ml-qt_us", 946.352946)
                        End If
                        If Not .ContainsKey("ml-gal_uk") Then
                            .Add("ml-gal_uk", 4546.09188)
                        End If
                        If Not .ContainsKey("ml-gal_us") Then
                            .Add("ml-gal_us", 3785.411784)
                        End If
                    End If
                End If
                ' The mass section is added on every Mass call, whatever Caller_Val is.
                Conversion_Menu.MenuItems.AddRange(New MenuItem() _
                {New MenuItem With {.Text = "Mass / Weight", .Enabled = False},
                New MenuItem With {.Text = " Metric", .Enabled = False},
                New MenuItem With {.Text = "-"},
                mg_menuitem,
                g_menuitem,
                kg_menuitem,
                tonne_menuitem,
                New MenuItem With {.Text = " Imperial", .Enabled = False},
                New MenuItem With {.Text = "-"},
                oz_menuitem,
                lb_menuitem,
                st_menuitem,
                long_ton_menuitem,
                short_ton_menuitem})
                ' With Caller_Val 6, the menu ends after the mass section. Otherwise the volume
                ' section is appended below it, in line with the ml keys loaded above.
                If Caller_Val = 6 Then
                    'dont update
                Else
                    ' The empty disabled item leaves a blank row between the mass and volume
                    ' sections.
                    Conversion_Menu.MenuItems.AddRange(New MenuItem() _
                    {New MenuItem With {.Text = "", .Enabled = False},
                    New MenuItem With {.Text = "Volume / Capacity", .Enabled = False},
                    New MenuItem With {.Text = " Metric", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    ml_menuitem,
                    l_menuitem,
                    New MenuItem With {.Text = " Imperial", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    tsp_menuitem,
                    tbsp_menuitem,
                    cup_menuitem,
                    fl_oz_uk_menuitem,
                    fl_oz_us_menuitem,
                    pt_uk_menuitem,
                    pt_us_menuitem,
                    qt_uk_menuitem,
                    qt_us_menuitem,
                    gal_uk_menuitem,
                    gal_us_menuitem})
                End If

            ElseIf ConversionGroupSTR = "Temperature" Then 'Temperature - Units
                ' Temperature keys start with deg_c. Here the base unit and the default Int_Unit
                ' are the same unit.
                Bas_Unit = "deg_c"
                ' The defaults are deg_c for Int_Unit and deg_f for Con_Unit, and no Caller_Val
                ' case applies in this branch.
                Int_Unit = Registry.GetValue(RegSTR, "Temperature_Int", "deg_c")
                Con_Unit = Registry.GetValue(RegSTR, "Temperature_Con", "deg_f")
                ' As in Area, only the identity key is checked, so the three temperature keys must
                ' stay added together.
                If Not .ContainsKey("deg_c-deg_c") Then
                    ' These factors are 0. Temperature scales differ by an offset as well as a
                    ' scale (100 deg_c = 212 deg_f = 373.15 K), so no single multiplier relates
                    ' them.
                    .Add("deg_c-deg_c", 0)
                    .Add("deg_c-deg_f", 0)
                    .Add("deg_c-deg_k", 0)
                End If
                ' Celsius and kelvin are listed under Metric, and Fahrenheit alone under Imperial.
                Conversion_Menu.MenuItems.AddRange(New MenuItem() _
                {New MenuItem With {.Text = "Temperature", .Enabled = False},
                New MenuItem With {.Text = " Metric", .Enabled = False},
                New MenuItem With {.Text = "-"},
                c_menuitem,
                k_menuitem,
                New MenuItem With {.Text = " Imperial", .Enabled = False},
                New MenuItem With {.Text = "-"},
                f_menuitem})

            ElseIf ConversionGroupSTR = "Volume" Then 'Volume - Units
                ' Stays False unless the factor block below runs with Caller_Val 6.
                Dim Mass_Only As Boolean = False
                ' Volume factors count millilitres. This branch also loads the mg mass keys so
                ' that both sections of its menu have factors.
                Bas_Unit = "ml"
                ' Int_Unit and Con_Unit are reloaded here whenever the branch runs, with defaults
                ' l and gal_uk. Caller_Val 6 changes only which factors and menu items follow.
                Int_Unit = Registry.GetValue(RegSTR, "Volume_Int", "l")
                Con_Unit = Registry.GetValue(RegSTR, "Volume_Con", "gal_uk")
                ' Uses Or, so whichever table is missing gets filled in. Every Add is guarded
                ' because the other set may already be present, and Dictionary.Add throws on a
                ' duplicate key.
                If Not .ContainsKey("mg-mg") Or Not .ContainsKey("ml-ml") Then
                    ' These are the same mg values as in the Mass branch. Whichever branch runs
                    ' first adds them, and the guards stop the other from adding them again.
                    If Not .ContainsKey("mg-mg") Then
                        .Add("mg-mg", 1)
                    End If
                    If Not .ContainsKey("mg-g") Then
                        .Add("mg-g", 1000)
                    End If
                    If Not .ContainsKey("mg-kg") Then
                        .Add("mg-kg", 1000000)
                    End If
                    If Not .ContainsKey("mg-tonne") Then
                        .Add("mg-tonne", 1000000000)
                    End If
                    If Not .ContainsKey("mg-oz") Then
                        .Add("mg-oz", 28349.523125)
                    End If
                    If Not .ContainsKey("mg-lb") Then
                        .Add("mg-lb", 453592.37)
                    End If
                    If Not .ContainsKey("mg-ton_short") Then
                        .Add("mg-ton_short", 907184740)
                    End If
                    If Not .ContainsKey("mg-ton_long") Then
                        .Add("mg-ton_long", 1016046908.8)
                    End If
                    If Not .ContainsKey("mg-st") Then
                        .Add("mg-st", 6350293.18)
                    End If
                    ' Mass_Only is set only inside this block. Once both tables are loaded, the
                    ' full volume-and-mass menu is shown whatever Caller_Val is.
                    If Caller_Val = 6 Then
                        ' With Caller_Val 6 the ml keys are skipped, and the menu below shows mass
                        ' units alone even though the Volume group was requested.
                        Mass_Only = True
                    Else
                        ' These are the same ml values as in the Mass branch, each guarded for the
                        ' same reason.
                        If Not .ContainsKey("ml-ml") Then
                            .Add("ml-ml", 1)
                        End If
                        If Not .ContainsKey("ml-l") Then
                            .Add("ml-l", 1000)
                        End If
                        If Not .ContainsKey("ml-tsp") Then
                            .Add("ml-tsp", 5)
                        End If
                        If Not .ContainsKey("ml-tbsp") Then
                            .Add("ml-tbsp", 15)
                        End If
                        If Not .ContainsKey("ml-c") Then
                            .Add("ml-c", 240)
                        End If
                        If Not .ContainsKey("ml-fl_oz_uk") Then
                            .Add("ml-fl_oz_uk", 28.4130742)
                        End If
                        If Not .ContainsKey("ml-fl_oz_us") Then
                            .Add("ml-fl_oz_us", 29.5735296)
                        End If
                        If Not .ContainsKey("ml-pt_uk") Then
                            .Add("ml-pt_uk", 568.26125)
                        End If
                        If Not .ContainsKey("ml-pt_us") Then
                            .Add("ml-pt_us", 473.176473)
                        End If
                        If Not .ContainsKey("ml-qt_uk") Then
                            .Add("ml-qt_uk", 1136.52297)
                        End If
                        If Not .ContainsKey("ml-qt_us") Then
                            .Add("ml-qt_us", 946.352946)
                        End If
                        If Not .ContainsKey("ml-gal_uk") Then
                            .Add("ml-gal_uk", 4546.09188)
                        End If
                        If Not .ContainsKey("ml-gal_us") Then
                            .Add("ml-gal_us", 3785.411784)
                        End If
                    End If
                End If
                ' Mass_Only shows just the mass units. Otherwise the volume units come first,
                ' followed by the mass units.
                If Mass_Only Then
                    ' This list matches the mass section of the Mass branch, so both groups show
                    ' the mass units in the same order.
                    Conversion_Menu.MenuItems.AddRange(New MenuItem() _
                    {New MenuItem With {.Text = "Mass / Weight", .Enabled = False},
                    New MenuItem With {.Text = " Metric", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    mg_menuitem,
                    g_menuitem,
                    kg_menuitem,
                    tonne_menuitem,
                    New MenuItem With {.Text = " Imperial", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    oz_menuitem,
                    lb_menuitem,
                    st_menuitem,
                    long_ton_menuitem,
                    short_ton_menuitem})
                Else
                    ' Volume units come first, then an empty disabled row, then the mass section.
                    ' The same menu item fields are reused as in the Mass branch, after the Clear
                    ' at the top removed them from the previous menu.
                    Conversion_Menu.MenuItems.AddRange(New MenuItem() _
                    {New MenuItem With {.Text = "Volume / Capacity", .Enabled = False},
                    New MenuItem With {.Text = " Metric", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    ml_menuitem,
                    l_menuitem,
                    New MenuItem With {.Text = " Imperial", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    tsp_menuitem,
                    tbsp_menuitem,
                    cup_menuitem,
                    fl_oz_uk_menuitem,
                    fl_oz_us_menuitem,
                    pt_uk_menuitem,
                    pt_us_menuitem,
                    qt_uk_menuitem,
                    qt_us_menuitem,
                    gal_uk_menuitem,
                    gal_us_menuitem,
                    New MenuItem With {.Text = "", .Enabled = False},
                    New MenuItem With {.Text = "Mass / Weight", .Enabled = False},
                    New MenuItem With {.Text = " Metric", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    mg_menuitem,
                    g_menuitem,
                    kg_menuitem,
                    tonne_menuitem,
                    New MenuItem With {.Text = " Imperial", .Enabled = False},
                    New MenuItem With {.Text = "-"},
                    oz_menuitem,
                    lb_menuitem,
                    st_menuitem,
                    long_ton_menuitem,
                    short_ton_menuitem})
                End If
            End If
        End With
    End Sub
#End Region
#End Region
#End Region

End Class
