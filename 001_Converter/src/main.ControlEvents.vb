' Handles events of a unit-conversion form that also keeps a recipe's ingredients. The unit popup
' menu reads Caller_Val and the shared Int_Unit, Con_Unit and Den_Unit to choose its enabled and
' default items, and ingredient selection writes Int_Unit and marks the matching menu item.
' GlobalTimer_Elapsed animates the form height one 4-pixel step per tick toward the height named
' by GlobalTimer.Tag, so that Tag must be set before the timer starts. UC20DS formats numbers
' using decimal-place and separator settings read from the registry key in RegSTR, and recipe
' fields clear their placeholder text on entry and restore it on leave.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Microsoft.Win32
Imports System.Threading
Imports System.Security.Cryptography

Partial Public Class main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Clears every default mark first so that only the item chosen at the end is shown as default.
    ''' For Caller_Val 3 the items are filtered against UC20CA instead of being enabled.
    ''' </summary>
    Public Sub Conversion_Menu_Appear(ByVal sender As Object, ByVal e As EventArgs) Handles Conversion_Menu.Popup
        On Error Resume Next

        Dim MenuT, UnitMI As Object, Ks As String
        For Each MenuT In Conversion_Menu.MenuItems
            MenuT.DefaultItem = False
        Next
        If Caller_Val <> 3 Then
            For Each UnitMI In Conversion_Menu.MenuItems
                ' Parsed as (Tag = Nothing) = False, so only items carrying a Tag are enabled;
                ' untagged items keep their current state.
                If UnitMI.Tag = Nothing = False Then
                    UnitMI.Enabled = True
                End If
            Next
        Else
            For Each UnitMI In Conversion_Menu.MenuItems
                For Each Ks In UC20CA.Keys
                    ' An item is disabled when UC20CA has a key formed from "ml-" and its Tag;
                    ' this branch re-enables nothing, so every other item keeps whatever state it
                    ' already had.
                    If Ks = "ml-" & UnitMI.Tag Then
                        CType(UnitMI, MenuItem).Enabled = False
                    End If
                Next
            Next
        End If
        ' And binds tighter than Or, so the ContainsKey test guards only Caller_Val 6 here and 7
        ' in the next branch; for 1, 4, 2 and 5 the item is looked up directly, and On Error
        ' Resume Next carries on if that lookup fails.
        If Caller_Val = 1 Or Caller_Val = 4 Or Caller_Val = 6 And Conversion_Menu.MenuItems.ContainsKey(Int_Unit & "_menuitem") = True Then
            Conversion_Menu.MenuItems.Item(Int_Unit & "_menuitem").DefaultItem = True
        ElseIf Caller_Val = 2 Or Caller_Val = 5 Or Caller_Val = 7 And Conversion_Menu.MenuItems.ContainsKey(Con_Unit & "_menuitem") = True Then
            Conversion_Menu.MenuItems.Item(Con_Unit & "_menuitem").DefaultItem = True
        ElseIf Caller_Val = 3 And Conversion_Menu.MenuItems.ContainsKey(Den_Unit & "_menuitem") = True Then
            Conversion_Menu.MenuItems.Item(Den_Unit & "_menuitem").DefaultItem = True
        End If

    End Sub
  
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Protected Friend Function UC20DS(ByVal Value As Double) As String
        On Error Resume Next
        ' Falls back to 3 decimal places and separators on when the value names are absent; both
        ' are re-read on every call, so a registry change applies to the next formatted number.
        DP_Int = Registry.GetValue(RegSTR, "DP", 3)
        DS_Boo = Registry.GetValue(RegSTR, "DS", 1)

        ' A throwaway NumericUpDown formats the number as the form's inputs display it; for
        ' example, 1234.5 with 3 places and separators on gives "1,234.500" under a culture that
        ' uses those marks.
        Dim UC20DS_NUD As New NumericUpDown
        With UC20DS_NUD
            .DecimalPlaces = DP_Int
            ' Minimum and Maximum are copied from InitialVal before Value is set, because the
            ' control's default range of 0 to 100 would reject larger numbers; a value still
            ' outside InitialVal's range makes the assignment fail, and the text of whatever value
            ' the control already holds is returned.
            .Minimum = InitialVal.Minimum
            .Maximum = InitialVal.Maximum
            .ThousandsSeparator = DS_Boo
            .Value = Value
        End With
        Return UC20DS_NUD.Text
    End Function
    Protected Friend Sub GlobalTimer_Elapsed(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        ' Each tick moves the form 4 pixels toward the client height of the view named in
        ' GlobalTimer.Tag; on arrival the timer stops, its Tag is cleared so no case matches
        ' afterwards, and the form's own Tag records the view.
        Select Case GlobalTimer.Tag
            Case = "Selection"
                ' The target is tested on ClientSize while Height is what changes; the gap from
                ' 168 to 224 is 56, so growth takes 14 ticks and lands exactly.
                If Me.ClientSize.Height = 224 Then
                    With Pelronor_BTN
                        .Enabled = True
                        .Location = New Point(234, 205)
                        .Visible = True
                    End With
                    With GlobalTimer
                        .Tag = Nothing
                        .Stop()
                    End With
                    BackgroundImage = My.Resources.Background
                    Tag = "Selection"
                ElseIf Me.ClientSize.Height <> 224 Then
                    ' At the starting height of 168 the button is hidden and the background
                    ' dropped before the first step.
                    If Me.ClientSize.Height = 168 Then
                        With Pelronor_BTN
                            .Enabled = False
                            .Visible = False
                        End With
                        If Not IsNothing(Me.BackgroundImage) Then
                            Me.BackgroundImage = Nothing
                        End If
                    End If
                    Me.Height += 4
                End If
            Case = "Conversion"
                If Me.ClientSize.Height = 168 Then
                    With Pelronor_BTN
                        .Enabled = True
                        .Location = New Point(234, 149)
                        .Visible = True
                    End With
                    With GlobalTimer
                        .Tag = Nothing
                        .Stop()
                    End With
                    BackgroundImage = My.Resources.Background
                    Tag = "Conversion"
                ElseIf Me.ClientSize.Height <> 168 Then
                    ' Unlike the other checks, this one compares the outer Height, not ClientSize,
                    ' with 264.
                    If Me.Height = 264 Then
                        With Pelronor_BTN
                            .Enabled = False
                            .Visible = False
                        End With
                        If Not IsNothing(Me.BackgroundImage) Then
                            Me.BackgroundImage = Nothing
                        End If
                    End If
                    Me.Height -= 4
                End If
            ' This view grows or shrinks toward 192, and it leaves Pelronor_BTN where the previous view placed it.
            Case = "SPC_Cooking"
                ' Moves in either direction: from 224 it takes 8 shrinking ticks and from 168 six
                ' growing ticks to reach 192, after which the form's Tag is set to "Conversion" as
                ' for the conversion view.
                If Me.ClientSize.Height = 192 Then
                    With Pelronor_BTN
                        .Enabled = True
                        .Visible = True
                    End With
                    With GlobalTimer
                        .Tag = Nothing
                        .Stop()
                    End With
                    BackgroundImage = My.Resources.Background
                    Tag = "Conversion"
                ElseIf Me.ClientSize.Height <> 192 Then
                    If Me.Height = 264 Then
                        With Pelronor_BTN
                            .Enabled = False
                            .Visible = False
                        End With
                        If Not IsNothing(Me.BackgroundImage) Then
                            Me.BackgroundImage = Nothing
                        End If
                    End If
                    Me.Height += If(Me.ClientSize.Height < 192, 4, -4)
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Clears placeholder text when a recipe field gains focus; the match ignores case, and
    ''' Control_Leave restores the capitalized placeholder if the field is left empty.
    ''' </summary>
    Private Sub Control_Enter(sender As Object, e As EventArgs)
        If sender Is SPC_Cooking_Recipe_DescTXT Then
            With SPC_Cooking_Recipe_DescTXT
                If .Text.ToLower = "enter recipe description" Then .Text = vbNullString
            End With
        ElseIf sender.Name = "SPC_Cooking_Recipe_NameTXT" Then
            If sender.Text.ToString.ToLower = "recipe name" Then sender.Text = Nothing
        ElseIf sender.Name = "SPC_Cooking_Recipe_IngredientTXT" Then
            If sender.Text.ToString.ToLower = "ingredient name" Then sender.Text = Nothing
        End If
    End Sub
    Private Sub Control_Leave(sender As Object, e As EventArgs)
        If sender Is SPC_Cooking_Recipe_DescTXT Then
            With SPC_Cooking_Recipe_DescTXT
                ' Visual Basic treats Nothing as the empty string in a string comparison, so this
                ' matches an empty field.
                If .Text.ToLower = Nothing Then .Text = "Enter Recipe Description"
            End With
        ElseIf sender.Name = "SPC_Cooking_Recipe_NameTXT" Then
            If sender.Text = Nothing Then sender.Text = "Recipe Name"
        ElseIf sender.Name = "SPC_Cooking_Recipe_IngredientTXT" Then
            If sender.Text = Nothing Then sender.Text = "Ingredient Name"
        End If
    End Sub
    ''' <summary>
    ''' Releasing the left button over either navigation control stops Nav_Timer; the right-button
    ''' branch does nothing.
    ''' </summary>
    Private Sub Control_MouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If sender Is SPC_Cooking_Nav_Up Or sender Is SPC_Cooking_Nav_Dw Then
                Nav_Timer.Stop()
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

        End If
    End Sub
    Private Sub Control_MouseDoubleClick(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If sender Is SPC_Cooking_IngredientTXT Then
                With SPC_Cooking_IngredientTXT
                    ' A double-click clears either placeholder from the ingredient box and calls
                    ' Show_Caret; a real ingredient name is left untouched.
                    If .Text.ToLower = "ingredient name" Or .Text.ToLower = "untitled ingredient" Then
                        .Text = vbNullString
                        Show_Caret()
                    End If
                End With
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

        End If
    End Sub
    ''' <summary>
    ''' One handler serves several controls, told apart by reference or by Name; InitialVal is
    ''' ignored outright.
    ''' </summary>
    Protected Friend Sub Control_ValueChanged(sender As Object, e As EventArgs)
        If sender.Name = "InitialVal" Then Exit Sub
        If sender Is SPC_Cooking_Recipe_DescTXT Then
            With SPC_Cooking_Recipe_DescTXT
                ' Only real text reaches SPC_Cooking_Recipe_Desc, so the placeholder or an emptied
                ' box leaves the stored description unchanged.
                If .Text.ToLower <> vbNullString And .Text.ToLower <> "enter recipe description" Then SPC_Cooking_Recipe_Desc = .Text
            End With
        ElseIf sender Is SPC_Cooking_IngredientTXT Then
            With SPC_Cooking_IngredientTXT
                ' Entry 0 resets the inputs for adding, and entry n maps to position n - 1 in
                ' SPC_Cooking_IngredQuan and SPC_Cooking_IngredUnit; the Count test keeps n - 1
                ' inside the quantity list.
                If .SelectedIndex > 0 Then
                    If SPC_Cooking_IngredQuan.Count >= .SelectedIndex Then
                        ' vbNullString is Nothing, so this is a null-reference test; an empty unit
                        ' string still passes.
                        If Not SPC_Cooking_IngredUnit(.SelectedIndex - 1) Is vbNullString Then
                            currentINDX = .SelectedIndex - 1
                            ' The stored quantity is multiplied by the current serving count; for
                            ' example, 50 with 4 servings shows 200.
                            SPC_Cooking_InitialVal.Value = SPC_Cooking_IngredQuan(.SelectedIndex - 1) * SPC_Cooking_Recipe_ServeINT
                            Dim Ing_Ing As String = SPC_Cooking_IngredUnit(.SelectedIndex - 1)
                            ' A display unit such as "cup - US" becomes the key "cup_us". Only UK
                            ' is lowered when a label holds both codes, and every occurrence of
                            ' the matched code is replaced.
                            If SPC_Cooking_IngredUnit(.SelectedIndex - 1).Contains(" - ") Then
                                Ing_Ing = SPC_Cooking_IngredUnit(.SelectedIndex - 1).Replace(" - ", "_")
                                If Ing_Ing.Contains("UK") Then Ing_Ing = Ing_Ing.Replace("UK", "uk") Else If Ing_Ing.Contains("US") Then Ing_Ing = Ing_Ing.Replace("US", "us")
                            End If
                            Int_Unit = Ing_Ing
                            ' The unit icon is looked up under the "cu_" key; a key with no
                            ' resource yields Nothing and clears the image.
                            SPC_Cooking_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Ing_Ing)
                            Conversion_Menu.MenuItems.Item(Ing_Ing & ("_menuitem")).DefaultItem = True
                            SPC_Cooking_Option_AddIngBTN.Text = "Apply Changes"
                            SPC_Cooking_Option_ReseBTN.Text = "Delete"
                        End If
                    End If
                ' Index 0 resets to an empty entry with the mass unit saved under Mass_Int, or "g"
                ' when absent; -1, meaning no selection, changes nothing.
                ElseIf .SelectedIndex <> -1 Then
                    SPC_Cooking_InitialVal.Value = SPC_Cooking_InitialVal.Minimum
                    Int_Unit = Registry.GetValue(RegSTR, "Mass_Int", "g")
                    SPC_Cooking_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)
                    Conversion_Menu.MenuItems.Item(Int_Unit & ("_menuitem")).DefaultItem = True
                    SPC_Cooking_Option_AddIngBTN.Text = "Add Ingredient"
                    SPC_Cooking_Option_ReseBTN.Text = "Reset"
                End If
            End With
        ElseIf sender.Name = "SPC_Cooking_Ingred_ServeNUD" Then
            ' Stores the new serving count before calling Get_IngredientLST, so later selections
            ' scale by the new count.
            SPC_Cooking_Recipe_ServeINT = sender.Value
            Get_IngredientLST()
        End If
    End Sub
    
End Class
