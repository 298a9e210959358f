' Saves the current unit pair as a numbered Quick-Convert slot in the current user's registry,
' deletes such a slot after a confirmation prompt, reloads number display settings, and steps the
' cooking panel through stages 0 to 2. Save_QCSlot finds the first numbered slot with no values
' and writes the group, unit codes, display names and Intr_Convert flag into it. It then relabels
' Option_QConBTN "Delete" and stores the slot number in the tag of the button's background image.
' Dele_QCSlot reads that number back from the sender's background image tag and removes the slot's
' eight values. SPC_Cooking_NextStage calls ReInitiate first, hides the controls of stages it is
' leaving, then shows and fills the controls of the current stage.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Imports Microsoft.Win32
Imports System.Media
Imports Microsoft.Win32.Registry
Imports System.Xml.XPath
Imports QuickClass
Imports UC20_Module
Imports Converter.Prompt
Imports Converter.TaskbarNotifier
Imports Converter.Classes
Imports Converter.Schedule


Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Advance Cooking"

    Protected Friend Sub Save_QCSlot()

        ' The local RegSTR hides the form field of the same name, so every GetValue/SetValue in
        ' this method works on the Quick_Convert subkey, and Me.RegSTR is needed to reach the
        ' field itself.
        Dim RegSTR As String = Me.RegSTR + "\Quick_Convert"
        Dim Slot_INT As Integer = 0

        ' When no denominator unit is set, it comes from the stored "Den_Int" setting, with "g"
        ' passed to GetValue as the fallback.
        If Den_Unit = Nothing Then
            Den_Unit = GetValue(Me.RegSTR, "Den_Int", "g")
        End If

        ' If either the initial or the converted unit is missing, the empty Then branch runs and
        ' nothing is saved.
        If Int_Unit = Nothing Or Con_Unit = Nothing Then

        Else

            ' Dele_QCSlot removes eight values per slot, so the value count divided by 8 estimates
            ' the number of slots. CInt rounds to even, so 20 values gives 2.5 and then 2, while
            ' 12 values gives 1.5 and then 2.
            Dim SlotCount_INT As Integer = CInt(Registry.CurrentUser.OpenSubKey("Software\Pelronor\Unit Converter\Quick_Convert").ValueCount / 8)

            ' Slots 1 through SlotCount_INT + 1 are checked in order. With 3 full slots, numbers 1
            ' to 4 are tried, so a gap left by a deletion is reused before a new number is taken.
            While Slot_INT <> SlotCount_INT + 1

                Slot_INT += 1

                ' A slot counts as free only when all five of these values are absent. Thumb is
                ' tested with Is Nothing, while the others are tested with = Nothing.
                If GetValue(RegSTR, "Int_Unit_" & Slot_INT, Nothing) = Nothing And _
                    GetValue(RegSTR, "Con_Unit_" & Slot_INT, Nothing) = Nothing And _
                    GetValue(RegSTR, "Den_Unit_" & Slot_INT, Nothing) = Nothing And _
                    GetValue(RegSTR, "Conversion_Group_" & Slot_INT, Nothing) = Nothing And _
                    GetValue(RegSTR, "Thumb_" & Slot_INT, Nothing) Is Nothing Then

                    ' The group name is the first menu item's text up to its first space, or the
                    ' whole text when it has no space. For example, "Length (m)" gives "Length".
                    Dim SlotSep_IN As Integer = Me.Conversion_Menu.MenuItems.Item(0).Text.IndexOf(" ")
                    Dim ConversionGroup_STR As String = Nothing

                    If SlotSep_IN = -1 Then
                        ConversionGroup_STR = Me.Conversion_Menu.MenuItems.Item(0).Text
                    Else
                        ConversionGroup_STR = Me.Conversion_Menu.MenuItems.Item(0).Text.Remove(SlotSep_IN)
                    End If

                    SetValue(RegSTR, "Conversion_Group_" & Slot_INT, ConversionGroup_STR)
                    SetValue(RegSTR, "Int_Unit_" & Slot_INT, Int_Unit, RegistryValueKind.String)
                    SetValue(RegSTR, "Den_Unit_" & Slot_INT, Den_Unit, RegistryValueKind.String)
                    SetValue(RegSTR, "Con_Unit_" & Slot_INT, Con_Unit, RegistryValueKind.String)
                    ' IsIntrConvert's result for this unit pair is stored as a DWord alongside the
                    ' unit codes.
                    SetValue(RegSTR, "Intr_Convert_" & Slot_INT, IsIntrConvert(Int_Unit, Con_Unit), RegistryValueKind.DWord)

                    ' Each menu item is compared by Tag with both the initial and the converted
                    ' unit, and a plural display name is written for each match.
                    For Each ITM As Object In Me.Conversion_Menu.MenuItems

                        If CType(ITM, MenuItem).Tag = Int_Unit Then

                            Dim Setvalue_STR As String = Nothing

                            ' The name skips the first two characters and ends before the space
                            ' that precedes "(". For "xxMetre (m)", "(" is at index 8, so
                            ' Substring(2, 5) gives "Metre".
                            Setvalue_STR = ITM.Text.ToString.Substring(2, ITM.Text.ToString.IndexOf("(") - 3)

                            ' The plural rules are tried in this order. A " - UK" or " - US"
                            ' suffix pluralises the word before it, so "Gallon - UK" becomes
                            ' "Gallons - UK". When Bas_Unit is deg_c, the three temperature tags
                            ' get fixed names. Inch becomes Inches and Foot becomes Feet. Stone
                            ' stays unchanged, and any other name gets "s".
                            If Setvalue_STR.EndsWith("UK") Then
                                Setvalue_STR = Setvalue_STR.Replace(" - UK", "s - UK")
                            ElseIf Setvalue_STR.EndsWith("US") Then
                                Setvalue_STR = Setvalue_STR.Replace(" - US", "s - US")
                            ElseIf Bas_Unit = "deg_c" Then
                                If ITM.Tag = "deg_c" Then
                                    Setvalue_STR = "Celsius"
                                ElseIf ITM.Tag = "deg_f" Then
                                    Setvalue_STR = "Fahrenheit"
                                ElseIf ITM.Tag = "deg_k" Then
                                    Setvalue_STR = "Kelvin"
                                End If
                            ElseIf Setvalue_STR.EndsWith("Inch") Then
                                Setvalue_STR += "es"
                            ElseIf Setvalue_STR.EndsWith("Foot") Then
                                Setvalue_STR = Setvalue_STR.Replace("Foot", "Feet")
                            ElseIf Setvalue_STR.EndsWith("Stone") Then

                            Else
                                Setvalue_STR += "s"
                            End If

                            SetValue(RegSTR, "Int_UnitSTR_" & Slot_INT, Setvalue_STR, RegistryValueKind.String)

                        End If

                        ' The same rules apply to the converted unit, and its name is stored under
                        ' Con_UnitSTR_ with the same slot number.
                        If CType(ITM, MenuItem).Tag = Con_Unit Then

                            Dim Setvalue_STR As String = Nothing

                            Setvalue_STR = ITM.Text.ToString.Substring(2, ITM.Text.ToString.IndexOf("(") - 3)

                            If Setvalue_STR.EndsWith("UK") Then
                                Setvalue_STR = Setvalue_STR.Replace(" - UK", "s - UK")
                            ElseIf Setvalue_STR.EndsWith("US") Then
                                Setvalue_STR = Setvalue_STR.Replace(" - US", "s - US")
                            ElseIf Bas_Unit = "deg_c" Then
                                If ITM.Tag = "deg_c" Then
                                    Setvalue_STR = "Celsius"
                                ElseIf ITM.Tag = "deg_f" Then
                                    Setvalue_STR = "Fahrenheit"
                                ElseIf ITM.Tag = "deg_k" Then
                                    Setvalue_STR = "Kelvin"
                                End If
                            ElseIf Setvalue_STR.EndsWith("Inch") Then
                                Setvalue_STR += "es"
                            ElseIf Setvalue_STR.EndsWith("Foot") Then
                                Setvalue_STR = Setvalue_STR.Replace("Foot", "Feet")
                            ElseIf Setvalue_STR.EndsWith("Stone") Then

                            Else
                                Setvalue_STR += "s"
                            End If

                            SetValue(RegSTR, "Con_UnitSTR_" & Slot_INT, Setvalue_STR, RegistryValueKind.String)

                        End If
                    Next

                    ' QC_Slot_Thumb is called with the initial unit and the chosen slot number,
                    ' after all text values are written.
                    QC_Slot_Thumb(Int_Unit, Slot_INT, False)

                    ' The background image tag is the only link from the button to the slot:
                    ' Dele_QCSlot casts its sender to Label and reads the slot number from this
                    ' tag.
                    Option_QConBTN.Text = "Delete"
                    Option_QConBTN.BackgroundImage.Tag = Slot_INT.ToString

                    ' Leaving at once ensures that one save fills exactly one free slot.
                    Exit Sub
                End If
            End While


        End If

    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a value that does not exist does not stop the remaining deletions
    ''' or the view refresh. Each DeleteValue opens the key again in writable mode.
    ''' </summary>
    Protected Friend Sub Dele_QCSlot(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' The slot is deleted only when the prompt returns OK; any other result leaves the
        ' registry unchanged.
        If PresetMode_Text("Are you sure you want to delete this Quick-Convert Slot?", 0, Nothing) = Windows.Forms.DialogResult.OK Then
            ' This is the slot number that Save_QCSlot stored in the background image tag,
            ' converted implicitly to Integer.
            Dim Slot_INT As Integer = CType(sender, Label).BackgroundImage.Tag
            Dim RegSTR As String = "Software\Pelronor\Unit Converter\Quick_Convert"
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Conversion_Group_" & Slot_INT)
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Int_Unit_" & Slot_INT)
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Int_UnitSTR_" & Slot_INT)
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Den_Unit_" & Slot_INT)
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Con_Unit_" & Slot_INT)
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Con_UnitSTR_" & Slot_INT)
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Intr_Convert_" & Slot_INT)
            CurrentUser.OpenSubKey(RegSTR, True).DeleteValue("Thumb_" & Slot_INT)

            ' The form's Tag chooses the refresh. "Selection" reloads the slot list with
            ' Get_QCSlots(0), "Conversion" runs IsQCSlot, and any other tag refreshes nothing.
            If Me.Tag = "Selection" Then
                Get_QCSlots(0)
            ElseIf Me.Tag = "Conversion" Then
                IsQCSlot()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This reads DP, DS and IN with defaults 3, 1 and 1, and applies each only when its stored
    ''' value is numeric. The fields are updated even when no NumericUpDown is passed, as happens
    ''' from SPC_Cooking_NextStage. On Error Resume Next skips any setting the control rejects.
    ''' </summary>
    Protected Friend Sub ReInitiate(Optional ByVal Numeric As Windows.Forms.NumericUpDown = Nothing)
        On Error Resume Next
        If IsNumeric(GetValue(RegSTR, "DP", 3)) = True Then
            DP_Int = CType(GetValue(RegSTR, "DP", 3), Integer)
            If Numeric IsNot Nothing Then
                Numeric.DecimalPlaces = DP_Int
            End If
        End If
        If IsNumeric(GetValue(RegSTR, "DS", 1)) = True Then
            ' The numeric value converts to Boolean, so 0 means no thousands separator and any
            ' other number means a separator is shown.
            DS_Boo = CType(GetValue(RegSTR, "DS", 1), Boolean)
            If Numeric IsNot Nothing Then
                Numeric.ThousandsSeparator = DS_Boo
            End If
        End If
        If IsNumeric(GetValue(RegSTR, "IN", 1)) = True Then
            ' The increment is read as Decimal, so fractional steps such as 0.5 are kept.
            IN_Dec = CType(GetValue(RegSTR, "IN", 1), Decimal)
            If Numeric IsNot Nothing Then
                Numeric.Increment = IN_Dec
            End If
        End If
    End Sub

    ''' <summary>
    ''' AddStage False redraws the current stage without moving, and Back True steps backward. The
    ''' stage is clamped to 0 to 2, so moving forward from 2 stays at 2 and moving back from 0 stays
    ''' at 0.
    ''' </summary>
    Protected Friend Sub SPC_Cooking_NextStage(Optional ByVal AddStage As Boolean = True, Optional ByVal Back As Boolean = False)
        ReInitiate()
        If AddStage = True Then
            If Back = False Then
                If SPC_Cooking_Stage < 2 Then
                    SPC_Cooking_Stage += 1
                End If
            Else
                If SPC_Cooking_Stage > 0 Then
                    SPC_Cooking_Stage -= 1
                End If
            End If
        End If
        ' The stage selector, the add button and the convert button are shown in every stage; the
        ' Select Case below then sets their text and enabled state.
        With SPC_Cooking_Selection_Stage
            .Enabled = True
            .Visible = True
        End With
        SPC_Cooking_Option_AddIngBTN.Visible = True
        SPC_Cooking_Option_ConvertBTN.Visible = True
        ' The hiding blocks run before the Select Case, so each control of a stage other than the
        ' current one is turned off before the current stage's controls are turned on.
        If SPC_Cooking_Stage <> 0 Then

            With SPC_Cooking_Recipe_DescBTN
                .Enabled = False
                .Visible = False
            End With

            With SPC_Cooking_Recipe_DescTXT
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_Recipe_NameTXT
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_Recipe_ServeLB
                .Enabled = False
                .Visible = False
            End With

            With SPC_Cooking_Recipe_ServeNUD
                .Enabled = False
                .Visible = False
            End With

        End If

        ' Outside stage 1, the ingredient entry controls are hidden and the unit box's back colour
        ' is reset to UC20_Button_BackColor.
        If SPC_Cooking_Stage <> 1 Then
            With SPC_Cooking_InitialVal
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_InitialUnit
                .Enabled = False
                .Visible = False
            End With

            With SPC_Cooking_IngredientTXT
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_ConvertBTN
                .Enabled = False
                .Visible = False
            End With
            SPC_Cooking_InitialUnit.BackColor = UC20_Button_BackColor
        End If

        ' Outside stage 2, the ingredient list, its serving controls and the navigation arrows are
        ' hidden, and the next-stage button is shown again.
        If SPC_Cooking_Stage <> 2 Then
            With SPC_Cooking_Option_SaveBTN
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_NextStageBTN
                .Enabled = True
                .Visible = True
            End With

            With SPC_Cooking_IngredLST_Panel
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_Ingred_ServeLB
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_Ingred_ServeNUD
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_Blank_1
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_Nav_Up
                .Enabled = False
                .Visible = False
            End With
            With SPC_Cooking_Nav_Dw
                .Enabled = False
                .Visible = False
            End With
        End If
        Select Case SPC_Cooking_Stage

            Case 0
                With SPC_Cooking_Option_AddIngBTN
                    .Text = "Import Recipe"
                    .Enabled = True
                    .Visible = True
                End With
                With SPC_Cooking_Option_ReseBTN
                    .Enabled = True
                    .Visible = True
                End With

                With SPC_Cooking_Option_ConvertBTN
                    .Enabled = False
                    .Visible = True
                End With
                With SPC_Cooking_Recipe_DescBTN
                    .Enabled = True
                    .Visible = True
                End With
                With SPC_Cooking_Recipe_NameTXT
                    .Enabled = True
                    .Visible = True
                    ' "Untitled Recipe" is the stored placeholder and "Recipe Name" is the prompt
                    ' text. This mapping and the one in Case 1 convert between the two in both
                    ' directions.
                    If SPC_Cooking_Recipe_NameSTR <> "Untitled Recipe" Then
                        .Text = SPC_Cooking_Recipe_NameSTR
                    Else
                        .Text = "Recipe Name"
                    End If

                End With
                With SPC_Cooking_Recipe_ServeLB
                    .Enabled = True
                    .Visible = True
                End With

                With SPC_Cooking_Recipe_ServeNUD
                    .Enabled = True
                    .Visible = True
                    ' For an Integer, Nothing is 0, so a serving count of 0 is treated as unset
                    ' and the box falls back to its Minimum.
                    If SPC_Cooking_Recipe_ServeINT <> Nothing Then
                        .Value = SPC_Cooking_Recipe_ServeINT
                    Else
                        .Value = .Minimum
                    End If
                End With
            Case 1
                ' Moving into stage 1 captures the name and serving count from the stage 0
                ' controls. Leaving the prompt text in place stores "Untitled Recipe".
                If SPC_Cooking_Recipe_NameTXT.Text <> "Recipe Name" Then
                    SPC_Cooking_Recipe_NameSTR = SPC_Cooking_Recipe_NameTXT.Text
                Else
                    SPC_Cooking_Recipe_NameSTR = "Untitled Recipe"
                End If
                ' The stored serving count is later copied into the stage 2 serving box.
                SPC_Cooking_Recipe_ServeINT = SPC_Cooking_Recipe_ServeNUD.Value
                With SPC_Cooking_Option_AddIngBTN
                    .Text = "Add Ingredient"
                    .Enabled = True
                    .Visible = True
                End With
                With SPC_Cooking_Option_ReseBTN
                    .Enabled = True
                    .Visible = True
                End With
                With SPC_Cooking_Option_ConvertBTN
                    .Enabled = True
                    .Visible = True
                End With

                With SPC_Cooking_InitialVal
                    .Enabled = True
                    .Visible = True
                End With

                With SPC_Cooking_InitialUnit
                    .Enabled = True
                    .Visible = True
                End With

                With SPC_Cooking_IngredientTXT

                    .Enabled = True
                    .Visible = True
                End With
                ' Focus moves to the quantity box so the first ingredient can be typed at once.
                SPC_Cooking_InitialVal.Focus()

            Case 2

                With SPC_Cooking_Option_AddIngBTN
                    .Text = "Print Recipe"
                    .Enabled = True
                    .Visible = True
                End With

                ' Reset is disabled but still visible in stage 2, and Convert is hidden.
                SPC_Cooking_Option_ReseBTN.Enabled = False

                With SPC_Cooking_Option_ConvertBTN
                    .Visible = False
                    .Enabled = False
                End With
                With SPC_Cooking_Option_SaveBTN
                    .Enabled = True
                    .Visible = True
                End With

                With SPC_Cooking_NextStageBTN
                    .Enabled = False
                    .Visible = False
                End With
                ' The ingredient list is filled before its panel is enabled and shown.
                Get_IngredientLST()
                With SPC_Cooking_IngredLST_Panel

                    .Enabled = True
                    .Visible = True
                End With
                With SPC_Cooking_Ingred_ServeLB
                    .Enabled = True
                    .Visible = True
                End With
                With SPC_Cooking_Ingred_ServeNUD
                    .Enabled = True
                    .Visible = True
                    ' The serving count captured when leaving stage 0 is copied here, and the box
                    ' is sent behind the other controls.
                    .Value = SPC_Cooking_Recipe_ServeINT
                    .SendToBack()
                End With
                With SPC_Cooking_Blank_1
                    .Enabled = True
                    .Visible = True
                    ' SPC_Cooking_Blank_1 is brought to the front after the serving box is sent
                    ' back, so it is drawn over any overlapping control.
                    .BringToFront()
                End With
                With SPC_Cooking_Nav_Up
                    .Enabled = True
                    .Visible = True
                End With
                ' Both navigation arrows are enabled only in stage 2, together with the ingredient
                ' list panel.
                With SPC_Cooking_Nav_Dw
                    .Enabled = True
                    .Visible = True
                End With

        End Select
    End Sub

#End Region

End Class
