' Handles mouse clicks from many controls in one method, Control_MouseClick, which tells them
' apart by reference, type, Name and Tag, read late bound through Object, and then changes state
' shared across the form. That state covers the unit keys Int_Unit, Con_Unit and Den_Unit, the
' values Int_Val, Con_Val and Den_Val, Caller_Val, the cooking stage and the parallel ingredient
' arrays. A left click first copies typed text into top-level number boxes, then takes one branch.
' Most branches either start a converter, switch a label's mode (its BackColor serves as the mode
' flag), or set Caller_Val and open the shared Conversion_Menu. A right click hides the
' quick-convert arrows, deletes a filled quick-convert slot, or jumps back into the left-click
' branches at LeftClick. Some branches call this handler again with a synthetic click followed by
' Control_MouseLeave, so that they reuse the reset and toggle branches.
Imports Converter.Function_Library, System.Threading, System.Collections.ObjectModel
Imports System.Threading.Thread
Imports System.Math
Imports Microsoft.Win32
Imports Pelronor_ClassLibrary
Imports Pelronor_ClassLibrary.UC20_Module

Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region " Form "

#Region " Mouse "

#Region " Control "

    ''' <summary>
    ''' Only Left and Right buttons do anything. The left-click branches are tested in order, so a
    ''' control that matches an earlier test, for example by Tag, never reaches a later one.
    ''' </summary>
    Protected Friend Sub Control_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Checks which button was clicked and opens the appropriate menu.

        If e.Button = MouseButtons.Left Then
            ' What a number box shows counts before any button reads it: under Mono a box can miss
            ' the first change typed after a refresh and keep its old Value.
            For Each Numeric As NumericUpDown In Controls.OfType(Of NumericUpDown)()
                ' Controls is the form's own collection, so number boxes inside panels or other
                ' containers are not visited. Text that is not numeric is left alone, and a value
                ' outside the range is clamped; for example, text 150 with Maximum 100 gives Value
                ' 100.
                If IsNumeric(Numeric.Text) AndAlso CDec(Numeric.Text) <> Numeric.Value Then
                    Numeric.Value = Math.Max(Numeric.Minimum, Math.Min(Numeric.Maximum, CDec(Numeric.Text)))
                End If
            Next

            ' A left click on either scroll arrow ends here, before any branch below. A right
            ' click on them is handled in the Right branch instead.
            If sender Is Me.QC_Arr_Up = True Or sender Is Me.QC_Arr_Dwn = True Then
                Exit Sub
            End If
' The GoTo in the Right branch jumps here, so a right click that lands here skips the number-box
' sync and the arrow check above.
LeftClick:
            If TypeOf sender Is Panel Then
                ' Of all panels, only QC_Panel reacts. A left click gives it the scroll background
                ' if it has none and shows both arrows, and a right click undoes this.
                If sender Is QC_Panel Then
                    Dim p_crt As Panel = DirectCast(sender, Panel)
                    If p_crt.BackgroundImage Is Nothing Then
                        p_crt.BackgroundImage = My.Resources.qc_panel_scroll3
                    End If
                    Me.QC_Arr_Up.Visible = True
                    Me.QC_Arr_Dwn.Visible = True
                    p_crt = Nothing
                End If
            ElseIf TypeOf sender Is UC20_Module.Web_Label Or TypeOf sender Is System.Windows.Forms.Label Then
                ' Selection buttons carry the Tag "Selection". A quick-convert slot whose tooltip
                ' marks it as empty is ignored.
                If sender.Tag = "Selection" And Not GlobalToolTip.GetToolTip(sender) = "Empty Quick-Convert Slot" Then
                    sender.Image = My.Resources.Button_Hover 'Changes the button image to look hovered.
                    ' Quick-convert slot buttons are told apart from other selection buttons by
                    ' the QC_ name prefix.
                    If sender.Name.ToString.StartsWith("QC_") Then
                        ' A slot's registry value names end with the slot number that Get_QCSlots
                        ' put in the Tag of the button's thumbnail. If the Quick_Convert key is
                        ' missing, GetValue returns Nothing instead of these defaults.
                        UC20CA_Initiate(Registry.GetValue(RegSTR & "\Quick_Convert", "Conversion_Group_" & sender.BackgroundImage.Tag, "Mass"))
                        Int_Unit = Registry.GetValue(RegSTR & "\Quick_Convert", "Int_Unit_" & sender.BackgroundImage.Tag, "mg")
                        Con_Unit = Registry.GetValue(RegSTR & "\Quick_Convert", "Con_Unit_" & sender.BackgroundImage.Tag, Nothing)
                        ' Initiate_Conversion runs only after the group and both unit keys have
                        ' been set, so it starts with the slot's saved units.
                        Initiate_Conversion(sender, e)
                    Else
                        If sender.Name = "SPC_Cooking" Then
                            UC20CA_Initiate("Mass")
                            Initiate_Cooking(sender, e)
                        ElseIf sender.Name = "SPC_Currency" Then
                        ElseIf sender.Name = "SPC_BMI" Then
                            ' BMI needs both the Mass and the Length group, loaded in that order
                            ' before Initiate_BMI.
                            UC20CA_Initiate("Mass")
                            UC20CA_Initiate("Length")
                            Initiate_BMI(sender, e)
                        Else
                            ' Any other selection button takes its group from its name minus the
                            ' first three characters, so the rest of the name must be a group name
                            ' that UC20CA_Initiate accepts.
                            UC20CA_Initiate(sender.Name.Substring(3))
                            Initiate_Conversion(sender, e)
                        End If
                    End If
                ElseIf sender Is QC_Panel Then
                    Dim p_crt As Panel = DirectCast(sender, Panel)
                    If p_crt.BackgroundImage Is Nothing Then
                        p_crt.BackgroundImage = My.Resources.qc_panel_scroll3
                    End If
                    Me.QC_Arr_Up.Visible = True
                    Me.QC_Arr_Dwn.Visible = True
                    p_crt = Nothing
                ElseIf Not (sender Is Me.QC_Arr_Up OrElse sender Is Me.QC_Arr_Dwn) Then
                    If sender Is Me.SPC_Cooking_Recipe_DescBTN Then 'This button shows the description text box (multiline textbox) that contains the recipe description that is typed by the user or imported from file.
                        With Me.SPC_Cooking_Recipe_DescTXT
                            ' The description box and the serves label and number box share one
                            ' space, so each click shows one set and hides the other. Focus moves
                            ' to SPC_Cooking_NextStageBTN before the box is disabled, so it is not
                            ' left on a hidden control.
                            If .Visible = True Then
                                Me.SPC_Cooking_NextStageBTN.Focus()
                                .Enabled = False
                                .Visible = False
                                Me.SPC_Cooking_Recipe_ServeLB.Enabled = True 'Enables serves label
                                Me.SPC_Cooking_Recipe_ServeLB.Visible = True 'Shows serves label
                                Me.SPC_Cooking_Recipe_ServeNUD.Enabled = True 'Enables serves numberupdown
                                Me.SPC_Cooking_Recipe_ServeNUD.Visible = True 'Shows serves numberupdown
                            Else
                                Me.SPC_Cooking_Recipe_ServeLB.Enabled = False 'Disables serves label
                                Me.SPC_Cooking_Recipe_ServeLB.Visible = False 'Hides serves label
                                Me.SPC_Cooking_Recipe_ServeNUD.Enabled = False 'Disables serves numberupdown
                                Me.SPC_Cooking_Recipe_ServeNUD.Visible = False 'Hides serves numberupdown
                                .Enabled = True
                                .Visible = True
                            End If
                        End With
                    ElseIf sender Is Me.SPC_Cooking_Nav_Up Then
                        Scroll_Up(Me.SPC_Cooking_IngredLST)
                    ElseIf sender Is Me.SPC_Cooking_Nav_Dw Then
                        Scroll_Dw(Me.SPC_Cooking_IngredLST)
                    ElseIf sender.Name = "Pelronor_BTN" Then
                        Dim lbl_crt As Label = DirectCast(sender, Label)
                        ' ClientRectangle always starts at 0,0, so the menu opens 15 pixels right
                        ' of and 15 pixels below the label's top-left corner.
                        Me.Launcher_Menu.Show(sender, New Point(lbl_crt.ClientRectangle.Location.X + 15, lbl_crt.ClientRectangle.Location.Y + 15))
                        lbl_crt = Nothing
                    ElseIf sender.Name.ToString.Contains("Selection_Stage") Then
                        sender.Image = My.Resources.Button_Stage_Hover
                        Me.DensityBTN.Visible = False
                        Me.DensityBTN.Enabled = False
                        ' For cooking, a stage of 0 or below leaves cooking through
                        ' Exit_SPC_Cooking(True), and a later stage opens
                        ' SPC_Cooking_SelectionMenu instead. Both paths return before
                        ' Initiate_Selection.
                        If sender.Name.ToString.Contains("SPC_Cooking") Then
                            If SPC_Cooking_Stage <= 0 Then
                                Exit_SPC_Cooking(True)
                                Exit Sub
                            Else
                                ' X takes Location.Y + 25 and Y takes Location.X + 15; with a 0,0
                                ' client rectangle the menu opens at 25,15 from the button's
                                ' corner.
                                Me.SPC_Cooking_SelectionMenu.Show(sender, New Point(sender.ClientRectangle.Location.Y + 25, sender.ClientRectangle.Location.X + 15))
                                Exit Sub
                            End If
                        ElseIf sender.Tag = "SPC_BMI" Then
                            ' Leaving BMI first sends a synthetic left click on
                            ' SPC_BMI_Option_ReseBTN through this handler, then Control_MouseLeave
                            ' for the same control, as if the pointer had clicked it and left.
                            Control_MouseClick(Me.SPC_BMI_Option_ReseBTN, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                            Control_MouseLeave(Me.SPC_BMI_Option_ReseBTN, New EventArgs)
                        End If
                        Initiate_Selection()
                    ElseIf sender.Name = "SPC_BMI_ConvertBTN" Then
                        sender.Image = My.Resources.Button_Convert_Hover
                        ' The button toggles. While the inputs show, it hides them and shows the
                        ' result; while the result shows, it sends the same synthetic reset click
                        ' as the BMI stage button.
                        If Me.SPC_BMI_InitialUnit.Visible = True Then
                            With Me.SPC_BMI_InitialVal
                                .Enabled = False
                                .Visible = False
                            End With
                            With Me.SPC_BMI_InitialUnit
                                .Enabled = False
                                .Visible = False
                            End With
                            With Me.SPC_BMI_InitialVal2
                                .Enabled = False
                                .Visible = False
                            End With
                            With Me.SPC_BMI_InitialUnit2
                                .Enabled = False
                                .Visible = False
                            End With
                            With Me.SPC_BMI_ConversionVal
                                .Enabled = True
                                .Visible = True
                            End With
                            ' Int_Val and Con_Val are shared with the rest of the form, so after
                            ' this they hold the BMI mass and length inputs until another branch
                            ' sets them.
                            Int_Val = Me.SPC_BMI_InitialVal.Value
                            Con_Val = Me.SPC_BMI_InitialVal2.Value
                            Me.SPC_BMI_ConversionVal.Text = BMI(Int_Val, Con_Val)
                        Else
                            Me.Control_MouseClick(Me.SPC_BMI_Option_ReseBTN, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                            Me.Control_MouseLeave(Me.SPC_BMI_Option_ReseBTN, New EventArgs)
                        End If
                    ElseIf sender.Name = "SPC_Cooking_ConvertBTN" Then
                        sender.Image = My.Resources.Button_Convert_Normal
                        With Me.SPC_Cooking_InitialUnit 'Swaps places to economically swap units.
                            ' BackColor is the mode flag: the button color means the label shows
                            ' Int_Unit, and the density color means it shows Con_Unit. Icons are
                            ' resources named cu_ plus the unit key, so unit g loads cu_g. A color
                            ' that matches neither is left as it is.
                            If .BackColor = UC20_Button_BackColor Then
                                .BackColor = UC20_Density_BackColor
                                .BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Con_Unit)
                            ElseIf .BackColor = UC20_Density_BackColor Then
                                .BackColor = UC20_Button_BackColor
                                .BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
                            End If
                        End With
                    ElseIf sender.Tag = "Conversion" And sender.Name = "ConvertBTN" Then
                        sender.Image = My.Resources.Button_Convert_Hover
                        Dim IntrUnitUC20CA, ConrUnitUC20CA As String
                        IntrUnitUC20CA = Nothing
                        ConrUnitUC20CA = Nothing
                        ' Each UC20CA key is a prefix, a dash and a unit key. The part before the
                        ' first dash of the key ending in each unit is kept; for a key X-g and
                        ' Int_Unit g, IntrUnitUC20CA is X. If several keys end with the same unit,
                        ' the last one enumerated wins.
                        For Each UnitUC20CA As String In UC20CA.Keys
                            If UnitUC20CA.EndsWith("-" & Int_Unit) Then
                                IntrUnitUC20CA = UnitUC20CA.Substring(0, UnitUC20CA.IndexOf("-"))
                            End If
                            If UnitUC20CA.EndsWith("-" & Con_Unit) Then
                                ConrUnitUC20CA = UnitUC20CA.Substring(0, UnitUC20CA.IndexOf("-"))
                            End If
                        Next UnitUC20CA
                        ' The same prefix, or neither unit being found (Nothing equals Nothing),
                        ' means a direct Convert. Different prefixes go through IntrConvert with
                        ' Den_Unit.
                        If IntrUnitUC20CA = ConrUnitUC20CA Then
                            ConversionVal.Text = Convert(InitialVal, Int_Unit, Con_Unit)
                            If Bas_Unit = "deg_c" Then
                                Me.ConversionVal.Text &= "°" 'Adds degree sign to the value labels with the offical degrees celsius or fahrenheit.
                            End If
                        Else
                            ' The number box holds the density while InitialUnit has the density
                            ' color, and the value to convert otherwise. Its value is stored in
                            ' Den_Val or Int_Val to match before IntrConvert runs.
                            If InitialUnit.BackColor = UC20_Density_BackColor Then
                                Den_Val = System.Convert.ToDouble(InitialVal.Value)
                            Else
                                Int_Val = InitialVal.Value
                            End If
                            ConversionVal.Text = IntrConvert(Int_Unit, Con_Unit, Den_Unit)
                        End If
                    ElseIf sender.Name = "SPC_Cooking_NextStageBTN" Then
                        sender.Image = My.Resources.Button_Convert_Hover
                        SPC_Cooking_NextStage(True, False)
                    ElseIf sender.Tag = "Conversion" And sender.Name = "DensityBTN" Then
                        sender.Image = My.Resources.Button_Convert_Hover
                        ' One number box serves two values. Going into density mode stores the box
                        ' in Int_Val and shows Den_Val; going back stores the box in Den_Val and
                        ' shows Int_Val. Caller_Val is set before each setUnit call: 3 into
                        ' density mode and 1 out of it, the same numbers the unit labels below
                        ' use.
                        With Me.InitialUnit
                            If .BackColor = UC20_Button_BackColor Then
                                Int_Val = InitialVal.Value
                                .BackColor = UC20_Density_BackColor
                                ' With no density unit yet, the saved Den_Int value is used, g if
                                ' it is absent. The second test skips setUnit if that still leaves
                                ' no unit.
                                If Den_Unit = Nothing Then
                                    Den_Unit = Registry.GetValue(RegSTR, "Den_Int", "g")
                                End If
                                If Not Den_Unit = Nothing Then
                                    Caller_Val = 3
                                    setUnit(Conversion_Menu.MenuItems(Den_Unit & "_menuitem"), New EventArgs, False)
                                End If
                                InitialVal.Value = Den_Val
                            ElseIf .BackColor = UC20_Density_BackColor Then
                                Den_Val = System.Convert.ToDouble(InitialVal.Value)
                                .BackColor = UC20_Button_BackColor
                                If Not Int_Unit = Nothing Then
                                    Caller_Val = 1
                                    setUnit(Conversion_Menu.MenuItems(Int_Unit & "_menuitem"), New EventArgs, False)
                                End If
                                InitialVal.Value = Int_Val
                            End If
                        End With
                    ElseIf sender.Tag = "SPC_BMI" And sender.Name.ToString.Contains("Unit") Then 'Handles clicking on the original unit and brings up the context menu with the units to select from.
                        ' Caller_Val 6 and 7 mark the BMI mass and length labels, and the matching
                        ' unit group is loaded before Conversion_Menu opens.
                        Dim lblTMP As Label = DirectCast(sender, Label)
                        If sender.Name = "SPC_BMI_InitialUnit" Then
                            Caller_Val = 6
                            UC20CA_Initiate("Mass")
                        ElseIf sender.Name = "SPC_BMI_InitialUnit2" Then
                            Caller_Val = 7
                            UC20CA_Initiate("Length")
                        End If
                        Me.Conversion_Menu.Show(sender, New Point((lblTMP.ClientRectangle.Location.X + 15), (lblTMP.ClientRectangle.Location.Y + 15))) 'Point address is based off the location of the clicked item's rendering orientation so that it appears near it.
                        lblTMP = Nothing
                    ElseIf sender.Tag = "SPC_Cooking" And sender.Name.ToString.EndsWith("Unit") Then 'Handles clicking on the original unit and brings up the context menu with the units to select from.
                        Dim lblTMP As Label = DirectCast(sender, Label)
                        ' The density color is tested first, so a unit label in density mode gives
                        ' 5 whatever its name. Any label other than SPC_Cooking_InitialUnit leaves
                        ' Caller_Val as it was.
                        If sender.BackColor = UC20_Density_BackColor Then
                            Caller_Val = 5
                        ElseIf sender.Name = "SPC_Cooking_InitialUnit" Then
                            Caller_Val = 4
                        End If
                        Me.Conversion_Menu.Show(sender, New Point((lblTMP.ClientRectangle.Location.X + 15), (lblTMP.ClientRectangle.Location.Y + 15))) 'Point address is based off the location of the clicked item's rendering orientation so that it appears near it.
                        lblTMP = Nothing
                    ElseIf sender.Tag = "Conversion" And sender.Name.ToString.EndsWith("Unit") Then 'Handles clicking on the original unit and brings up the context menu with the units to select from.
                        Dim lblTMP As Label = DirectCast(sender, Label)
                        ' The same order holds here: density mode gives 3 before the name tests
                        ' for 2 and 1 are reached.
                        If sender.BackColor = UC20_Density_BackColor Then
                            Caller_Val = 3
                        ElseIf sender.Name = "ConversionUnit" Then
                            Caller_Val = 2
                        ElseIf sender.Name = "InitialUnit" Then
                            Caller_Val = 1
                        End If
                        Me.Conversion_Menu.Show(sender, New Point((lblTMP.ClientRectangle.Location.X + 15), (lblTMP.ClientRectangle.Location.Y + 15))) 'Point address is based off the location of the clicked item's rendering orientation so that it appears near it.
                        lblTMP = Nothing
                    ElseIf sender.Name.ToString.Contains("Option") Then 'Handles all option label clicks.
                        ' Option labels take the button color as their clicked look.
                        sender.ForeColor = UC20_Button_BackColor
                        If sender.Name.ToString.Contains("Copy") Then 'Copies the converted value to the clipboard.
                            ' With no converted value, the clipboard is emptied rather than left
                            ' holding older content.
                            If Not Con_Val = Nothing Then
                                Clipboard.SetText(Con_Val)
                            Else
                                Clipboard.Clear()
                            End If
                        ElseIf sender.Name.ToString.Contains("SPC_Cooking") And sender.Name.ToString.Contains("AddIng") Then 'the Add ingredient button.
                            AddIngredient(True)
                        ElseIf sender.Tag = "SPC_BMI" And sender.Name.ToString.Contains("Reset") Then 'Takes care of resetting the BMI calculations.
                            ' The BMI reset loads the saved Mass_Int and Length_Int units (kg and
                            ' m if absent) into Int_Unit and Con_Unit. It then hides the result
                            ' and puts both inputs back at their Minimum with matching icons,
                            ' which is the state the BMI convert button tests through
                            ' SPC_BMI_InitialUnit.Visible.
                            Int_Unit = Registry.GetValue(RegSTR, "Mass_Int", "kg")
                            Con_Unit = Registry.GetValue(RegSTR, "Length_Int", "m")
                            With Me.SPC_BMI_ConversionVal
                                .Enabled = False
                                .Visible = False
                                .Text = Nothing
                            End With
                            With Me.SPC_BMI_InitialVal
                                .Enabled = True
                                .Visible = True
                                .Value = .Minimum
                            End With
                            With Me.SPC_BMI_InitialUnit
                                .Enabled = True
                                .Visible = True
                                .BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
                            End With
                            With Me.SPC_BMI_InitialVal2
                                .Enabled = True
                                .Visible = True
                                .Value = .Minimum
                            End With
                            With Me.SPC_BMI_InitialUnit2
                                .Enabled = True
                                .Visible = True
                                .BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Con_Unit)
                            End With
                        ElseIf sender.Name.ToString.Contains("SPC_Cooking") And sender.Name.ToString.Contains("Reset") Then 'the Reset button.
                            If sender.Text = "Reset" Then
                                ' SPC_Cooking_Stage is compared as a number, so Nothing here means
                                ' stage 0. At that stage the recipe name, serves and description
                                ' go back to their placeholders, and the serves controls replace
                                ' the description box.
                                If SPC_Cooking_Stage = Nothing Then
                                    Me.SPC_Cooking_Recipe_NameTXT.Text = "Recipe Name"
                                    Me.SPC_Cooking_Recipe_ServeNUD.Value = SPC_Cooking_Recipe_ServeNUD.Minimum
                                    If Me.SPC_Cooking_Recipe_DescTXT.Visible = True Then
                                        With Me.SPC_Cooking_Recipe_DescTXT
                                            .Enabled = False
                                            .Visible = False
                                        End With
                                        With Me.SPC_Cooking_Recipe_ServeLB
                                            .Enabled = True
                                            .Visible = True
                                        End With
                                        With Me.SPC_Cooking_Recipe_ServeNUD
                                            .Enabled = True
                                            .Visible = True
                                        End With
                                    End If
                                    SPC_Cooking_Recipe_Desc = "Enter Recipe Description"
                                    SPC_Cooking_Recipe_DescTXT.Text = SPC_Cooking_Recipe_Desc
                                ElseIf SPC_Cooking_Stage = 1 Then
                                    SPC_Cooking_InitialVal.Value = Me.SPC_Cooking_InitialVal.Minimum
                                    SPC_Cooking_IngredientTXT.Text = "Ingredient Name"
                                    Int_Unit = Registry.GetValue(RegSTR, "Mass_Int", "g")
                                    SPC_Cooking_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
                                    Con_Unit = Registry.GetValue(RegSTR, "Mass_Con", "oz")
                                    ' If the unit convert button is showing,
                                    ' SPC_Cooking_Option_ConvertBTN is passed to this handler with
                                    ' EMU_MouseClick_LFT. On a left click its name leads to the
                                    ' cooking Convert option branch below, which hides the button
                                    ' and restores the unit label's color and its Int_Unit icon.
                                    If SPC_Cooking_ConvertBTN.Visible = True Then
                                        Me.Control_MouseClick(SPC_Cooking_Option_ConvertBTN, EMU_MouseClick_LFT)
                                        Me.Control_MouseLeave(SPC_Cooking_Option_ConvertBTN, New EventArgs)
                                    End If
                                ElseIf SPC_Cooking_Stage = 2 Then
                                End If
                            ElseIf sender.Text = "Delete" Then
                                ' Any exception during the delete is caught and dropped, so steps
                                ' that ran before it stay done.
                                Try
                                    With Me.SPC_Cooking_IngredientTXT
                                        ReInitiate(SPC_Cooking_InitialVal)
                                        Dim Unit_Text As String = Int_Unit
                                        If Unit_Text.Contains("_") = True Then
                                            Unit_Text = Unit_Text.Replace("_", " - ")
                                            If Unit_Text.Contains("uk") Then
                                                Unit_Text = Unit_Text.Replace("uk", "UK")
                                            ElseIf Unit_Text.Contains("us") Then
                                                Unit_Text = Unit_Text.Replace("us", "US")
                                            End If
                                        End If
                                        ' The three arrays run in parallel, index for index, so a
                                        ' slot is cleared in all of them.
                                        SPC_Cooking_IngredName(currentINDX) = Nothing
                                        SPC_Cooking_IngredQuan(currentINDX) = Nothing
                                        SPC_Cooking_IngredUnit(currentINDX) = Nothing
                                        ' List entries sit one position after their array slots,
                                        ' because item 0 comes before the first ingredient. That
                                        ' is why RemoveAt uses currentINDX + 1 and the selection
                                        ' goes back to item 0.
                                        ' Mono reads the old selection on the next change of it, so the
                                        ' selection leaves the entry before the entry goes.
                                        .SelectedIndex = 0
                                        .Items.RemoveAt(currentINDX + 1)
                                        'Below removes all null entries between the deleted item and the last in the array and moves the items down so the array is in order.
                                        Dim c As Integer = currentINDX
NextItem:
                                        For r As Integer = (c) To SPC_Cooking_IngredName.Count - 1
                                            If SPC_Cooking_IngredName(r) IsNot Nothing Then
                                                SPC_Cooking_IngredName(c) = SPC_Cooking_IngredName(r)
                                                SPC_Cooking_IngredQuan(c) = SPC_Cooking_IngredQuan(r)
                                                SPC_Cooking_IngredUnit(c) = SPC_Cooking_IngredUnit(r)
                                                SPC_Cooking_IngredName(r) = Nothing
                                                SPC_Cooking_IngredQuan(r) = Nothing
                                                SPC_Cooking_IngredUnit(r) = Nothing
                                                c = r
                                                GoTo NextItem 'Simple repetition that is to ensure that all null entries between the values are removed.
                                            End If
                                        Next r
                                        ' SPC_Cooking_IngredIndx drops by one for the removed
                                        ' entry, but only while it is above 0.
                                        If SPC_Cooking_IngredIndx > 0 Then SPC_Cooking_IngredIndx -= 1
                                        ' The list ends with item 0 selected, the entry that comes
                                        ' before the ingredients.
                                        .SelectedItem = .Items(0)
                                    End With
                                Catch f As Exception
                                End Try
                            End If
                        ElseIf sender.Name.ToString.Contains("Reset") Then 'the Clear button.
                            ' The Clear option zeroes the input, shows the same text as the result
                            ' (0° for temperature), empties the converted values and restores the
                            ' saved density unit.
                            InitialVal.Value = InitialVal.Minimum
                            If Bas_Unit = "deg_c" Then
                                ConversionVal.Text = "0°"
                            Else
                                ConversionVal.Text = InitialVal.Text
                            End If
                            Int_Val = Nothing
                            Con_Val = Nothing
                            Den_Val = 0
                            Den_Unit = Registry.GetValue(RegSTR, "Den_Int", "g")
                            ' Option_QConBTN's text decides which unit pair comes back. Save loads
                            ' the saved defaults for the current group, which Bas_Unit names by
                            ' its base unit (sq_cm area, mm length, mg mass, deg_c temperature, ml
                            ' volume). Delete loads the units of the slot tagged on the button's
                            ' image.
                            If Option_QConBTN.Text = "Save" Then
                                If Bas_Unit = "sq_cm" Then
                                    Int_Unit = Registry.GetValue(RegSTR, "Area_Int", "ha")
                                    Con_Unit = Registry.GetValue(RegSTR, "Area_Con", "ac")
                                ElseIf Bas_Unit = "mm" Then
                                    Int_Unit = Registry.GetValue(RegSTR, "Length_Int", "cm")
                                    Con_Unit = Registry.GetValue(RegSTR, "Length_Con", "in")
                                ElseIf Bas_Unit = "mg" Then
                                    Int_Unit = Registry.GetValue(RegSTR, "Mass_Int", "g")
                                    Con_Unit = Registry.GetValue(RegSTR, "Mass_Con", "oz")
                                ElseIf Bas_Unit = "deg_c" Then
                                    Int_Unit = Registry.GetValue(RegSTR, "Temperature_Int", "deg_c")
                                    Con_Unit = Registry.GetValue(RegSTR, "Temperature_Con", "deg_f")
                                ElseIf Bas_Unit = "ml" Then
                                    Int_Unit = Registry.GetValue(RegSTR, "Volume_Int", "l")
                                    Con_Unit = Registry.GetValue(RegSTR, "Volume_Con", "gal_uk")
                                End If
                            ElseIf Option_QConBTN.Text = "Delete" Then
                                Dim PATH_LST As String = RegSTR & "\Quick_Convert"
                                Dim IMG_TMP As Image = Option_QConBTN.BackgroundImage
                                ' If the slot lacks either unit, the click ends here, before
                                ' density mode and the unit icons are reset. Or evaluates both
                                ' registry reads.
                                If Registry.GetValue(PATH_LST, "Int_Unit_" & IMG_TMP.Tag, Nothing) = Nothing Or Registry.GetValue(PATH_LST, "Con_Unit_" & IMG_TMP.Tag, Nothing) = Nothing Then
                                    Exit Sub
                                End If
                                Int_Unit = Registry.GetValue(PATH_LST, "Int_Unit_" & IMG_TMP.Tag, Nothing)
                                Con_Unit = Registry.GetValue(PATH_LST, "Con_Unit_" & IMG_TMP.Tag, Nothing)
                                IMG_TMP = Nothing
                            End If
                            ' Leaving density mode here hides DensityBTN and returns InitialUnit
                            ' to the button color, so the next density click starts from the value
                            ' side.
                            If Me.DensityBTN.Visible = True Then
                                Me.DensityBTN.Enabled = False
                                Me.DensityBTN.Visible = False
                                InitialUnit.BackColor = UC20_Button_BackColor
                            End If
                            InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
                            ConversionUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Con_Unit)
                        ElseIf sender.Name.ToString.Contains("SPC_Cooking") And sender.Name.ToString.Contains("Convert") Then
                            With Me.SPC_Cooking_ConvertBTN
                                ' The option shows SPC_Cooking_ConvertBTN only when it is both
                                ' disabled and hidden. In any other state it hides the button and
                                ' returns the unit label to Int_Unit, undoing a swap made by that
                                ' button.
                                If Not .Enabled And Not .Visible Then
                                    .Enabled = True
                                    .Visible = True
                                Else
                                    .Enabled = False
                                    .Visible = False
                                    With Me.SPC_Cooking_InitialUnit
                                        .BackColor = UC20_Button_BackColor
                                        .BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
                                    End With
                                End If
                            End With
                        ElseIf sender.Name.ToString.Contains("SPC_Cooking") And sender.Name.ToString.Contains("Print") Then
                        ElseIf sender.Name.ToString.Contains("SPC_Cooking") And sender.Name.ToString.Contains("Save") Then 'the Save button.
                            Dim SaveREC As New SaveFileDialog
                            With SaveREC
                                .Filter = "Pelronor Preference Format (*.epf)|*.epf|Text File (*.txt)|*.txt|All Files|*.*"
                                .Title = "Select Recipe Save Location"
                                .FileName = SPC_Cooking_Recipe_NameSTR
                                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                    ' The extension is the text after the last dot, lowercased. A
                                    ' name with no dot yields the whole name, which goes to the
                                    ' text branch like any choice other than epf.
                                    Dim sExt As String = .FileName.Substring(.FileName.LastIndexOf(".") + 1).ToLower
                                    If sExt = "epf" Then
                                        Export_RCP(.FileName, Me.ProductVersion)
                                    Else
                                        ' The text file starts from the ingredient list's Text
                                        ' followed by a line break.
                                        Dim file_RCP As String = Me.SPC_Cooking_IngredLST.Text & vbNewLine
                                        If SPC_Cooking_Recipe_Desc.ToLower = "enter recipe description" Or SPC_Cooking_Recipe_Desc = Nothing Then
                                            ' The description goes after the recipe name and the
                                            ' blank line below it, two line breaks of two
                                            ' characters; for example, a 4-character name puts it
                                            ' at index 8. Count on a string gives its character
                                            ' count.
                                            file_RCP = file_RCP.Insert(SPC_Cooking_Recipe_NameSTR.Count + 4, "No description..." & vbNewLine & vbNewLine)
                                        Else
                                            file_RCP = file_RCP.Insert(SPC_Cooking_Recipe_NameSTR.Count + 4, SPC_Cooking_Recipe_Desc & vbNewLine & vbNewLine)
                                        End If
                                        ' The serves count ends the file, and WriteAllText with
                                        ' False replaces any existing file of that name.
                                        file_RCP &= "Serves: " & SPC_Cooking_Recipe_ServeINT
                                        FileIO.FileSystem.WriteAllText(.FileName, file_RCP, False)
                                    End If
                                End If
                            End With
                            SaveREC.Dispose()
                        ElseIf sender.Name.ToString.Contains("QCon") Then
                            ' The button's Text chooses between Save_QCSlot and Dele_QCSlot; any
                            ' other text does nothing.
                            If sender.Text = "Save" Then
                                Save_QCSlot()
                            ElseIf sender.Text = "Delete" Then
                                Dele_QCSlot(sender, e)
                            End If
                        End If
                    ElseIf sender.Tag = "Conversion" And sender.Name = "ConversionVal" Then
                        ' Clicking the result copies Con_Val and sets the tooltip to Copied.
                        ' Nothing happens when there is no converted value.
                        If Not Con_Val = Nothing Then
                            Clipboard.SetText(Con_Val)
                            GlobalToolTip.SetToolTip(ConversionVal, "Copied")
                            GlobalToolTip.GetToolTip(ConversionVal)
                        End If
                    ElseIf sender.Tag = "Conversion" Then
                        ' Any other control tagged Conversion only takes the hover image.
                        sender.Image = My.Resources.button_cu_hover
                    End If
                End If
            End If
        ElseIf e.Button = MouseButtons.Right Then

            ' Right-clicking the quick-convert panel or an arrow reverses the left click: the
            ' scroll background is removed and both arrows are hidden.
            If sender Is QC_Panel OrElse (sender Is QC_Arr_Up = True Or sender Is QC_Arr_Dwn = True) Then
                Dim p_crt As Panel = Me.QC_Panel
                p_crt.BackgroundImage = Nothing
                Me.QC_Arr_Up.Visible = False
                Me.QC_Arr_Dwn.Visible = False
                p_crt = Nothing
            ElseIf sender.Name.ToString.StartsWith("QC_") And Not GlobalToolTip.GetToolTip(sender) = "Empty Quick-Convert Slot" Then
                Dele_QCSlot(sender, e)
            ElseIf sender.Name = "Pelronor_BTN" OrElse (sender.Tag = "SPC_Cooking" Or (sender.Tag = "SPC_BMI" And sender.Name.ToString.Contains("Unit"))) OrElse (sender.Tag = "Conversion" And Not sender.Name.ToString.EndsWith("BTN") And sender.Name = "Selection_Stage" = False) Then
                GoTo LeftClick
            End If

        End If
    End Sub

#End Region

#End Region

#End Region

End Class
