' Builds and shows the BMI screen of the main form, checks that required companion files exist,
' wires the unit menu items, and applies a unit picked from a menu. Initiate_BMI hides every
' control not tagged for BMI or global use, creates the BMI controls on the first call only, and
' loads the starting units from the registry. Later calls find those controls again by name.
' setUnit uses the shared Caller_Val to decide which unit field and button a menu pick updates.
' For some callers it then looks up each unit's category in UC20CA to show or hide DensityBTN
' before calling IsQCSlot. Load_Conversion must run only once, because each AddHandler adds
' another subscription.
Imports Converter.main
Imports System.ComponentModel
Imports Microsoft.Win32

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the form to the BMI screen. The first call configures the BMI controls and adds
    ''' them to the form, and later calls only show them again. Either way it then restores the mass
    ''' and height units from the registry and starts GlobalTimer in conversion mode. Because of On
    ''' Error Resume Next, any statement that fails is skipped and the rest still runs.
    ''' </summary>
    Protected Friend Sub Initiate_BMI(ByVal sender As Object, ByVal e As System.EventArgs)

        'ERROR HANDLING
        On Error Resume Next
        'COMMANDS

        Dim ctrl As Object
        ' Hides and disables every control except those tagged SPC_BMI or Global. Each test reads
        ' as (Tag = text) = False, so a control is hidden only when its tag is neither value.
        For Each ctrl In Me.Controls
            If TypeOf (ctrl) Is Control Then
                If ctrl.Tag = "SPC_BMI" = False And ctrl.Tag = "Global" = False Then
                    ctrl.Enabled = False
                    ctrl.Visible = False
                End If
            End If
        Next

        ' Passes QC_Arr_Dwn and EMU_MouseClick_RHT through the shared click handler, the same
        ' route a real click on a control takes.
        Control_MouseClick(QC_Arr_Dwn, EMU_MouseClick_RHT)

        With Me
            ' ContainsKey matches on Name, and the Name set below lets a later call take the Else
            ' branch instead of adding the controls again. Adding them again would also attach
            ' another copy of each handler.
            If Not .Controls.ContainsKey("SPC_BMI_Selection_Stage") Then
                'INIT CTRL
                'CONTROLS
                '->SPC_BMI_Selection_Stage
                With SPC_BMI_Selection_Stage
                    ' Some of these buttons show images and no text, so AutoSize is off to keep
                    ' the fixed Size set below.
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_Stage
                    .Image = Nothing
                    .Location = New Point(6, 47)
                    .Name = "SPC_BMI_Selection_Stage"
                    .Size = New Size(30, 23)
                    .Tag = "SPC_BMI"
                    GlobalToolTip.SetToolTip(SPC_BMI_Selection_Stage, "Go Back to the Selection Stage")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                '->Option Menu
                With SPC_BMI_Option_CopyBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    ' Copy and Save start disabled, while Reset is left enabled.
                    .Enabled = False
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 77)
                    .Name = "SPC_BMI_Option_CopyBTN"
                    .Size = New Size(50, 17)
                    .Tag = "SPC_BMI"
                    .Text = "Copy"
                    .TextAlign = ContentAlignment.MiddleLeft
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(SPC_BMI_Option_CopyBTN)
                End With

                ' Its Name is SPC_BMI_Option_ResetBTN, which differs from the field name, so any
                ' lookup by name must use the Name string.
                With SPC_BMI_Option_ReseBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 102)
                    .Name = "SPC_BMI_Option_ResetBTN"
                    .Size = New Size(50, 17)
                    .Tag = "SPC_BMI"
                    .Text = "Reset"
                    .TextAlign = ContentAlignment.MiddleLeft
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(SPC_BMI_Option_ReseBTN)
                End With

                With SPC_BMI_Option_QConBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Generic_BackgroundImage
                    .Enabled = False
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 127)
                    .Name = "SPC_BMI_Option_QConBTN"
                    .Size = New Size(50, 17)
                    .Tag = "SPC_BMI"
                    .Text = "Save"
                    .TextAlign = ContentAlignment.MiddleLeft
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(SPC_BMI_Option_QConBTN)
                End With

                ' Mass input. Its range is 0 to 1,000,000,000, so the control rejects negative
                ' values, and its width may grow from 98 up to 195 pixels.
                With SPC_BMI_InitialVal
                    .AutoSize = False
                    .Location = New Point(135, 47)
                    .Maximum = 1000000000
                    .MaximumSize = New Size(195, 20)
                    .Minimum = 0
                    .MinimumSize = New Size(98, 20)
                    .Name = "SPC_BMI_InitialVal"
                    .Size = New Size(98, 20)
                    .Tag = "SPC_BMI"
                    .ThousandsSeparator = True
                    .TextAlign = HorizontalAlignment.Right
                    .UpDownAlign = LeftRightAlignment.Left
                    ' The mass input uses IV_GotFocus and the height input uses IV2_GotFocus. Both
                    ' share the ValueChanged and KeyDown handlers.
                    AddHandler .GotFocus, AddressOf IV_GotFocus
                    AddHandler .ValueChanged, AddressOf Control_ValueChanged
                    AddHandler .KeyDown, AddressOf main_KeyDown
                End With

                ' Unit button for mass. Its BackgroundImage is replaced after setup with the image
                ' for the stored unit.
                With SPC_BMI_InitialUnit
                    .AutoSize = False
                    .BackColor = UC20_Button_BackColor
                    .Image = My.Resources.cu_normal
                    .Location = New Point(233, 47)
                    .Name = "SPC_BMI_InitialUnit"
                    .Size = New Size(32, 20)
                    .Tag = "SPC_BMI"
                    .Text = Nothing
                    GlobalToolTip.SetToolTip(SPC_BMI_InitialUnit, "Select Initial Unit for Mass")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With

                ' Height input, with the same range and size limits as the mass input, placed 36
                ' pixels lower.
                With SPC_BMI_InitialVal2
                    .AutoSize = False
                    .Location = New Point(135, 83)
                    .Maximum = 1000000000
                    .MaximumSize = New Size(195, 20)
                    .Minimum = 0
                    .MinimumSize = New Size(98, 20)
                    .Name = "SPC_BMI_InitialVal2"
                    .Size = New Size(98, 20)
                    .Tag = "SPC_BMI"
                    .ThousandsSeparator = True
                    .TextAlign = HorizontalAlignment.Right
                    .UpDownAlign = LeftRightAlignment.Left
                    AddHandler .GotFocus, AddressOf IV2_GotFocus
                    AddHandler .ValueChanged, AddressOf Control_ValueChanged
                    AddHandler .KeyDown, AddressOf main_KeyDown
                End With

                With SPC_BMI_InitialUnit2
                    .AutoSize = False
                    .BackColor = UC20_Button_BackColor
                    .Image = My.Resources.cu_normal
                    .Location = New Point(233, 83)
                    .Name = "SPC_BMI_InitialUnit2"
                    .Size = New Size(32, 20)
                    .Tag = "SPC_BMI"
                    .Text = Nothing
                    GlobalToolTip.SetToolTip(SPC_BMI_InitialUnit2, "Select Initial Unit for Height")

                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With

                ' Result label, created hidden and disabled. The hiding loop above leaves it alone
                ' because of its tag, and the Else branch skips it by name, so re-entering the
                ' screen keeps whatever visibility it last had.
                With SPC_BMI_ConversionVal
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .Enabled = False
                    ' 8.25! is a Single literal, the type the Font constructor takes for its size.
                    .Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
                    .ForeColor = Color.DimGray
                    .Location = New Point(115, 65)
                    .MaximumSize = New Size(149, 20)
                    .MinimumSize = New Size(149, 20)
                    .Name = "SPC_BMI_ConversionVal"
                    .Size = New Size(149, 20)
                    .Tag = "SPC_BMI"
                    .Text = Nothing
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Visible = False
                End With


                With SPC_BMI_ConvertBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_Convert
                    .Image = My.Resources.Button_Convert_Normal
                    .Location = New Point(200, 109)
                    .Name = "SPC_BMI_ConvertBTN"
                    .Size = New Size(65, 21)
                    .Tag = "SPC_BMI"
                    .Text = Nothing
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                ' Adds the seven controls listed here in one call. The option buttons were already
                ' added above.
                .Controls.AddRange(New Control() {SPC_BMI_Selection_Stage, SPC_BMI_InitialVal, SPC_BMI_InitialUnit, SPC_BMI_InitialVal2, SPC_BMI_InitialUnit2, SPC_BMI_ConversionVal, SPC_BMI_ConvertBTN})
            Else
                ' Re-entry path, which restores the BMI controls hidden when another screen was
                ' shown. Copy and Save become visible but stay disabled, every other SPC_BMI
                ' control is enabled and shown, and ConversionVal is not changed.
                Dim ctrl2 As Object
                For Each ctrl2 In .Controls
                    If TypeOf (ctrl2) Is Control Then
                        If ctrl2.Name = "SPC_BMI_ConversionVal" = False Then
                            If ctrl2.Name = "SPC_BMI_Option_QConBTN" Or ctrl2.Name = "SPC_BMI_Option_CopyBTN" Then
                                ctrl2.Enabled = False
                                ctrl2.Visible = True
                            Else
                                If ctrl2.Tag = "SPC_BMI" Then
                                    ctrl2.Enabled = True
                                    ctrl2.Visible = True
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        End With

        ' Registry.GetValue returns the given default, kg or m, when the value name is missing
        ' under RegSTR. Int_Unit and Con_Unit are shared with setUnit, which overwrites them when
        ' Caller_Val is 6 or 7.
        Int_Unit = Registry.GetValue(RegSTR, "Mass_Int", "kg")
        Con_Unit = Registry.GetValue(RegSTR, "Length_Int", "m")

        ' Resource names are cu_ followed by the unit code, so kg looks up cu_kg.
        ' ResourceManager.GetObject returns Nothing for an unknown name, which clears the image.
        SPC_BMI_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
        SPC_BMI_InitialUnit2.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Con_Unit)

        '->InitialVal
        ReInitiate(SPC_BMI_InitialVal)
        ReInitiate(SPC_BMI_InitialVal2)

        'Instruction Pic
        InstructionPic.BackgroundImage = My.Resources.SPC_BMI_Stage

        ' The Tag is set before Start, so the timer's handler sees conversion mode from its first
        ' tick.
        GlobalTimer.Tag = "Conversion"
        GlobalTimer.Start()

    End Sub

    ''' <summary>
    ''' Checks for three required files under CoreSTR in a fixed order. The first missing file shows
    ''' its own error code (#83, #84 or #85), and End then stops the whole process at once without
    ''' raising the forms' closing events.
    ''' </summary>
    Protected Friend Sub Critical_ComponentSearch()
        'ERROR HANDLING
        On Error Resume Next
        'COMMANDS
        If FileIO.FileSystem.FileExists(CoreSTR & "Launcher.exe") = False Then
            MessageBox.Show("Error Code: #83 - Critical Component Not Found", "Unit Converter v2.5 - Fatal Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        If FileIO.FileSystem.FileExists(CoreSTR & "Cypher." & "dll") = False Then
            MessageBox.Show("Error Code: #84 - Critical Component Not Found", "Unit Converter v2.5 - Fatal Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If


        If FileIO.FileSystem.FileExists(CoreSTR & "EFH.exe") = False Then
            MessageBox.Show("Error Code: #85 - Critical Component Not Found", "Unit Converter v2.5 - Fatal Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub

    ''' <summary>
    ''' Subscribes the Click event of each unit menu item to its handler, grouped by area, length,
    ''' mass, temperature and volume. If this runs twice, each handler is attached twice and each
    ''' click runs it twice.
    ''' </summary>
    Public Sub Load_Conversion()

        'ERROR HANDLING
        On Error Resume Next
        'COMMANDS
        'AREA
        AddHandler sq_cm_menuitem.Click, AddressOf sq_cm_menuitem_Click
        AddHandler sq_m_menuitem.Click, AddressOf sq_m_menuitem_Click
        AddHandler sq_km_menuitem.Click, AddressOf sq_km_menuitem_Click
        AddHandler a_menuitem.Click, AddressOf a_menuitem_Click
        AddHandler ha_menuitem.Click, AddressOf ha_menuitem_Click
        AddHandler sq_in_menuitem.Click, AddressOf sq_in_menuitem_Click
        AddHandler sq_ft_menuitem.Click, AddressOf sq_ft_menuitem_Click
        AddHandler sq_yd_menuitem.Click, AddressOf sq_yd_menuitem_Click
        AddHandler sq_mi_menuitem.Click, AddressOf sq_mi_menuitem_Click
        AddHandler ac_menuitem.Click, AddressOf ac_menuitem_Click

        'LENGTH
        AddHandler mm_menuitem.Click, AddressOf mm_menuitem_Click
        AddHandler cm_menuitem.Click, AddressOf cm_menuitem_Click
        AddHandler m_menuitem.Click, AddressOf m_menuitem_Click
        AddHandler km_menuitem.Click, AddressOf km_menuitem_Click
        AddHandler in_menuitem.Click, AddressOf in_menuitem_Click
        AddHandler ft_menuitem.Click, AddressOf ft_menuitem_Click
        AddHandler yd_menuitem.Click, AddressOf yd_menuitem_Click
        AddHandler mi_menuitem.Click, AddressOf mi_menuitem_Click

        'MASS
        AddHandler mg_menuitem.Click, AddressOf mg_menuitem_Click
        AddHandler g_menuitem.Click, AddressOf g_menuitem_Click
        AddHandler kg_menuitem.Click, AddressOf kg_menuitem_Click
        AddHandler tonne_menuitem.Click, AddressOf tonne_menuitem_Click
        AddHandler oz_menuitem.Click, AddressOf oz_menuitem_Click
        AddHandler lb_menuitem.Click, AddressOf lb_menuitem_Click
        AddHandler st_menuitem.Click, AddressOf st_menuitem_Click
        AddHandler short_ton_menuitem.Click, AddressOf short_ton_menuitem_Click
        AddHandler long_ton_menuitem.Click, AddressOf long_ton_menuitem_Click

        'TEMP
        AddHandler c_menuitem.Click, AddressOf c_menuitem_Click
        AddHandler f_menuitem.Click, AddressOf f_menuitem_Click
        AddHandler k_menuitem.Click, AddressOf k_menuitem_Click

        'VOLUME
        AddHandler ml_menuitem.Click, AddressOf ml_menuitem_Click
        AddHandler l_menuitem.Click, AddressOf l_menuitem_Click
        AddHandler tsp_menuitem.Click, AddressOf tsp_menuitem_Click
        AddHandler tbsp_menuitem.Click, AddressOf tbsp_menuitem_Click
        AddHandler cup_menuitem.Click, AddressOf cup_menuitem_Click
        AddHandler fl_oz_uk_menuitem.Click, AddressOf fl_oz_uk_menuitem_Click
        AddHandler fl_oz_us_menuitem.Click, AddressOf fl_oz_us_menuitem_Click
        AddHandler pt_uk_menuitem.Click, AddressOf pt_uk_menuitem_Click
        AddHandler pt_us_menuitem.Click, AddressOf pt_us_menuitem_Click
        AddHandler qt_uk_menuitem.Click, AddressOf qt_uk_menuitem_Click
        AddHandler qt_us_menuitem.Click, AddressOf qt_us_menuitem_Click
        AddHandler gal_uk_menuitem.Click, AddressOf gal_uk_menuitem_Click
        AddHandler gal_us_menuitem.Click, AddressOf gal_us_menuitem_Click
    End Sub

    ''' <summary>
    ''' Applies a unit picked from a context menu, using Caller_Val, which is set before the menu
    ''' opens. Values 1 and 2 set the general initial and conversion units and then run the category
    ''' check. Value 3 sets the density unit and calls IsQCSlot. Values 4 to 7 set the cooking and
    ''' BMI units and stop. Bypass = True skips straight to the category check with the current
    ''' units. A sender that is not a MenuItem does nothing unless Bypass is set.
    ''' </summary>
    Public Sub setUnit(ByVal sender As Object, ByVal e As System.EventArgs, Optional ByVal Bypass As Boolean = False)

        'ERROR HANDLING
        On Error Resume Next
        'COMMANDS
        If Bypass Then GoTo AdvanceEnd

        If TypeOf (sender) Is MenuItem Then
            If Caller_Val = 1 Then
                Int_Unit = sender.Tag
                InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
                GoTo AdvanceEnd

            ElseIf Caller_Val = 2 Then
                Con_Unit = sender.Tag
                ConversionUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Con_Unit)
                GoTo AdvanceEnd

            ElseIf Caller_Val = 3 Then
                Den_Unit = sender.Tag
                InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Den_Unit)

                ' Caller_Val 3 does not go through the category check, so this is the only
                ' IsQCSlot call on that path.
                IsQCSlot()

            ElseIf Caller_Val = 4 Then
                Int_Unit = sender.Tag
                SPC_Cooking_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)

            ElseIf Caller_Val = 5 Then
                Con_Unit = sender.Tag
                SPC_Cooking_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Con_Unit)

                ' Writes the result of converting from Int_Unit to Con_Unit back into the same
                ' cooking input.
                SPC_Cooking_InitialVal.Value = Convert(SPC_Cooking_InitialVal, Int_Unit, Con_Unit)
            ElseIf Caller_Val = 6 Then
                Int_Unit = sender.Tag
                SPC_BMI_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
            ElseIf Caller_Val = 7 Then
                Con_Unit = sender.Tag
                SPC_BMI_InitialUnit2.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Con_Unit)
            End If
        End If

        ' Only Caller_Val 1, Caller_Val 2 and Bypass reach AdvanceEnd. Every other path ends here.
        Exit Sub

AdvanceEnd:

        ' Finds each unit's category prefix. UC20CA keys have the form prefix-unit, and the text
        ' before the first dash of the matching key is kept. For example, a key mg-kg with
        ' Int_Unit kg gives IntStr mg. Putting the dash in front of the unit stops g from matching
        ' a key that ends in -kg. When several keys match, the last one in enumeration order wins.
        Dim IntStr As String = Nothing
        Dim ConStr As String = Nothing
        Dim ChkStr As String
        For Each ChkStr In UC20CA.Keys
            If ChkStr.EndsWith("-" & Int_Unit) Then
                IntStr = ChkStr.Substring(0, ChkStr.IndexOf("-"))
            End If
            If ChkStr.EndsWith("-" & Con_Unit) Then
                ConStr = ChkStr.Substring(0, ChkStr.IndexOf("-"))
            End If
        Next

        ' If either unit has no key in UC20CA, DensityBTN is left as it is and IsQCSlot is not
        ' called.
        If IntStr = Nothing Or ConStr = Nothing Then Exit Sub

        ' Units in the same category need no density step, so DensityBTN is hidden.
        If IntStr = ConStr Then
            GoTo Init
        End If
        GoTo Jump
Init:
        ' When InitialUnit shows the density back colour, a left click with one click count at 0,0
        ' is sent to DensityBTN through the shared handler before the button is hidden. This runs
        ' the same handling a user click on it would trigger.
        If InitialUnit.BackColor = UC20_Density_BackColor Then
            Control_MouseClick(DensityBTN, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        End If
        DensityBTN.Visible = False
        DensityBTN.Enabled = False
        GoTo PostInit


Jump:

        ' True for a volume and a mass, either way round. Any other pair of different categories
        ' falls back to Init and hides the density button.
        If (IntStr.StartsWith("ml") And ConStr.StartsWith("mg")) Or (IntStr.StartsWith("mg") And ConStr.StartsWith("ml")) Then
            ' Reached only for a volume and mass pair. Control then falls through to PostInit.
            DensityBTN.Visible = True
            DensityBTN.Enabled = True
        Else
            GoTo Init
        End If

PostInit:
        ' Every path that passes the category check ends here, whether DensityBTN was shown or
        ' hidden.
        IsQCSlot()
    End Sub

End Class
