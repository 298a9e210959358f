Public Class Migration_Dialog
    Inherits Form
    'Form:          Migration Dialog Box
    'Updated:       July 17th, 2011


    'Types of categories for migration export and import dialog box, type of dialog box, initial minimum version needed to export or import (if applicable)
    Enum UtilityType
        ''' <summary>
        ''' The Import and Export names are shown to the user: OnLoad adds "ing" to them, so
        ''' renaming them changes the dialog text.
        ''' </summary>
        Import
        Export
    End Enum
    Public Enum UtilityCategory
        QCS
        RCP
        PRO
    End Enum
    Public Property Utility As UtilityType = UtilityType.Import
    Public Property Category As UtilityCategory = UtilityCategory.QCS
    Public Property MinVer As String
    'Export and import variables (for code)
    Public Property qcs_ThumbP As String
    Public Property qcs_IntSTR As String
    Public Property qcs_ConSTR As String
    Public Property qcs_DenSTR As String
    Public Property qcs_IntCon As Boolean
    Public Property rcp_Name As String
    Public Property rcp_Serve As String
    Public Property rcp_Desc As String
    ''' <summary>
    ''' When this stays Nothing, Print only closes the dialog.
    ''' </summary>
    Public Property rcp_Contents As String = Nothing
    Public Property pro_DP As String
    Public Property pro_DS As Boolean
    Public Property pro_IN As String
    'Form items
    Private WithEvents Button_OK As New Button
    Private WithEvents Button_Cancel As New Button
    Private WithEvents Button_Print As New Button
    Private Thumbnail_Pic As New PictureBox
    Private DetailsLB As New Label
    Private DescriptionLB As New Label
    Private Button_TableLayout As New TableLayoutPanel

    'Form initialization
    Public Sub New()
        'Form properties
        Dim Colour As Color
        With Me
            .BackColor = Color.WhiteSmoke
            .ClientSize = New Size(400, 150)
            .Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            .MaximizeBox = False
            .MinimizeBox = False
            .ShowInTaskbar = False
            .StartPosition = FormStartPosition.CenterScreen
            ' OnLoad appends " Import Utility" or " Export Utility" to this title, so it ends with
            ' a dash.
            .Text = "Unit Converter v2.5 -"
        End With

        'Thumbnail_Pic object properties
        With Thumbnail_Pic
            .BackColor = Color.LightGray
            .BorderStyle = BorderStyle.None
            .BackgroundImageLayout = ImageLayout.Center
            .Location = New Point(12, 35)
            .Size = New Size(90, 75)
            .SizeMode = PictureBoxSizeMode.CenterImage
            .TabStop = False
            Me.Controls.Add(Thumbnail_Pic)
        End With

        'DetailsLB object properties
        With DetailsLB
            .AutoSize = False
            .BackColor = Color.Transparent
            .Font = New Font("Arial", 8.5, FontStyle.Bold, GraphicsUnit.Point)
            .ForeColor = Color.Black
            .Location = New Point(108, 33)
            .Size = New Size(290, 14)
            .TabStop = False
            .TextAlign = ContentAlignment.MiddleLeft
            Me.Controls.Add(DetailsLB)
        End With

        'DescriptionLB object properties
        With DescriptionLB
            .AutoSize = False
            .BackColor = Color.Transparent
            .Font = New Font("Arial", 7.5, FontStyle.Regular, GraphicsUnit.Point)
            .ForeColor = Color.Gray
            .Location = New Point(108, 49)
            .Size = New Size(214, 70)
            .TabStop = False
            .TextAlign = ContentAlignment.TopLeft
            Me.Controls.Add(DescriptionLB)
        End With

        'Button_OK object properties
        With Button_OK
            .BackColor = (Colour)
            .TabStop = False
            AddHandler .MouseClick, AddressOf Control_MouseClick
        End With

        'Button_Cancel object properties
        With Button_Cancel
            .BackColor = (Colour)
            .TabStop = False
            .Text = "Cancel"
            AddHandler .MouseClick, AddressOf Control_MouseClick
        End With

        'Button_Print object properties
        With Button_Print
            .BackColor = (Colour)
            .TabStop = False
            .Text = "Print"
            .Visible = False
            AddHandler .MouseClick, AddressOf Control_MouseClick
        End With

        'Button_TableLayout object properties
        With Button_TableLayout
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .BackColor = Color.Transparent
            ' Column 0 holds Print, column 1 is a stretching spacer, and columns 2 and 3 hold OK
            ' and Cancel at fixed widths, so OK and Cancel stay at the right edge.
            .ColumnCount = 4
            .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0F))
            .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 75.0F))
            .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 65.0F))
            .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 72.0F))
            .Controls.Add(Button_Cancel, 3, 0)
            .Controls.Add(Button_OK, 2, 0)
            .Controls.Add(Button_Print, 0, 0)
            .Location = New Point(12, 119)
            .RowCount = 1
            .RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))
            .Size = New Size(386, 29)
            .TabStop = False
            Me.Controls.Add(Button_TableLayout)
        End With


    End Sub

    'Detailed loading for the form
    Protected Overrides Sub OnLoad(e As EventArgs)
        'Reinitialize controls
        FRM_ReInitiate()

        'The titleline and Button_OK text change depending on the type of dialog box to be shown
        Select Case Utility
            Case UtilityType.Import
                Me.Text &= " Import Utility"
                Button_OK.Text = "Import"
            Case UtilityType.Export
                Me.Text &= " Export Utility"
                Button_OK.Text = "Export"
        End Select

        'The background, decription and thumbnail change based on the category (e.g., pro Profile, Telrivan Quick Conversions, RCP Recipes)
        Select Case Category
            Case UtilityCategory.QCS
                'Background image changes based on import or export
                If Utility = UtilityType.Import Then
                    Me.BackgroundImage = My.Resources.Background_Import_QCS
                Else
                    Me.BackgroundImage = My.Resources.Background_Export_QCS
                End If
                'Set the details and description of this info
                DetailsLB.Text = "Details for " &
                                Utility.ToString() &
                                "ing " &
                                qcs_IntSTR &
                                " to " &
                                qcs_ConSTR

                DescriptionLB.Text = "Initial Unit: " &
                    qcs_IntSTR &
                    vbNewLine &
                    "Conversion Unit: " &
                    qcs_ConSTR &
                    vbNewLine

                'Density is added to description if needed
                If qcs_IntCon Then
                    DescriptionLB.Text = DescriptionLB.Text &
                    "Density Unit: " &
                    qcs_DenSTR &
                    vbNewLine
                End If

                ' The extra line break leaves a blank line before the version. Only this category
                ' shows MinVer.
                DescriptionLB.Text = DescriptionLB.Text &
                    vbNewLine &
                    "Minimum Version: " &
                    MinVer

                'The thumbnail is shown
                If qcs_ThumbP IsNot Nothing Then
                    Try
                        Dim stream As System.IO.MemoryStream
                        Dim bytes As Byte() = System.Convert.FromBase64String(qcs_ThumbP)
                        ' GDI+ needs this stream to stay open for as long as the image is in use,
                        ' so it is not disposed here.
                        stream = New System.IO.MemoryStream(bytes)
                        Thumbnail_Pic.BackgroundImage = Image.FromStream(stream, True)
                        ' The resource image is centered over the decoded thumbnail, which is
                        ' drawn as the background.
                        Thumbnail_Pic.Image = My.Resources.Button_Normal
                    Catch ex As Exception
                    End Try
                End If
            Case UtilityCategory.RCP
                'Background image changes based on import or export
                If Utility = UtilityType.Import Then
                    Me.BackgroundImage = My.Resources.Background_Import_Recipe
                Else
                    Me.BackgroundImage = My.Resources.Background_Export_Recipe
                End If
                'Set the details and description of this info
                With DetailsLB
                    ' The thumbnail is hidden for recipes, so both labels are widened to use its
                    ' space.
                    .Location = New Point(12, 33)
                    .Size = New Size(383, 14)
                    .Text = rcp_Name
                End With
                With DescriptionLB
                    .Location = New Point(12, 49)
                    .Size = New Size(386, 70)
                    ' With no description, only the "Serves" line is added below.
                    If rcp_Desc IsNot Nothing Then .Text = rcp_Desc &
                        vbNewLine &
                        vbNewLine

                    .Text &= "Serves: " &
                    rcp_Serve
                End With
                Thumbnail_Pic.Visible = False
                ' Only recipes offer printing. FRM_ReInitiate hides the button again.
                Button_Print.Visible = True
            Case UtilityCategory.PRO
                'Background image changes based on import or export
                If Utility = UtilityType.Import Then
                    Me.BackgroundImage = My.Resources.Background_Import_PRO
                End If
                'Set the details and description of this info
                With DetailsLB
                    .Location = New Point(12, 33)
                    .Size = New Size(383, 14)
                    .Text = "Exported Profile Details:"
                End With
                With DescriptionLB
                    .Location = New Point(12, 49)
                    .Size = New Size(386, 70)
                    ' pro_DS is a Boolean, so this line reads "True" or "False".
                    .Text &= "Decimal Places: " &
                    pro_DP &
                    vbNewLine &
                    "Digit Separation: " &
                    pro_DS &
                    vbNewLine &
                    "Increment: " &
                    pro_IN
                End With
                Thumbnail_Pic.Visible = False
        End Select

        'Return the form frame to normal state
        MyBase.OnLoad(e)

    End Sub

    'Function to reinitiate the controls back to the normal state for further editing or resuse
    Private Sub FRM_ReInitiate()
        On Error Resume Next
        ' The form is hidden while the controls are moved back, then shown again at the end.
        Me.Visible = False

        With DetailsLB
            ' These bounds must match the ones set in the constructor.
            .Location = New Point(108, 33)
            .Size = New Size(290, 14)
        End With
        With DescriptionLB
            .Location = New Point(108, 49)
            .Size = New Size(214, 70)
        End With
        Thumbnail_Pic.Visible = True

        Button_Print.Visible = False
        Me.Visible = True
    End Sub

    'Clicking the control buttons
    Protected Overridable Sub Control_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next

        'If the OK button is pressed, give OK dialogue
        If sender Is Button_OK = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            'OK dialogue finished

            'If Cancel is pressed, go back to main
        ElseIf sender Is Button_Cancel = True Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            'Cancel finished

        ElseIf sender Is Button_Print = True Then
            'Print button for text-readable type items (e.g., Ingredient lists)
            If rcp_Contents IsNot Nothing Then
                ' The dialog closes without setting DialogResult, so ShowDialog returns Cancel and
                ' the caller does not import or export.
                main.Import_RCP(rcp_Contents, True)
            End If
            Me.Close()
            'Close finished of print finished
        End If
    End Sub

    'Actions to be taken when the display form is closed
    Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

    End Sub

    'Custom buttons with graphics
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = Thumbnail_Pic.CreateGraphics()
        Dim myPen As New Pen(Color.DarkGray, 1)
        ' The 88 x 73 rectangle sits inside the 90 x 75 thumbnail, because a 1-pixel pen draws one
        ' pixel past the width and height. Update it if the thumbnail size changes.
        g.DrawRectangle(myPen, New Rectangle(New Point(0, 0), New Size(88, 73)))
        myPen.Dispose()
        g.Dispose()
        MyBase.OnPaint(e)
    End Sub

End Class
