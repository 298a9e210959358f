Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each alias maps a VB name onto the user32 export of the same letters. The call takes a
    ''' window handle and returns True when Windows accepts it.
    ''' </summary>
    Private Declare Function Hidecaret Lib "user32.dll" Alias "HideCaret" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Function Showcaret Lib "user32.dll" Alias "ShowCaret" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' The assembly's version, 2.5.0.0, as Windows gives it. Mono's Control.ProductVersion looks for
    ''' an AssemblyVersion attribute that compilers do not emit and answers 1.0.0.0.
    ''' </summary>
    Public Shadows ReadOnly Property ProductVersion As String
        Get
            ' This reads the version of the assembly that defines main. Shadows hides
            ' Control.ProductVersion only for callers that hold the form as main, such as
            ' Me.ProductVersion in the recipe export. Code that holds it as Form or Control still
            ' gets the base property.
            Return GetType(main).Assembly.GetName().Version.ToString()
        End Get
    End Property

#Region "Mouse looks"
    ''' <summary>
    ''' Gives a button its hover, press or normal look: option labels change their text colour,
    ''' the other buttons take the Button_, Button_Stage_, Button_Convert_ or button_cu_ image of
    ''' that state, chosen by Tag and name as Control_MouseClick chooses its branches.
    ''' </summary>
    Private Sub Control_Look(ByVal sender As Object, ByVal State As String)
        ' Any failure is skipped and the next line runs. ResourceManager.GetObject returns Nothing
        ' for an unknown resource name, so an unmatched state clears the image rather than
        ' stopping.
        On Error Resume Next
        ' A sender that is not a Label, such as the QC_Panel, leaves with its look unchanged.
        If Not TypeOf sender Is Label Then Exit Sub
        Dim CtrlName As String = sender.Name
        ' The Option test comes first, so an option label gets colours even when its name also
        ' fits a later branch. For example, SPC_BMI_Option_ReseBTN ends in "BTN" yet only changes
        ' ForeColor.
        If CtrlName.Contains("Option") Then
            ' State is compared case-sensitively, so only "Hover", "Press" and "Normal" change the
            ' colour.
            If State = "Hover" Then sender.ForeColor = UC20_Button_ForeColor
            If State = "Press" Then sender.ForeColor = UC20_Button_BackColor
            If State = "Normal" Then sender.ForeColor = UC20_Density_BackColor
        ElseIf sender.Tag = "Selection" Then
            sender.Image = My.Resources.ResourceManager.GetObject("Button_" & State)
        ElseIf CtrlName.Contains("Selection_Stage") Then
            sender.Image = My.Resources.ResourceManager.GetObject("Button_Stage_" & State)
        ElseIf CtrlName.EndsWith("BTN") And CtrlName <> "Pelronor_BTN" Then
            ' Pelronor_BTN ends in "BTN" but is excluded here, so it falls through to the
            ' unit-button images below.
            sender.Image = My.Resources.ResourceManager.GetObject("Button_Convert_" & State)
        ElseIf CtrlName.Contains("Unit") Or CtrlName = "Pelronor_BTN" Then
            ' Only this family uses lowercase resource names. For example, "Press" becomes
            ' "button_cu_press".
            sender.Image = My.Resources.ResourceManager.GetObject("button_cu_" & State.ToLower)
        End If
    End Sub

    ''' <summary>
    ''' A left press shows the pressed look; on the cooking list's arrows it also starts Nav_Timer,
    ''' which scrolls in Nav_Dir (0 up, 1 down) until Control_MouseUp stops it.
    ''' </summary>
    Protected Friend Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Right and middle presses neither change the look nor start scrolling.
        If e.Button <> MouseButtons.Left Then Exit Sub
        If sender Is SPC_Cooking_Nav_Up Or sender Is SPC_Cooking_Nav_Dw Then
            ' Is compares references, so only the two arrow controls themselves select a
            ' direction.
            Nav_Dir = If(sender Is SPC_Cooking_Nav_Up, 0, 1)
            ' The arrows take no pressed image. They only start the timer that Control_MouseUp
            ' stops.
            Nav_Timer.Start()
        Else
            Control_Look(sender, "Press")
        End If
    End Sub

    ''' <summary>
    ''' Hovering the Quick Convert panel opens its scroll arrows (QCS_Start), as the arrows do; an
    ''' empty slot keeps its look.
    ''' </summary>
    Protected Friend Sub Control_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        If sender Is QC_Panel Then
            QCS_Start()
        ElseIf Not GlobalToolTip.GetToolTip(sender) = "Empty Quick-Convert Slot" Then
            ' Control_Look ignores any sender that is not a Label.
            Control_Look(sender, "Hover")
        End If
    End Sub

    ''' <summary>
    ''' Leaving undoes the hover. The panel hides its arrows through QCS_Hide, and every other
    ''' control returns to its Normal look. There is no empty-slot check here, unlike the hover
    ''' handler.
    ''' </summary>
    Protected Friend Sub Control_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If sender Is QC_Panel Then
            QCS_Hide()
        Else
            Control_Look(sender, "Normal")
        End If
    End Sub
#End Region

#Region "Focus"
    ''' <summary>
    ''' Selects the whole text of a number box on entry, so that what is typed replaces it.
    ''' </summary>
    Private Sub Select_Texts(ByVal sender As Object, ByVal e As EventArgs)
        ' If sender is not a NumericUpDown, DirectCast fails and Numeric stays Nothing. The Select
        ' call then fails as well, and both errors are skipped, so nothing is selected.
        On Error Resume Next
        Dim Numeric As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' The selection runs from the first character through the whole shown text, so for "12.5"
        ' it covers 4 characters.
        Numeric.Select(0, Numeric.Text.Length)
    End Sub
    ''' <summary>
    ''' These handlers only forward to Select_Texts. The cooking initial box selects on both Enter
    ''' and GotFocus, so whichever event arrives selects its text.
    ''' </summary>
    Private Sub SPC_Cooking_InitialVal_Enter(sender As Object, e As EventArgs)
        Select_Texts(sender, e)
    End Sub
    Private Sub SPC_Cooking_InitialVal_GotFocus(sender As Object, e As EventArgs)
        Select_Texts(sender, e)
    End Sub
    Private Sub SPC_Cooking_Recipe_ServeNUD_GotFocus(sender As Object, e As EventArgs)
        Select_Texts(sender, e)
    End Sub
    Private Sub SPC_Cooking_Ingred_ServeNUD_GotFocus(sender As Object, e As EventArgs)
        Select_Texts(sender, e)
    End Sub
    Private Sub IV_GotFocus(sender As Object, e As EventArgs)
        Select_Texts(sender, e)
    End Sub
    Private Sub IV2_GotFocus(sender As Object, e As EventArgs)
        Select_Texts(sender, e)
    End Sub
#End Region

#Region "Unit menu items"
    ''' <summary>
    ''' Each handler hands its clicked item unchanged to setUnit, which must tell the units apart by
    ''' that sender. The density toggle looks items up by unit key plus "_menuitem", such as
    ''' "g_menuitem", and calls setUnit with a third argument of False.
    ''' </summary>
    Private Sub sq_cm_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub sq_m_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub sq_km_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub a_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub ha_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub sq_in_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub sq_ft_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub sq_yd_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub sq_mi_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub ac_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub mm_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub cm_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub m_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub km_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub in_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub ft_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub yd_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub mi_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub mg_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub g_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub kg_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub tonne_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub oz_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub lb_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub st_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub short_ton_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub long_ton_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub c_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub f_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub k_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub ml_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub l_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub tsp_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub tbsp_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub cup_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub fl_oz_uk_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub fl_oz_us_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub pt_uk_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub pt_us_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub qt_uk_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub qt_us_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub gal_uk_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
    Private Sub gal_us_menuitem_Click(sender As Object, e As EventArgs)
        setUnit(sender, e)
    End Sub
#End Region

    ''' <summary>
    ''' The highest number N for which a value named like ValueName with the number N (for
    ''' "Con_Unit_1", "Con_Unit_N") stands under HKEY_CURRENT_USER\SubKey; 0 when there is none.
    ''' </summary>
    Private Function FindHighest(ByVal SubKey As String, ByVal ValueName As String) As Integer
        ' The prefix keeps everything up to and including the last underscore. "Con_Unit_1" has
        ' its last "_" at index 8, so Remove(9) leaves "Con_Unit_". A name with no underscore
        ' gives Remove(0) and an empty prefix, so every numeric value name would count.
        Dim Prefix As String = ValueName.Remove(ValueName.LastIndexOf("_") + 1)
        ' OpenSubKey opens the key read-only, and Using releases the handle on every exit,
        ' including the early Return.
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKey)
            ' A missing subkey yields 0, the same answer as a key with no matching values.
            If Key Is Nothing Then Return 0
            For Each Name As String In Key.GetValueNames
                ' IsNumeric skips names whose tail is not a number, such as "Con_Unit_Old". For
                ' example, values Con_Unit_1, Con_Unit_3 and Int_Unit_7 with prefix "Con_Unit_"
                ' give 3.
                If Name.StartsWith(Prefix) AndAlso IsNumeric(Name.Substring(Prefix.Length)) Then
                    ' FindHighest is the function's implicit return variable and starts at 0.
                    ' Math.Max therefore lets no negative tail win, and no match leaves 0.
                    FindHighest = Math.Max(FindHighest, CInt(Name.Substring(Prefix.Length)))
                End If
            Next
        End Using
    End Function

End Class
