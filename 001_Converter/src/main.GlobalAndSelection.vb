' Builds the main window's shared and selection-stage interface at run time. Initiate_Global runs
' once to set up the launcher context menu, the corner button, the QC_Panel strip with its two
' arrows and the selection-stage menu; it then ensures a registry key exists and reads four link
' values by reflection from Cypher.dll. Initiate_Selection switches the form to the selection
' stage. It hides every top-level control not tagged "Selection" or "Global", runs the layout
' timer once and starts it, and builds the category and slot buttons on its first call only. Later
' calls re-show those buttons instead, and both paths end by resetting Caller_Val and refreshing
' the slots through Get_QCSlots.
Imports Microsoft.Win32
Imports System.Reflection
Imports UC20_Module
Partial Public Class main
    Inherits Form
    'Panel   Control   Controls


    'Label   Controls
    'Menu   Items
#Region " Selection Stage Only "
#End Region
#Region " Procedure - Private "
    Protected Friend Sub Initiate_Global()
        ' Every step sits in one Try with an empty Catch, so the first statement that throws ends
        ' the setup silently and any steps after it never run. For example, if Cypher.dll cannot
        ' be loaded, none of the WebLNK slots is filled.
        Try
#Region " Context Menu and its Item "
            With HelpCentreMI
                .Name = "HC_Menuitem"
                ' ShowShortcut makes the menu display the key name beside the text, in this case
                ' F1.
                .Shortcut = Shortcut.F1
                .ShowShortcut = True
                .Text = "Help Centre"
                AddHandler HelpCentreMI.Click, AddressOf HelpCentreMI_Click
            End With
            With ConfigUtilityMI
                .Name = "Config_Menuitem"
                .Shortcut = Shortcut.F2
                .ShowShortcut = True
                .Text = "Configuration Utility"
                AddHandler ConfigUtilityMI.Click, AddressOf ConfigUtilityMI_Click
            End With
            With LauncherMI
                ' DefaultItem draws this entry in bold as the menu's main action.
                .DefaultItem = True
                .Name = "Launcher_Menuitem"
                .Text = "Launcher"
                AddHandler LauncherMI.Click, AddressOf LauncherMI_Click
            End With
            ' The four link items below share the Pelronor_OnlineSUB click handler; here only
            ' their Name and Text set them apart, so each Name is kept distinct.
            With EFbMI
                .Name = "EFbMI"
                .Text = " Facebook"
                AddHandler EFbMI.Click, AddressOf Pelronor_OnlineSUB
            End With
            With ETMI
                .Name = "ETMI"
                .Text = " Twitter"
                AddHandler ETMI.Click, AddressOf Pelronor_OnlineSUB
            End With
            With EOSMI
                .Name = "EOSMI"
                .Text = " The Evrnetwork"
                AddHandler EOSMI.Click, AddressOf Pelronor_OnlineSUB
            End With
            With EOPMI
                .Name = "EOPMI"
                .Text = " Official Unit Converter"
                AddHandler EOPMI.Click, AddressOf Pelronor_OnlineSUB
            End With
            With Launcher_Menu
                ' Items appear in the order given. A MenuItem whose text is "-" is drawn as a
                ' separator line, and the disabled item serves as a non-clickable heading for the
                ' four link items after it.
                .MenuItems.AddRange(New MenuItem() {LauncherMI, _
                                                    New MenuItem With {.Text = "-"}, _
                                                    HelpCentreMI, ConfigUtilityMI, _
                                                    New MenuItem With {.Text = "-"}, _
                                                    New MenuItem With {.Enabled = False, .Text = "Visit Pelronor Online"}, _
                                                    EFbMI, ETMI, EOSMI, EOPMI})
                ' The ContextMenu is a component, not a Control, so the Tag-based hide/show loops
                ' in Initiate_Selection never reach it.
                .Name = "Launcher_Menu" : .Tag = "Global"
            End With
#End Region
#Region " Button_Pelronor "
            With Pelronor_BTN
                ' GlobalTimer_Elapsed places the button at the end of each resize, so it keeps
                ' the default anchor: under Mono a bottom anchor moves it again, off the form.
                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                .AutoSize = False
                .BackColor = Color.WhiteSmoke
                .BackgroundImage = My.Resources.Button_Pelronor
                .Image = My.Resources.cu_normal
                .Location = New Point(234, 205)
                .Name = "Pelronor_BTN"
                .Size = New Size(32, 20)
                .Tag = "Global"
                ' This button and the other interactive controls all route their mouse events to
                ' the same shared Control_* handlers.
                AddHandler .MouseClick, AddressOf Control_MouseClick
                AddHandler .MouseDown, AddressOf Control_MouseDown
                AddHandler .MouseHover, AddressOf Control_MouseHover
                AddHandler .MouseLeave, AddressOf Control_MouseLeave
            End With
#End Region
#Region " QC_Panel "
            ' The panel is 254 wide and 38 high. Its children fit inside it: the slots start at x
            ' 2 and repeat every 50 px (2, 52, 102, 152, 202, each 42 wide), and the arrows sit at
            ' x 247 with a width of 5, ending at 252.
            With QC_Panel
                .BackColor = Color.Transparent
                .BackgroundImage = Nothing
                .Location = New Point(9, 93)
                .Name = "QC_Panel"
                .Size = New Size(254, 38)
                .Tag = "Selection"
                AddHandler .MouseClick, AddressOf Control_MouseClick
                AddHandler .MouseHover, AddressOf Control_MouseHover
                AddHandler .MouseLeave, AddressOf Control_MouseLeave
            End With
#End Region
#Region " QC_Arr_Up "
            With QC_Arr_Up
                .BackColor = Color.Transparent
                .BackgroundImage = My.Resources.qc_arr_up_normal
                ' The two arrows stack in one 5 px column: the up arrow spans y 1 to 18 and the
                ' down arrow, at 20, spans y 20 to 37, within the panel's height of 38.
                .Location = New Point(247, 1)
                .Name = "QC_Arr_Up"
                .Size = New Size(5, 17)
                .Tag = "Selection"
                ' Both arrows start hidden, and nothing in this method shows them.
                .Visible = False
                AddHandler .MouseClick, AddressOf Control_MouseClick
                ' MouseDoubleClick goes to the click handler as well, so a quick second click is
                ' handled like a click instead of being lost as a double-click.
                AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                QC_Panel.Controls.Add(QC_Arr_Up)
            End With
#End Region
#Region " QC_Arr_Dwn "
            With QC_Arr_Dwn
                .BackColor = Color.Transparent
                .BackgroundImage = My.Resources.qc_arr_dwn_normal
                .Location = New Point(247, 20)
                .Name = "QC_Arr_Dwn"
                .Size = New Size(5, 17)
                .Tag = "Selection"
                .Visible = False
                AddHandler .MouseClick, AddressOf Control_MouseClick
                AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                QC_Panel.Controls.Add(QC_Arr_Dwn)
            End With
#End Region
#Region " Selection Stage Only "
#Region " Menu_Item "
            With SPC_Cooking_StageMI
                .DefaultItem = True
                .Text = "Selection Stage"
                ' Both the Stage item and SPC_Cooking_BackMI use SPC_Cooking_SelectionMI_Click.
                AddHandler SPC_Cooking_StageMI.Click, AddressOf SPC_Cooking_SelectionMI_Click
            End With
            AddHandler SPC_Cooking_BackMI.Click, AddressOf SPC_Cooking_SelectionMI_Click
#End Region
#Region " Selection_SelectionMenu"
            With SPC_Cooking_SelectionMenu
                ' The disabled "Go to ..." entry is a heading, and the "-" entry is a separator.
                .MenuItems.AddRange(New MenuItem() {New MenuItem With {.Text = "Go to ...", .Enabled = False}, _
                                                    New MenuItem("-"), _
                                                    SPC_Cooking_StageMI, SPC_Cooking_BackMI})
            End With
#End Region
#End Region
            ' In the order given to AddRange, a lower index draws in front, so InstructionPic sits
            ' above QC_Panel and Pelronor_BTN where they overlap.
            Controls.AddRange(New Control() {InstructionPic, QC_Panel, Pelronor_BTN})
            ' CreateSubKey opens the current-user key, or creates it if it is missing, and Close
            ' releases the handle at once. The call only guarantees that the key exists for later
            ' reads and writes.
            Registry.CurrentUser.CreateSubKey(Config_CUSTR, RegistryKeyPermissionCheck.ReadWriteSubTree).Close()
            Dim m_Assembly As Assembly
            Dim m_Type As Type
            ' The assembly is loaded from the CoreSTR folder. Assembly.GetType returns Nothing for
            ' an unknown type name, so the InvokeMember calls below would then throw and end the
            ' method through the Catch.
            m_Assembly = System.Reflection.Assembly.LoadFrom(CoreSTR & "\Cypher.dll") : m_Type = m_Assembly.GetType("Cypher.Cypher")
#Region " WebLNKs "
            ' Each slot receives the value of one field read by its name at run time. If a name is
            ' not found, InvokeMember throws, and that slot and every slot after it remain unset.
            WebLNK(0) = m_Type.InvokeMember("PelronorBTN_OffLNK", BindingFlags.GetField, Type.DefaultBinder, "", New Object() {})
            WebLNK(1) = m_Type.InvokeMember("PelronorBTN_FacLNK", BindingFlags.GetField, Type.DefaultBinder, "", New Object() {})
            WebLNK(2) = m_Type.InvokeMember("PelronorBTN_TwiLNK", BindingFlags.GetField, Type.DefaultBinder, "", New Object() {})
            WebLNK(3) = m_Type.InvokeMember("PelronorBTN_OffLNK_UC", BindingFlags.GetField, Type.DefaultBinder, "", New Object() {})
#End Region
        Catch EX As Exception

        End Try
    End Sub
#End Region
#Region " Procedure - Selection Stage "
    ''' <summary>
    ''' Puts the form into the selection stage. Because the Selection-tagged controls are built only
    ''' once, this method can be called again to return to the stage.
    ''' </summary>
    Protected Friend Sub Initiate_Selection()
        ' With On Error Resume Next, any failing statement is skipped and the method continues
        ' with the next one, so a partial failure still reaches Get_QCSlots at the end.
        On Error Resume Next
        ' CheckForIllegalCrossThreadCalls is a shared property of Control. Setting it through
        ' Label turns off the cross-thread check for every control in the process, not just for
        ' labels.
        Label.CheckForIllegalCrossThreadCalls = False

        ' Only the form's direct children are visited, so controls inside QC_Panel keep whatever
        ' Visible and Enabled state they already have.
        For Each c In Controls
            If TypeOf c Is Control Then
                ' Each comparison is read as (c.Tag = "Selection") = False, and And evaluates both
                ' sides. A control is hidden and disabled only when its Tag is neither "Selection"
                ' nor "Global". Tag is compared late-bound because c is not typed.
                If c.Tag = "Selection" = False And c.Tag = "Global" = False Then
                    c.Visible = False : c.Enabled = False
                End If
            End If
        Next c
        InstructionPic.BackgroundImage = My.Resources.Selection_Stage
        ' The Tag is set before the direct call below so that this first run already sees the
        ' selection stage.
        GlobalTimer.Tag = "Selection"
        ' Calling the handler directly applies the layout immediately instead of waiting for the
        ' first timer interval.
        Call GlobalTimer_Elapsed(GlobalTimer, New EventArgs)
        GlobalTimer.Start()
        ' The key is the control's Name. CG_Area gets the Name "CG_Area" below and joins Controls
        ' through the AddRange further down, so only the first call builds the buttons, and later
        ' calls take the Else branch.
        If Not Controls.ContainsKey("CG_Area") = True Then
            With Me
                'Button_CG_AREA
#Region " CG_Area "
                With CG_Area
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_CG_Area
                    ' Image is drawn over BackgroundImage, so the category picture sits beneath
                    ' the shared Button_Normal overlay.
                    .Image = My.Resources.Button_Normal
                    ' The five category buttons share y 58 and a size of 42×32, and repeat every
                    ' 50 px at x 11, 61, 111, 161 and 211, leaving an 8 px gap between neighbours.
                    .Location = New Point(11, 58)
                    .Name = "CG_Area"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    GlobalToolTip.SetToolTip(CG_Area, "Area / Square Measure")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " CG_Length "
                With CG_Length
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_CG_Length
                    .Image = My.Resources.Button_Normal
                    .Location = New Point(61, 58)
                    .Name = "CG_Length"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    GlobalToolTip.SetToolTip(CG_Length, "Length / Linear Measure")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " CG_Mass"
                With CG_Mass
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_CG_Mass
                    .Image = My.Resources.Button_Normal
                    .Location = New Point(111, 58)
                    .Name = "CG_Mass"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    GlobalToolTip.SetToolTip(CG_Mass, "Mass / Weight")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " CG_Temperature "
                With CG_Temperature
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_CG_Temperature
                    .Image = My.Resources.Button_Normal
                    .Location = New Point(161, 58)
                    .Name = "CG_Temperature"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    GlobalToolTip.SetToolTip(CG_Temperature, "Temperature")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " CG_Volume "
                With CG_Volume
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_CG_Volume
                    .Image = My.Resources.Button_Normal
                    .Location = New Point(211, 58)
                    .Name = "CG_Volume"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    GlobalToolTip.SetToolTip(CG_Volume, "Volume / Capacity")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " QC_Slot01 "
                ' The slots have no image, so they show as plain LightSteelBlue boxes until
                ' Get_QCSlots fills them.
                With QC_Slot01
                    .AutoSize = False
                    .BackColor = Color.LightSteelBlue
                    .Image = Nothing
                    ' Slot positions are relative to QC_Panel, not the form, because the slots are
                    ' placed inside the panel.
                    .Location = New Point(2, 3)
                    .Name = "QC_Slot01"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    QC_Panel.Controls.Add(QC_Slot01)
                End With
#End Region
#Region " QC_Slot02 "
                With QC_Slot02
                    .AutoSize = False
                    .BackColor = Color.LightSteelBlue
                    .Image = Nothing
                    .Location = New Point(52, 3)
                    .Name = "QC_Slot02"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    QC_Panel.Controls.Add(QC_Slot02)
                End With
#End Region
#Region " QC_Slot03 "
                With QC_Slot03
                    .AutoSize = False
                    .BackColor = Color.LightSteelBlue
                    .Image = Nothing
                    .Location = New Point(102, 3)
                    .Name = "QC_Slot03"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " QC_Slot04 "
                With QC_Slot04
                    .AutoSize = False
                    .BackColor = Color.LightSteelBlue
                    .Image = Nothing
                    .Location = New Point(152, 3)
                    .Name = "QC_Slot04"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " QC_Slot05 "
                With QC_Slot05
                    .AutoSize = False
                    .BackColor = Color.LightSteelBlue
                    .Image = Nothing
                    .Location = New Point(202, 3)
                    .Name = "QC_Slot05"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
#Region " SPC_Cooking "
                With SPC_Cooking
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_SPC_Cooking
                    .Image = My.Resources.Button_Normal
                    ' The two special-function buttons sit on row y 145, 50 px apart, at x 86 and
                    ' x 136.
                    .Location = New Point(86, 145)
                    .Name = "SPC_Cooking"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    GlobalToolTip.SetToolTip(SPC_Cooking, "Convert Recipe Ingredients List")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
#End Region
                With SPC_BMI
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_SPC_BMI
                    .Image = My.Resources.Button_Normal
                    .Location = New Point(136, 145)
                    .Name = "SPC_BMI"
                    .Size = New Size(42, 32)
                    .Tag = "Selection"
                    GlobalToolTip.SetToolTip(SPC_BMI, "Perform BMI Calculation")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    ' SPC_BMI is added to the form here, unlike the other buttons, which join
                    ' Controls through the AddRange below.
                    Me.Controls.Add(SPC_BMI)
                End With
            End With
            With Me
                ' These controls are appended after InstructionPic, so where they overlap it
                ' InstructionPic draws in front, following the same ordering rule noted for the
                ' earlier AddRange.
                .Controls.AddRange(New Control() {CG_Area, CG_Length, CG_Mass, _
                                                 CG_Temperature, CG_Volume, _
                                                 Selection_Separator, SPC_Cooking, _
                                                 SPC_Currency})
                ' This places all five slots in the panel, including slots 03 to 05, which are not
                ' added inside their own With blocks.
                QC_Panel.Controls.AddRange(New Control() {QC_Slot01, QC_Slot02, QC_Slot03, _
                                                          QC_Slot04, QC_Slot05})
            End With
        Else
            ' On repeat calls, every top-level control tagged "Selection" is re-enabled and shown,
            ' undoing the hiding that another stage applied. The Tag check ignores "Global"
            ' controls, because the first loop never hides them.
            For Each c As Object In Me.Controls
                If TypeOf c Is Control Then
                    If c.Tag = "Selection" Then
                        c.Enabled = True
                        c.Visible = True
                    End If
                End If
            Next
        End If
        ' Both paths end here, so the slots are refreshed on every entry to the stage, whether or
        ' not the buttons were just built.
        Caller_Val = 0 : Get_QCSlots(0)
    End Sub
#End Region
End Class
