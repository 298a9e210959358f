' Handles the recipe part of the converter form and a few menu and panel helpers. AddIngredient
' stores each ingredient in three parallel arrays that share one slot index: per-serving quantity,
' unit text and name. The same name is also added to the ingredient combo box. Get_IngredientLST
' turns those arrays back into a text list, and the PrintPage handler paginates that list.
' Exit_SPC_Cooking resets the arrays and controls to the empty state that AddIngredient expects.
' The menu handlers call into an external assembly or start processes, and a timer shows or hides
' the quick panel after a short delay.
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing

Partial Public Class main
    Inherits Form

    ''' <summary>
    ''' Counts timer ticks; QCS_Timer_Tick acts when this reaches 2 and then resets it to 0.
    ''' </summary>
    Protected Friend QCS_Val As Integer
    ''' <summary>
    ''' Direction for the next timer run: 0 shows the scroll image and arrows, 1 hides them; set by
    ''' QCS_Start and QCS_Hide before the timer starts.
    ''' </summary>
    Protected Friend QCS_Ori As Integer


    ''' <summary>
    ''' The caption of SPC_Cooking_Option_AddIngBTN picks the action: add, edit the ingredient at
    ''' currentINDX, import a recipe file or print; any other caption does nothing. AddIndx is not
    ''' read.
    ''' </summary>
    Protected Friend Sub AddIngredient(Optional ByVal AddIndx As Boolean = False)
        If SPC_Cooking_Option_AddIngBTN.Text = "Add Ingredient" Then 'default path
            If SPC_Cooking_InitialVal.Value = SPC_Cooking_InitialVal.Minimum Then 'return if ingredient amount is invalid
                GlobalToolTip.Show("Invalid Quantity", SPC_Cooking_InitialVal, 1250)
                Return
            End If

            ReInitiate(SPC_Cooking_InitialVal)
            ' Slot 0 is reused while it is still empty, so the first ingredient lands at index 0.
            ' Every later add moves the index forward one slot before storing.
            If SPC_Cooking_IngredIndx < SPC_Cooking_IngredQuan.Count Then
                If SPC_Cooking_IngredIndx = 0 And SPC_Cooking_IngredQuan(SPC_Cooking_IngredIndx) = 0 Then
                Else : SPC_Cooking_IngredIndx += 1
                End If

                If SPC_Cooking_IngredientTXT.Text = Nothing Or SPC_Cooking_IngredientTXT.Text = "Ingredient Name" Then
                    SPC_Cooking_IngredientTXT.Text = "Untitled Ingredient"
                End If

                ' "_" becomes " - " and then "uk" or "us" is upper-cased, but only the first of
                ' the two that is found. For example, "cup_us" becomes "cup - US".
                If Int_Unit.Contains("_") Then
                    Int_Unit = Int_Unit.Replace("_", " - ")
                    If Int_Unit.Contains("uk") Then
                        Int_Unit = Int_Unit.Replace("uk", "UK")
                    ElseIf Int_Unit.Contains("us") Then
                        Int_Unit = Int_Unit.Replace("us", "US")
                    End If
                End If

                ' A zero quantity marks a free slot. If any slot is free, the stage check is
                ' skipped and control goes straight to the duplicate check.
                For Each ScanVal In SPC_Cooking_IngredQuan
                    If ScanVal = 0 Then
                        GoTo CheckA
                    End If
                Next

CheckB:         If SPC_Cooking_Stage = 2 Then 'return if no more space available
                    Dim ErrorMSG As String = "The number of allowed ingredients " & ControlChars.NewLine & "has been exceeded."
                    PresetMode_Text(ErrorMSG, 2)
                    Exit Sub
                End If
            End If

' The comparison ignores case and includes item 0, the "Ingredient Name" placeholder; a typed
' placeholder was already renamed above.
CheckA:     For I = 0 To SPC_Cooking_IngredientTXT.Items.Count - 1 'check for duplicate ingredient
                With SPC_Cooking_IngredientTXT
                    If .Items(I).ToString.ToLower = SPC_Cooking_IngredientTXT.Text.ToLower Then
                        Dim ErrorMSG As String = "Duplicate ingredients may not be added."
                        PresetMode_Text(ErrorMSG, 2, )
                        .SelectedIndex = I
                        Control_ValueChanged(SPC_Cooking_IngredientTXT, New System.EventArgs)
                        ' Steps the index back so an add that was refused does not leave an empty
                        ' slot between stored ingredients.
                        If SPC_Cooking_IngredIndx > 0 And SPC_Cooking_IngredQuan(SPC_Cooking_IngredIndx) = 0 Then SPC_Cooking_IngredIndx -= 1
                        Return
                    End If
                End With
            Next
            If SPC_Cooking_IngredIndx < SPC_Cooking_IngredQuan.Count Then
                ' The amount is stored per serving, for example 500 for 4 servings is stored as
                ' 125. Get_IngredientLST multiplies it back by the serving count.
                SPC_Cooking_IngredQuan(SPC_Cooking_IngredIndx) = System.Convert.ToDouble(SPC_Cooking_InitialVal.Value / SPC_Cooking_Recipe_ServeINT)
                SPC_Cooking_IngredUnit(SPC_Cooking_IngredIndx) = Int_Unit
                SPC_Cooking_IngredName(SPC_Cooking_IngredIndx) = SPC_Cooking_IngredientTXT.Text

            Else
                ' The index is past the last slot, so this searches for the first empty slot and
                ' retries the duplicate check from there.
                For I = 0 To SPC_Cooking_IngredQuan.Count - 1
                    If SPC_Cooking_IngredQuan(I) = 0 Then
                        SPC_Cooking_IngredIndx = I
                        GoTo CheckA
                    End If
                Next
                GoTo CheckB 'exit here causes skipped ingredient
            End If
            With SPC_Cooking_IngredientTXT
                ' Combo items stay one position ahead of the array slots because item 0 is the
                ' placeholder. The edit path relies on this offset.
                SPC_Cooking_IngredientTXT.Items.Add(SPC_Cooking_IngredName(SPC_Cooking_IngredIndx))
            End With
            If SPC_Cooking_Stage = 1 Then
                ' Runs the reset button's click and leave handlers as if the user had clicked it.
                Control_MouseClick(SPC_Cooking_Option_ReseBTN, New MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
                Control_MouseLeave(SPC_Cooking_Option_ReseBTN, New MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
            End If
            SPC_Cooking_NextStageBTN.Focus()
        ElseIf SPC_Cooking_Option_AddIngBTN.Text = "Apply Changes" Then 'if true - edit specific ingredient
            Try
                With SPC_Cooking_IngredientTXT
                    ' The duplicate check runs only when the name was changed, and unlike the add
                    ' path it is case-sensitive.
                    If .Text <> SPC_Cooking_IngredName(currentINDX) Then
                        For Each Varr In .Items
                            If .Text = Varr Then
                                Dim ErrorMSG As String = "Duplicate ingredients may not be added."
                                PresetMode_Text(ErrorMSG, 2, )
                                .SelectedItem = Varr
                                Control_ValueChanged(SPC_Cooking_IngredientTXT, New System.EventArgs)
                                Exit Sub
                            End If
                        Next
                    End If
                    If Int_Unit.Contains("_") Then
                        Int_Unit = Int_Unit.Replace("_", " - ")
                        If Int_Unit.Contains("uk") Then
                            Int_Unit = Int_Unit.Replace("uk", "UK")
                        ElseIf Int_Unit.Contains("us") Then
                            Int_Unit = Int_Unit.Replace("us", "US")
                        End If
                    End If
                    SPC_Cooking_IngredName(currentINDX) = SPC_Cooking_IngredientTXT.Text
                    SPC_Cooking_IngredQuan(currentINDX) = System.Convert.ToDouble(SPC_Cooking_InitialVal.Value / SPC_Cooking_Recipe_ServeINT)
                    SPC_Cooking_IngredUnit(currentINDX) = Int_Unit
                    ' Item currentINDX + 1 is updated because item 0 is the placeholder.
                    .Items.Item(currentINDX + 1) = SPC_Cooking_IngredientTXT.Text
                End With
            Catch ex As Exception
            End Try
        ElseIf SPC_Cooking_Option_AddIngBTN.Text = "Import Recipe" Then 'if true - import a specific recipe
            Try
                Dim OpnFile_DLG As New OpenFileDialog
                With OpnFile_DLG
                    .Title = "Import Recipe"
                    .Filter = "Pelronor Preference Format|*.epf|Text File|*.txt|All Files|*.*"
                End With
                If OpnFile_DLG.ShowDialog() = DialogResult.OK Then
                    ' The "rcp" argument is passed to Read_EPF together with the chosen file;
                    ' errors from the dialog or the read are discarded by the empty Catch.
                    Read_EPF(OpnFile_DLG.FileName, "rcp")
                End If
            Catch ex As Exception
            End Try
        ElseIf SPC_Cooking_Option_AddIngBTN.Text = "Print Recipe" Then 'if true - print recipe
            PrintRecipe()
        End If
    End Sub

    Private Sub PrintRecipe()
        Try
            Me.Capture = True
            Me.Cursor = Cursors.Arrow 'set default cursor
            ' Print() raises PrintPage once per page, which is handled by
            ' SPC_Cooking_Print_Recipe.
            If Print_RecipeDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Print_Recipe.Print()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the printable list: the recipe name, a blank line, then one line per non-empty slot.
    ''' Empty slots are skipped, so gaps left in the arrays do not show.
    ''' </summary>
    Private Sub Get_IngredientLST()
        With SPC_Cooking_IngredLST
            .Text = SPC_Cooking_Recipe_NameSTR & ControlChars.NewLine & ControlChars.NewLine 'inserts recipe name at top
            Dim Samples As String
            For I = 0 To SPC_Cooking_IngredQuan.Count - 1
                If Not SPC_Cooking_IngredQuan(I) = 0 Then
                    Samples = "#"
                    ' With DS_Boo set the pattern is "#,0.00", so 125 per serving times 12 prints
                    ' as "1,500.00"; otherwise it is "#0.00" and prints "1500.00".
                    If DS_Boo = True Then Samples += ","
                    Samples += "0.00"
                    ' The unit follows the number with no space between them, and a space
                    ' separates it from the name.
                    .Text += Format((SPC_Cooking_IngredQuan(I) * SPC_Cooking_Recipe_ServeINT), Samples) & SPC_Cooking_IngredUnit(I) _
                    & " " & SPC_Cooking_IngredName(I) & ControlChars.NewLine
                End If
            Next
        End With
    End Sub

    Protected Friend Sub SPC_Cooking_Print_Recipe(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Recipe.PrintPage
        ' Static, so the print position survives between PrintPage calls of one job; it is reset
        ' to 0 after the last page so the next job starts at the top.
        Static CurrentChar As Integer  'Current character to start printing from..
        Dim RecipeTXT As String = SPC_Cooking_IngredLST.Text & ControlChars.NewLine
        If SPC_Cooking_Recipe_Desc.ToLower = "enter recipe description" Or SPC_Cooking_Recipe_Desc = Nothing Then
            ' Name plus two CrLf pairs is the name length + 4 characters, so the description goes
            ' just after the blank line below the name.
            RecipeTXT = RecipeTXT.Insert((SPC_Cooking_Recipe_NameSTR.Count + 4), "No description..." & ControlChars.NewLine & ControlChars.NewLine)
        Else : RecipeTXT = RecipeTXT.Insert((SPC_Cooking_Recipe_NameSTR.Count + 4), SPC_Cooking_Recipe_Desc & ControlChars.NewLine & ControlChars.NewLine)
        End If
        RecipeTXT += "Serves: " & SPC_Cooking_Recipe_ServeINT

        Dim PrintFont As New Font("Arial", 11, FontStyle.Regular, GraphicsUnit.Point)
        With Print_Recipe.DefaultPageSettings
            Dim PageHeight As Integer = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            Dim PageWidth As Integer = .PaperSize.Width - .Margins.Left - .Margins.Right
            Dim MarginLeft As Integer = .Margins.Left
            Dim MarginTop As Integer = .Margins.Top
            ' Swaps the printable height and width in landscape because the paper size is always
            ' given in portrait terms.
            If Print_Recipe.DefaultPageSettings.Landscape = True Then
                Dim Tmp As Integer = PageHeight
                PageHeight = PageWidth
                PageWidth = Tmp
            End If
            Dim LineCount As Integer = CInt(PageHeight / PrintFont.Height)  'how many lines will fit on one page
            Dim PageRectWidth As New RectangleF(MarginLeft, MarginTop, PageWidth, PageHeight) 'page dimensions to hold text
            Dim StringFormat As New StringFormat(StringFormatFlags.LineLimit)
            Dim RecipeTXT_Len As Integer  'length of measured string to be printed
            Dim linesFilled As Integer

            ' With LineLimit only whole lines are measured, and RecipeTXT_Len gets the number of
            ' characters that fit on this page. Mid is 1-based, hence the + 1.
            e.Graphics.MeasureString(Mid(RecipeTXT, CurrentChar + 1), PrintFont, New SizeF(PageWidth, PageHeight), StringFormat, RecipeTXT_Len, linesFilled)
            e.Graphics.DrawString(Mid(RecipeTXT, CurrentChar + 1), PrintFont, Brushes.Black, PageRectWidth, StringFormat) 'print current page

            CurrentChar += RecipeTXT_Len

            If CurrentChar < RecipeTXT.Length Then
                e.HasMorePages = True 'print next page
            Else
                e.HasMorePages = False 'end of print operation
                CurrentChar = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns the cooking screen to its empty defaults; passing False skips Initiate_Selection at
    ''' the end.
    ''' </summary>
    Protected Friend Sub Exit_SPC_Cooking(Optional ByVal Initiate_Selection_Bool As Boolean = True)
        SPC_Cooking_Recipe_Desc = "Enter Recipe Description"
        With SPC_Cooking_Recipe_DescBTN
            .Enabled = False
            .Visible = False
        End With
        With SPC_Cooking_Recipe_DescTXT
            .Enabled = False
            .Visible = False
        End With
        SPC_Cooking_Recipe_NameTXT.Text = "Recipe Name"
        SPC_Cooking_Recipe_NameSTR = "Untitled Recipe"
        SPC_Cooking_Recipe_ServeNUD.Value = SPC_Cooking_Recipe_ServeNUD.Minimum : SPC_Cooking_Recipe_ServeINT = 0
        With SPC_Cooking_Option_AddIngBTN
        End With
        SPC_Cooking_IngredIndx = 0
        SPC_Cooking_InitialVal.Value = SPC_Cooking_InitialVal.Minimum
        Int_Val = Nothing : Int_Unit = Nothing
        With SPC_Cooking_IngredientTXT
            .Text = "Ingredient Name"
            ' Mono keeps the old selection through Clear, so it is dropped first.
            .SelectedIndex = -1
            .Items.Clear()
            .Items.Add("Ingredient Name")
            .SelectedIndex = 0
        End With
        ' ReDim(150) makes 151 zeroed slots per array, and AddIngredient treats a zero quantity as
        ' a free slot.
        ReDim SPC_Cooking_IngredQuan(150) : ReDim SPC_Cooking_IngredUnit(150) : ReDim SPC_Cooking_IngredName(150)    'reinitiate global variables
        SPC_Cooking_IngredLST.Text = Nothing : SPC_Cooking_Ingred_ServeNUD.Value = SPC_Cooking_Ingred_ServeNUD.Minimum
        'reinitiate SPC_Cooking controls
        For Each Ctrl In Me.Controls
            ' Hides every control whose Tag is "SPC_Cooking", so controls added to this screen
            ' need that tag to be hidden here.
            If Ctrl.Tag = "SPC_Cooking" Then Ctrl.Visible = False
        Next
        If Initiate_Selection_Bool Then Initiate_Selection()
    End Sub

    Protected Friend Sub Hide_Caret()
        ' Any error from the caret call is ignored.
        On Error Resume Next
        Hidecaret(IntPtr.Zero)
    End Sub

    Protected Friend Sub Show_Caret()
        On Error Resume Next
        Showcaret(IntPtr.Zero)
    End Sub

    Protected Friend Sub HelpCentreMI_Click(sender As Object, e As EventArgs)
        ' Loads the assembly next to CoreSTR and calls its Launch_HC method late-bound, passing
        ' "Unit Converter" as the only argument.
        Dim Executor = Reflection.Assembly.LoadFrom(CoreSTR & "\Launcher.exe")
        Dim LauncherMain = Executor.GetType("Launcher.main")
        Dim Instance As Form = LauncherMain.InvokeMember("Launch_HC", Reflection.BindingFlags.InvokeMethod, Type.DefaultBinder, "", {"Unit Converter"})
    End Sub


    Protected Friend Sub ConfigUtilityMI_Click(sender As Object, e As EventArgs)
        Dim Executor = Reflection.Assembly.LoadFrom(CoreSTR & "\Launcher.exe")
        Dim LauncherMain = Executor.GetType("Launcher.main")
        Dim Instance As CommonDialog = LauncherMain.InvokeMember("Launch_Config", Reflection.BindingFlags.InvokeMethod, Type.DefaultBinder, "", {"Unit Converter"})
        ' After the configuration call returns, the main input is reinitialised, but only if it is
        ' both enabled and visible.
        If InitialVal.Enabled = True And InitialVal.Visible = True Then ReInitiate(InitialVal)
    End Sub

    Protected Friend Sub LauncherMI_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        ' Starts the launcher only when ProcessRunning reports no process by that name.
        If ProcessRunning("Launcher") = False Then Process.Start(CoreSTR & "Launcher.exe")
    End Sub

    Protected Friend Sub Pelronor_OnlineSUB(sender As Object, e As EventArgs)
        On Error Resume Next
        Dim HndlRQST As New Pelronor_Online(AddressOf Pelronor_OnlineSUB)
        ' Maps the four menu item names to WebLNK entries 0 to 3; any other sender opens nothing,
        ' and errors are ignored.
        If sender.Name = "EOSMI" Then
            Process.Start(WebLNK(0))
        ElseIf sender.Name = "EFbMI" Then
            Process.Start(WebLNK(1))
        ElseIf sender.Name = "ETMI" Then
            Process.Start(WebLNK(2))
        ElseIf sender.Name = "EOPMI" Then
            Process.Start(WebLNK(3))
        End If
    End Sub

    Protected Friend Sub QCS_Start()
        Try
            QCS_Ori = 0
            ' Sets the direction before starting the timer, because the Tick handler reads it only
            ' when it acts.
            QC_Scroll_Timer.Start()
        Catch ex As Exception
        End Try
    End Sub

    Protected Friend Sub QCS_Hide()
        Try
            QCS_Ori = 1
            QC_Scroll_Timer.Start()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acts on the third tick after a start (QCS_Val goes 0, 1, 2) and then stops the timer. A
    ''' background image that is already set, or already cleared, blocks a repeat change.
    ''' </summary>
    Private Sub QCS_Timer_Tick(sender As Object, e As EventArgs) Handles QC_Scroll_Timer.Tick
        If QCS_Val = 2 Then
            With QC_Panel
                If QCS_Ori = 0 Then
                    If .BackgroundImage Is Nothing Then
                        QC_Panel.BackgroundImage = My.Resources.qc_panel_scroll3
                        QC_Arr_Up.Visible = True
                        QC_Arr_Dwn.Visible = True
                    End If
                ElseIf QCS_Ori = 1 Then
                    If Not .BackgroundImage Is Nothing Then
                        QC_Panel.BackgroundImage = Nothing
                        QC_Arr_Up.Visible = False
                        QC_Arr_Dwn.Visible = False
                    End If
                End If
            End With
            QCS_Val = 0
            QC_Scroll_Timer.Stop()
        Else : QCS_Val += 1
        End If
    End Sub
End Class
