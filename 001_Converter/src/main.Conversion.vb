' Prepares the form's conversion stage. Controls tagged for other stages are hidden. The
' conversion controls are built and wired on the first call and only re-shown on later calls. The
' input, result and stored values are then reset. Every clickable control shares the same mouse
' handlers, so behavior is chosen inside those handlers rather than per control. The sender
' decides whether units come from GetQCUnit or GetDefaultUnit, and setUnit runs last, after both
' unit images are in place.
Imports UC20_Module

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These value strings belong to the current conversion; Initiate_Conversion sets all three to
    ''' Nothing, so a new stage starts with no carried-over input, result or density unit.
    ''' </summary>
    Public Int_Val As String
    Public Con_Val As String
    Public Den_Unit As String
    Private d As Integer

    ''' <summary>
    ''' Rebuilds or restores the conversion UI each time it is called. The sender must expose a Name
    ''' property, because it is read late-bound to pick the unit source; e is passed on to the
    ''' handlers and the unit lookups.
    ''' </summary>
    Protected Friend Sub Initiate_Conversion(ByVal sender As System.Object, e As System.EventArgs)
        'Reinitiate all values on main form
        On Error Resume Next

        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Control Then
                ' The comparisons bind as (Tag = "Conversion") = False, so only controls tagged
                ' neither "Conversion" nor "Global" are disabled and hidden; a control with no Tag
                ' compares as an empty string and is hidden too.
                If ctrl.Tag = "Conversion" = False And ctrl.Tag = "Global" = False Then
                    ctrl.Enabled = False
                    ctrl.Visible = False
                End If
            End If
        Next
        ' Calls the shared click handler directly with QC_Arr_Dwn as sender and the prepared
        ' EMU_MouseClick_RHT arguments, as if that control had been clicked.
        Control_MouseClick(QC_Arr_Dwn, EMU_MouseClick_RHT)
        InstructionPic.BackgroundImage = My.Resources.Conversion_Stage
        ' The tag is assigned before the handler is invoked by hand, so that work happens now
        ' rather than after the first timer interval; Start then lets it repeat.
        GlobalTimer.Tag = "Conversion"
        GlobalTimer_Elapsed(GlobalTimer, e)
        GlobalTimer.Start()
        With Me
            ' ContainsKey matches by Name, and Selection_Stage only gets its Name and joins the
            ' collection inside this branch. So the first call builds and wires everything, and
            ' later calls take the Else branch, which keeps the same handlers from being attached
            ' twice and firing twice.
            If Not .Controls.ContainsKey("Selection_Stage") Then
                With Selection_Stage
                    .AutoSize = False
                    .BackColor = System.Drawing.Color.Transparent
                    .BackgroundImage = My.Resources.Button_Stage
                    .Image = Nothing
                    .Location = New System.Drawing.Point(6, 47)
                    .Name = "Selection_Stage"
                    .Size = New System.Drawing.Size(30, 23)
                    .Tag = "Conversion"
                    GlobalToolTip.SetToolTip(Selection_Stage, "Go Back to the Selection Stage")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    ' Double clicks are routed to the click handler, so a double click goes
                    ' through the same path as a single click.
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                With Option_CopyBTN
                    .AutoSize = False
                    .BackColor = System.Drawing.Color.Transparent
                    .ForeColor = UC20_Density_BackColor
                    .Location = New System.Drawing.Point(10, 77)
                    .Name = "Option_CopyBTN"
                    .Size = New System.Drawing.Size(50, 17)
                    .Tag = "Conversion"
                    .Text = "Copy"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    ' These three option buttons are added one at a time here; the other
                    ' conversion controls join the form together through AddRange below.
                    Me.Controls.Add(Option_CopyBTN)
                End With
                With Option_ReseBTN
                    .AutoSize = False
                    .BackColor = System.Drawing.Color.Transparent
                    .ForeColor = UC20_Density_BackColor
                    .Location = New System.Drawing.Point(10, 102)
                    ' This Name differs from the field name Option_ReseBTN, so any lookup by key
                    ' in Controls must use "Option_ResetBTN".
                    .Name = "Option_ResetBTN"
                    .Size = New System.Drawing.Size(50, 17)
                    .Tag = "Conversion"
                    .Text = "Reset"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Option_ReseBTN)
                End With
                With Option_QConBTN
                    .AutoSize = False
                    .BackColor = System.Drawing.Color.Transparent
                    .BackgroundImage = My.Resources.Generic_BackgroundImage
                    .ForeColor = UC20_Density_BackColor
                    .Location = New System.Drawing.Point(10, 127)
                    .Name = "Option_QConBTN"
                    .Size = New System.Drawing.Size(50, 17)
                    .Tag = "Conversion"
                    .Text = "Save"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                    Me.Controls.Add(Option_QConBTN)
                End With
                With InitialVal
                    .AutoSize = False
                    .Location = New System.Drawing.Point(135, 47)
                    ' Input is limited to 0 through 1,000,000,000 at creation; the Minimum is set
                    ' again further down depending on Bas_Unit.
                    .Maximum = New Decimal(1000000000)
                    ' The width may grow from 98 to 195 pixels, while the height stays fixed at
                    ' 20.
                    .MaximumSize = New System.Drawing.Size(195, 20)
                    .Minimum = New Decimal(0)
                    .MinimumSize = New System.Drawing.Size(98, 20)
                    .Name = "InitialVal"
                    .Size = New System.Drawing.Size(98, 20)
                    .Tag = "Conversion"
                    .ThousandsSeparator = True
                    .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
                    .UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
                    AddHandler .Enter, AddressOf Select_Texts
                    AddHandler .GotFocus, AddressOf Select_Texts
                    AddHandler .ValueChanged, AddressOf Control_ValueChanged
                    AddHandler .KeyDown, AddressOf main_KeyDown
                End With
                With InitialUnit
                    .AutoSize = False
                    .BackColor = UC20_Button_BackColor
                    .Image = My.Resources.cu_normal
                    .Location = New System.Drawing.Point(233, 47)
                    .Name = "InitialUnit"
                    .Size = New System.Drawing.Size(32, 20)
                    .Tag = "Conversion"
                    .Text = Nothing
                    GlobalToolTip.SetToolTip(InitialUnit, "Select Initial Unit")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                With ConversionVal
                    .AutoSize = False
                    .BackColor = System.Drawing.Color.Transparent
                    .Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
                    .ForeColor = System.Drawing.Color.DimGray
                    .Location = New System.Drawing.Point(135, 83)
                    .Name = "ConversionVal"
                    .Size = New System.Drawing.Size(97, 20)
                    .Tag = "Conversion"
                    .Text = "0.000"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleRight
                    ' The result display gets no single-click handler, only double click, hover
                    ' and leave.
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                With ConversionUnit
                    .AutoSize = False
                    .BackColor = UC20_Button_BackColor
                    .Image = My.Resources.cu_normal
                    .Location = New System.Drawing.Point(233, 83)
                    .Name = "ConversionUnit"
                    .Size = New System.Drawing.Size(32, 20)
                    .Tag = "Conversion"
                    .Text = Nothing
                    GlobalToolTip.SetToolTip(ConversionUnit, "Select the Conversion Unit")
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                With DensityBTN
                    .AutoSize = False
                    .BackColor = System.Drawing.Color.Transparent
                    .BackgroundImage = My.Resources.Button_Density
                    ' The button starts disabled and hidden. The Else branch below skips it, so on
                    ' later calls this method leaves its Enabled and Visible state as it was.
                    .Enabled = False
                    .Image = My.Resources.Button_Convert_Normal
                    .Location = New System.Drawing.Point(135, 109)
                    .Name = "DensityBTN"
                    .Size = New System.Drawing.Size(65, 21)
                    .Tag = "Conversion"
                    .Text = Nothing
                    .Visible = False
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                With ConvertBTN
                    .AutoSize = False
                    .BackColor = System.Drawing.Color.Transparent
                    .BackgroundImage = My.Resources.Button_Convert
                    .Image = My.Resources.Button_Convert_Normal
                    .Location = New System.Drawing.Point(200, 109)
                    .Name = "ConvertBTN"
                    .Size = New System.Drawing.Size(65, 21)
                    .Tag = "Conversion"
                    .Text = Nothing
                    AddHandler .MouseClick, AddressOf Control_MouseClick
                    AddHandler .MouseDoubleClick, AddressOf Control_MouseClick
                    AddHandler .MouseDown, AddressOf Control_MouseDown
                    AddHandler .MouseHover, AddressOf Control_MouseHover
                    AddHandler .MouseLeave, AddressOf Control_MouseLeave
                End With
                ' Selection_Stage is added here, which is what makes the ContainsKey check above
                ' true on every later call.
                .Controls.AddRange(New Control() {Selection_Stage, InitialVal, InitialUnit, ConversionVal, ConversionUnit, DensityBTN, ConvertBTN})
            Else
                For Each ctrl In .Controls
                    If TypeOf ctrl Is Control Then
                        If ctrl.Name = "DensityBTN" = False Then
                            If ctrl.Tag = "Conversion" Then
                                ctrl.Enabled = True
                                ctrl.Visible = True
                            End If
                        End If
                    End If
                Next
            End If
            ReInitiate(InitialVal)
            ' When Bas_Unit is "deg_c", inputs down to -100 are allowed and the result shows "0°";
            ' otherwise the floor goes back to 0. Minimum is set before Value, so the 0 assigned
            ' next always lies inside the range.
            If Bas_Unit = "deg_c" Then
                InitialVal.Minimum = -100
                ' Assigning Value raises ValueChanged whenever the number actually changes, so
                ' Control_ValueChanged can run here, before the stored fields are cleared below.
                InitialVal.Value = 0
                ConversionVal.Text = "0°"
            Else
                ' Raising Minimum above the current Value makes the NumericUpDown pull Value up to
                ' it. For example, a leftover -40 from a "deg_c" pass becomes 0 on this line.
                InitialVal.Minimum = 0
                InitialVal.Value = InitialVal.Minimum
                ' The result starts out as the input box's own formatted text, for example "0"
                ' with no decimal places.
                ConversionVal.Text = InitialVal.Text
            End If
            ' The fields are cleared after Value is set, so anything Control_ValueChanged stored
            ' during the reset is discarded as well.
            Int_Val = Nothing
            Con_Val = Nothing
            Den_Val = Nothing
            Den_Bas = Nothing
            Den_Unit = Nothing
            ' Restores the back color InitialUnit was given at creation, whatever color an earlier
            ' pass left on it.
            InitialUnit.BackColor = UC20_Button_BackColor
            ' A sender whose Name starts with "QC_" takes both unit images from GetQCUnit, and any
            ' other sender takes them from GetDefaultUnit. In both cases False is passed for the
            ' initial unit's image and True for the conversion unit's.
            If sender.Name.ToString.StartsWith("QC_") = True Then
                InitialUnit.BackgroundImage = GetQCUnit(sender, e, False)
                ConversionUnit.BackgroundImage = GetQCUnit(sender, e, True)
            Else
                InitialUnit.BackgroundImage = GetDefaultUnit(sender, e, False)
                ConversionUnit.BackgroundImage = GetDefaultUnit(sender, e, True)
            End If
            ' setUnit runs only after both unit images are assigned. It gets a plain new Object as
            ' sender rather than this method's sender.
            setUnit(New System.Object, e, True)
        End With
    End Sub
End Class
