' Switches the form into its cooking mode. Every direct child control not tagged SPC_Cooking or
' Global is disabled and hidden, the instruction image is set, and the shared timer is tagged and
' started with the stage counter at zero. On the first call only, it configures the mode's
' controls, adds them hidden, and wires their mouse, focus and value events to the form's shared
' handlers such as Control_MouseClick and Control_ValueChanged, so their behaviour lives in those
' handlers. A control named SPC_Cooking_Selection_Stage on the form marks that this setup has
' already run. Every call then clears the entered value and the Int_Val, Con_Val and Den_* fields,
' restores the default unit image, and ends with SPC_Cooking_NextStage(False, False).
Partial Public Class main
    Inherits Form

    ''' <summary>
    ''' The sender and event arguments are used only by being passed on to GetDefaultUnit near the
    ''' end. Calling this again is expected: the guarded block keeps each handler from being
    ''' attached twice, while the reset steps after that block run on every call.
    ''' </summary>
    Protected Friend Sub Initiate_Cooking(sender As Object, e As EventArgs)

        'existing controls disabling
        For Each ctrl In Me.Controls
            ' Me.Controls enumerates as Object, so ctrl is late bound and this check keeps the Tag
            ' access to controls. Only direct children of the form are visited, so controls inside
            ' a panel are not changed by this loop.
            If TypeOf ctrl Is Control Then
                ' A control is hidden only when its Tag matches neither string. In a late-bound
                ' string comparison a Tag of Nothing compares as an empty string, so untagged
                ' controls are hidden as well. Controls already tagged SPC_Cooking are left in
                ' whatever state they had.
                If ctrl.Tag = "SPC_Cooking" = False And ctrl.Tag = "Global" = False Then
                    ' Disabling as well as hiding means the other modes' controls cannot take
                    ' focus or keyboard input while this mode is active.
                    ctrl.Enabled = False
                    ctrl.Visible = False
                End If
            End If
        Next ctrl
        ' Calls the shared click handler directly, with QC_Arr_Dwn as sender and
        ' EMU_MouseClick_RHT as the event arguments, so it takes the same path as a mouse click on
        ' that control.
        Control_MouseClick(QC_Arr_Dwn, EMU_MouseClick_RHT)

        'image setting and timer starting
        InstructionPic.BackgroundImage = My.Resources.SPC_Cooking_Stage
        ' The timer carries the same tag string as the mode's controls, so code that reads
        ' GlobalTimer.Tag can tell which mode started it.
        GlobalTimer.Tag = "SPC_Cooking"
        GlobalTimer.Start()
        ' The stage counter is reset before the setup block, so each entry into the mode starts at
        ' stage 0 even when that block is skipped.
        SPC_Cooking_Stage = 0

        'initializing controls
        With Me
            ' This is the once-only guard. ContainsKey matches on Name, which is set a few lines
            ' below, and the control is only put on the form by the AddRange at the end of this
            ' block. On any later call the key is found, and the whole setup, including every
            ' AddHandler, is skipped.
            If .Controls.ContainsKey("SPC_Cooking_Selection_Stage") = False Then
                ' This control is not added inside its own block. It joins the form in the
                ' AddRange below, and that addition is what turns the guard above true.
                With SPC_Cooking_Selection_Stage
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_Stage
                    .Image = Nothing
                    .Location = New Point(6, 47)
                    .Name = "SPC_Cooking_Selection_Stage"
                    .Size = New Size(30, 23)
                    .Tag = "SPC_Cooking"
                    .Visible = False
                    GlobalToolTip.SetToolTip(SPC_Cooking_Selection_Stage, "Go Back to the Selection Stage")
                    ' Double clicks are routed to the same click handler. A quick second click is
                    ' then handled as another click rather than lost.
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With

                ' This control has the same location and size as the Print option below, so the
                ' two overlap if both are shown.
                With SPC_Cooking_Option_AddIngBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 77)
                    .Name = "SPC_Cooking_Option_AddIngBTN"
                    .Size = New Size(85, 17)
                    .Tag = "SPC_Cooking"
                    .Text = "Add Ingredient"
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    ' Unlike the four controls left to the AddRange, each option button is put on
                    ' the form inside its own block.
                    Me.Controls.Add(Me.SPC_Cooking_Option_AddIngBTN)
                End With

                ' This control has the same location and size as the Add Ingredient option above.
                With SPC_Cooking_Option_PrintBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 77)
                    .Name = "SPC_Cooking_Option_PrintBTN"
                    .Size = New Size(85, 17)
                    .Tag = "SPC_Cooking"
                    .Text = "Print"
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Me.SPC_Cooking_Option_PrintBTN)
                End With

                ' Its Name is SPC_Cooking_Option_ResetBTN, so any lookup by name must use that
                ' spelling, not the field's.
                With SPC_Cooking_Option_ReseBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 102)
                    .Name = "SPC_Cooking_Option_ResetBTN"
                    .Size = New Size(50, 17)
                    .Tag = "SPC_Cooking"
                    .Text = "Reset"
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Me.SPC_Cooking_Option_ReseBTN)
                End With

                ' Convert and Save share the location (10, 127) and the size 50 by 17, so they
                ' overlap if both are shown.
                With SPC_Cooking_Option_ConvertBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Generic_BackgroundImage
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 127)
                    .Name = "SPC_Cooking_Option_ConvertBTN"
                    .Size = New Size(50, 17)
                    .Tag = "SPC_Cooking"
                    .Text = "Convert"
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Me.SPC_Cooking_Option_ConvertBTN)
                End With

                With SPC_Cooking_Option_SaveBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Generic_BackgroundImage
                    .ForeColor = UC20_Density_BackColor
                    .Location = New Point(10, 127)
                    .Name = "SPC_Cooking_Option_SaveBTN"
                    .Size = New Size(50, 17)
                    .Tag = "SPC_Cooking"
                    .Text = "Save"
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Me.SPC_Cooking_Option_SaveBTN)
                End With

                ' This is a NumericUpDown for the amount being converted. It is not added here;
                ' the AddRange below puts it on the form.
                With SPC_Cooking_InitialVal
                    .AutoSize = False
                    .Location = New Point(125, 83)
                    ' The range is 0 to 1,000,000,000. With ThousandsSeparator set, the upper end
                    ' displays as 1,000,000,000.
                    .Maximum = 1000000000
                    ' The width may grow from 108 up to 195 pixels, but the height is capped at
                    ' 20.
                    .MaximumSize = New Size(195, 20)
                    .Minimum = 0
                    .Name = "SPC_Cooking_InitialVal"
                    .Size = New Size(108, 20)
                    .Tag = "SPC_Cooking"
                    .ThousandsSeparator = True
                    .TextAlign = HorizontalAlignment.Right
                    .UpDownAlign = LeftRightAlignment.Left
                    .Visible = False
                    AddHandler .Enter, AddressOf SPC_Cooking_InitialVal_Enter
                    AddHandler .GotFocus, AddressOf SPC_Cooking_InitialVal_GotFocus
                    AddHandler .ValueChanged, AddressOf Control_ValueChanged
                    ' Key presses while the amount has focus go to the form's own KeyDown handler,
                    ' so form-level keys still work from this field.
                    AddHandler .KeyDown, AddressOf main_KeyDown
                End With

                ' The unit button's BackgroundImage is not set here. It is assigned on every call
                ' near the end, from GetDefaultUnit.
                With SPC_Cooking_InitialUnit
                    .AutoSize = False
                    .BackColor = UC20_Button_BackColor
                    .Image = My.Resources.cu_normal
                    .Location = New Point(233, 83)
                    .Name = "SPC_Cooking_InitialUnit"
                    .Size = New Size(32, 20)
                    .Tag = "SPC_Cooking"
                    .Text = Nothing
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With

                ' The button starts disabled, so it ignores clicks until other code enables it.
                With SPC_Cooking_ConvertBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.Button_Convert
                    .Enabled = False
                    .Image = My.Resources.Button_Convert_Normal
                    .Location = New Point(135, 139)
                    .Name = "SPC_Cooking_ConvertBTN"
                    .Size = New Size(65, 21)
                    .Tag = "SPC_Cooking"
                    .Text = Nothing
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Me.SPC_Cooking_ConvertBTN)
                End With

                ' This custom button keeps separate base, hover, normal and pressed images.
                With SPC_Cooking_Recipe_DescBTN
                    .BackIMG = True
                    .BaseIMG = My.Resources.rcp_Description
                    .HoveIMG = My.Resources.rcp_Description_Hover
                    .NormIMG = My.Resources.rcp_Description_Normal
                    .PresIMG = My.Resources.rcp_Description_Press
                    ' These two lines must follow the image assignments, because they copy from
                    ' BaseIMG and NormIMG. Earlier, they would pick up whatever those properties
                    ' held before.
                    .BackgroundImage = .BaseIMG
                    .Image = .NormIMG
                    .Location = New Point(98, 47)
                    .Size = New Size(24, 20)
                    .Tag = "SPC_Cooking"
                    .Visible = False
                    GlobalToolTip.SetToolTip(SPC_Cooking_Recipe_DescBTN, "Write a Short Description about the Recipe")
                    ' The events are reached through a cast to Control. Unlike the option buttons,
                    ' this button gets MouseUp but no MouseHover or MouseLeave handler.
                    AddHandler TryCast(SPC_Cooking_Recipe_DescBTN, Control).MouseDown, AddressOf Control_MouseDown
                    AddHandler TryCast(SPC_Cooking_Recipe_DescBTN, Control).MouseUp, AddressOf Control_MouseUp
                    AddHandler TryCast(SPC_Cooking_Recipe_DescBTN, Control).MouseClick, AddressOf Control_MouseClick
                    AddHandler TryCast(SPC_Cooking_Recipe_DescBTN, Control).MouseDoubleClick, AddressOf Control_MouseClick
                    Me.Controls.Add(Me.SPC_Cooking_Recipe_DescBTN)
                End With

                ' MaxLength caps typed input at 200 characters. It does not limit text assigned in
                ' code, such as the SPC_Cooking_Recipe_Desc value copied in once at setup.
                With SPC_Cooking_Recipe_DescTXT
                    .ForeColor = Color.DimGray
                    .Location = New Point(98, 70)
                    .MaxLength = 200
                    .Multiline = True
                    .Size = New Size(167, 67)
                    .Text = SPC_Cooking_Recipe_Desc
                    .Tag = "SPC_Cooking"
                    .Visible = False
                    AddHandler .Enter, AddressOf Control_Enter
                    AddHandler .Leave, AddressOf Control_Leave
                    ' Text edits go through the same Control_ValueChanged handler as the numeric
                    ' fields.
                    AddHandler .TextChanged, AddressOf Control_ValueChanged
                    Me.Controls.Add(Me.SPC_Cooking_Recipe_DescTXT)
                End With

                ' The name box occupies the same spot and size as the ingredient selector below,
                ' at (125, 47) and 140 by 21. It has no change handler, only Enter and Leave.
                With SPC_Cooking_Recipe_NameTXT
                    .ForeColor = Color.DimGray
                    .Location = New Point(125, 47)
                    .Name = "SPC_Cooking_Recipe_NameTXT"
                    .Size = New Size(140, 21)
                    .Tag = "SPC_Cooking"
                    .Text = "Recipe Name"
                    .TextAlign = HorizontalAlignment.Center
                    .Visible = False
                    AddHandler .Enter, AddressOf Control_Enter
                    AddHandler .Leave, AddressOf Control_Leave
                    Me.Controls.Add(Me.SPC_Cooking_Recipe_NameTXT)
                End With

                With SPC_Cooking_Recipe_ServeLB
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    ' Each label and numeric box gets its own new Font object. Because this runs
                    ' only inside the guard, that happens once.
                    .Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
                    .ForeColor = Color.DimGray
                    .Location = New Point(169, 83)
                    .Name = "SPC_Cooking_Recipe_ServeLB"
                    .Size = New Size(50, 20)
                    .Tag = "SPC_Cooking"
                    .Text = "Serves: "
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Visible = False
                    Me.Controls.Add(Me.SPC_Cooking_Recipe_ServeLB)
                End With

                ' This is the recipe's serving count.
                With SPC_Cooking_Recipe_ServeNUD
                    .AutoSize = False
                    .Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                    .ForeColor = Color.Black
                    .Location = New Point(224, 83)
                    ' NumericUpDown raises Value to the new Minimum, so the default 0 becomes 1
                    ' here. Assigning a Value outside Minimum to Maximum throws, which is why the
                    ' bounds are set first.
                    .Minimum = 1
                    .Maximum = 100
                    .Name = "SPC_Cooking_Recipe_ServeNUD"
                    .Size = New Size(41, 20)
                    .Tag = "SPC_Cooking"
                    .TextAlign = HorizontalAlignment.Center
                    ' This ties the start value to the lower bound; with Minimum 1, Value becomes
                    ' 1.
                    .Value = .Minimum
                    .Visible = False
                    AddHandler .GotFocus, AddressOf SPC_Cooking_Recipe_ServeNUD_GotFocus
                    ' Only double clicks reach the click handler here; there is no MouseClick
                    ' handler.
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Me.SPC_Cooking_Recipe_ServeNUD)
                End With

                ' Items, SelectedIndex and SelectedItemChanged make this a DomainUpDown. It starts
                ' disabled and holds only the "Ingredient Name" entry.
                With SPC_Cooking_IngredientTXT
                    .Enabled = False
                    .ForeColor = Color.DimGray
                    .Location = New Point(125, 47)
                    .Name = "SPC_Cooking_Recipe_IngredientTXT"
                    .Size = New Size(140, 21)
                    .Tag = "SPC_Cooking"
                    .TextAlign = HorizontalAlignment.Center
                    .UpDownAlign = LeftRightAlignment.Left
                    .Visible = False
                    ' Removing before adding keeps exactly one "Ingredient Name" item.
                    ' SelectedIndex 0 selects it only while it is the first item.
                    ' Mono keeps the old selection through a removal, so it is dropped first.
                    .SelectedIndex = -1
                    If .Items.Contains("Ingredient Name") = True Then .Items.Remove("Ingredient Name")
                    .Items.Add("Ingredient Name")
                    .SelectedIndex = 0
                    AddHandler .Enter, AddressOf Control_Enter
                    AddHandler .Leave, AddressOf Control_Leave
                    AddHandler .SelectedItemChanged, AddressOf Control_ValueChanged
                    ' This control's double click goes to Control_MouseDoubleClick, not the shared
                    ' click handler the other controls use.
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseDoubleClick
                    Me.Controls.Add(Me.SPC_Cooking_IngredientTXT)
                End With

                ' With AutoSize on and a minimum width of 169, the label keeps at least the
                ' panel's width and takes whatever height its text needs. Text taller than the
                ' panel's 133 pixels is cut off by the panel.
                With SPC_Cooking_IngredLST
                    .AutoEllipsis = True
                    .AutoSize = True
                    .BackColor = Color.Transparent
                    .Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                    .ForeColor = Color.DimGray
                    .Location = New Point(0, 0)
                    .MinimumSize = New Size(169, 0)
                    .Name = "SPC_Cooking_IngredLST"
                    .Size = New Size(169, 100)
                    .Tag = "SPC_Cooking"
                    ' The label lives inside the panel, not on the form. Its (0, 0) location is
                    ' relative to the panel, and the mode-switch loop at the top never reaches it.
                    Me.SPC_Cooking_IngredLST_Panel.Controls.Add(SPC_Cooking_IngredLST)
                End With

                ' The panel sits at (95, 40), so the label inside it shows at form position (95,
                ' 40). The Scroll Up and Scroll Down buttons sit just below the panel's bottom
                ' edge at 173.
                With SPC_Cooking_IngredLST_Panel
                    .BackColor = Color.Transparent
                    .Location = New Point(95, 40)
                    .Name = "SPC_Cooking_IngredLST_Panel"
                    .Size = New Size(169, 133)
                    .Tag = "SPC_Cooking"
                    .Visible = False
                    Me.Controls.Add(Me.SPC_Cooking_IngredLST_Panel)
                End With

                ' Its Name, SPC_Cooking_IngredLST, is the same as the list label's. A name lookup
                ' in Me.Controls finds this one, because the other label sits in the panel's
                ' collection.
                With SPC_Cooking_Ingred_ServeLB
                    .AutoEllipsis = False
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.SPC_Cooking_Ingred_ServeLB_Background
                    .ForeColor = Color.DimGray
                    .Location = New Point(45, 173)
                    .Name = "SPC_Cooking_IngredLST"
                    .Size = New Size(74, 19)
                    .Tag = "SPC_Cooking"
                    .Visible = False
                    Me.Controls.Add(Me.SPC_Cooking_Ingred_ServeLB)
                End With

                ' The bounds here are the same 1 to 100 as the recipe servings. Unlike that
                ' control, value changes here go to Control_ValueChanged.
                With SPC_Cooking_Ingred_ServeNUD
                    .Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                    .Location = New Point(118, 173)
                    .Minimum = 1
                    .Maximum = 100
                    .Name = "SPC_Cooking_Ingred_ServeNUD"
                    .Size = New Size(41, 20)
                    .Tag = "SPC_Cooking"
                    .TextAlign = HorizontalAlignment.Center
                    .Value = 1
                    .Visible = False
                    AddHandler .GotFocus, AddressOf SPC_Cooking_Ingred_ServeNUD_GotFocus
                    AddHandler .ValueChanged, AddressOf Control_ValueChanged
                    Me.Controls.Add(Me.SPC_Cooking_Ingred_ServeNUD)
                End With

                ' This button starts enabled, unlike the Convert button beside it. It shares that
                ' button's normal image and joins the form through the AddRange.
                With SPC_Cooking_NextStageBTN
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .BackgroundImage = My.Resources.NextStageBTN
                    .Enabled = True
                    .Image = My.Resources.Button_Convert_Normal
                    .Location = New Point(200, 139)
                    .Name = "SPC_Cooking_NextStageBTN"
                    .Size = New Size(65, 21)
                    .Tag = "SPC_Cooking"
                    .Text = Nothing
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With

                ' This control has no event handlers; it only fills space between the serving box
                ' and the scroll buttons.
                With SPC_Cooking_Blank_1
                    .BackgroundImage = My.Resources.SPC_Cooking_Blank
                    .Location = New Point(158, 173)
                    ' The control takes its size from the image, so BackgroundImage must already
                    ' be set when this line runs.
                    .Size = .BackgroundImage.Size
                    .Tag = "SPC_Cooking"
                    .TabStop = False
                    .Visible = False
                    Me.Controls.Add(SPC_Cooking_Blank_1)
                End With

                ' The Up and Down buttons share hover, normal and pressed images and differ only
                ' in their base image. They sit side by side at x 172 and 203.
                With SPC_Cooking_Nav_Up
                    .BackIMG = True
                    .BaseIMG = My.Resources.SPC_Cooking_Nav_Up
                    .HoveIMG = My.Resources.SPC_Cooking_Nav_Hover
                    .NormIMG = My.Resources.SPC_Cooking_Nav_Normal
                    .PresIMG = My.Resources.SPC_Cooking_Nav_Press
                    .BackgroundImage = .BaseIMG
                    .Image = .NormIMG
                    .Location = New Point(172, 173)
                    .Size = New Size(32, 20)
                    .Tag = "SPC_Cooking"
                    .Visible = False
                    GlobalToolTip.SetToolTip(SPC_Cooking_Nav_Up, "Scroll Up")
                    AddHandler TryCast(SPC_Cooking_Nav_Up, Control).MouseDown, AddressOf Control_MouseDown
                    AddHandler TryCast(SPC_Cooking_Nav_Up, Control).MouseUp, AddressOf Control_MouseUp
                    AddHandler TryCast(SPC_Cooking_Nav_Up, Control).MouseClick, AddressOf Control_MouseClick
                    AddHandler TryCast(SPC_Cooking_Nav_Up, Control).MouseDoubleClick, AddressOf Control_MouseClick
                    Me.Controls.Add(SPC_Cooking_Nav_Up)
                End With

                With SPC_Cooking_Nav_Dw
                    .BackIMG = True
                    .BaseIMG = My.Resources.SPC_Cooking_Nav_Down
                    .HoveIMG = My.Resources.SPC_Cooking_Nav_Hover
                    .NormIMG = My.Resources.SPC_Cooking_Nav_Normal
                    .PresIMG = My.Resources.SPC_Cooking_Nav_Press
                    .BackgroundImage = .BaseIMG
                    .Image = .NormIMG
                    .Location = New Point(203, 173)
                    .Size = New Size(32, 20)
                    .Tag = "SPC_Cooking"
                    .Visible = False
                    GlobalToolTip.SetToolTip(SPC_Cooking_Nav_Dw, "Scroll Down")
                    AddHandler TryCast(SPC_Cooking_Nav_Dw, Control).MouseDown, AddressOf Control_MouseDown
                    AddHandler TryCast(SPC_Cooking_Nav_Dw, Control).MouseUp, AddressOf Control_MouseUp
                    AddHandler TryCast(SPC_Cooking_Nav_Dw, Control).MouseClick, AddressOf Control_MouseClick
                    AddHandler TryCast(SPC_Cooking_Nav_Dw, Control).MouseDoubleClick, AddressOf Control_MouseClick
                    Me.Controls.Add(SPC_Cooking_Nav_Dw)
                End With

                ' These four controls were configured above but not added there. Adding
                ' Selection_Stage here is what makes the guard at the top skip setup on later
                ' calls.
                .Controls.AddRange(New Control() {Me.SPC_Cooking_Selection_Stage, _
                                                  Me.SPC_Cooking_InitialVal, _
                                                  Me.SPC_Cooking_InitialUnit, _
                                                  Me.SPC_Cooking_NextStageBTN})
            End If
            ' Everything from here runs on every call, whether or not the setup block ran.
            ReInitiate(SPC_Cooking_InitialVal)
            ' Assigning the value raises ValueChanged into Control_ValueChanged when the value
            ' actually changes, for example from 250 to 0. That handler runs before the fields
            ' below are cleared.
            SPC_Cooking_InitialVal.Value = SPC_Cooking_InitialVal.Minimum
            ' Int_Val, Con_Val and Den_Unit are set to Nothing, while the two density numbers are
            ' set to an explicit 0.
            Int_Val = Nothing
            Con_Val = Nothing
            Den_Val = 0
            Den_Bas = 0
            Den_Unit = Nothing
            ' Restores the unit button's normal colour, in case it was changed while the mode was
            ' last in use.
            SPC_Cooking_InitialUnit.BackColor = UC20_Button_BackColor
            ' The sender and event arguments this method received are passed straight to
            ' GetDefaultUnit, together with False.
            SPC_Cooking_InitialUnit.BackgroundImage = GetDefaultUnit(sender, e, False)
            ' The stage step comes last, after every value above has been reset, so it starts from
            ' the cleared state.
            SPC_Cooking_NextStage(False, False)
        End With
    End Sub

End Class
