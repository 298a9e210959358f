' Provides the program's shared colours, wrappers that run routines in an external Cypher.dll by
' reflection, registry-backed unit images for the main form and its quick-convert slots, and small
' custom controls. Each wrapper looks up the DLL folder (the CoreSTR registry value, or a fixed
' install path when that value is absent), loads the assembly, fetches the Cypher type and invokes
' one method by name. The unit helpers read and write the unit fields on main, so they share that
' state with the form. Building a slot thumbnail relies on the image-to-bytes wrapper to produce
' what is stored in the registry.
Imports Microsoft.Win32

Public Module UC20_Module
	Public Pelronor_Red As Color : Public Pelronor_Green As Color
	Public UC20_Button_ForeColor As Color : Public UC20_Button_BackColor As Color
	Public UC20_Density_BackColor As Color

	''' <summary>
	''' A module's Sub New is its shared constructor, so these colours are set before any member of
	''' the module is first used.
	''' </summary>
	Sub New()
		' Color.FromArgb(Integer) takes alpha from the top byte, which is 0 for any value below
		' 16777216; wrapping it in FromArgb(255, …) makes the colour fully opaque.
		Pelronor_Red = Color.FromArgb(255, Color.FromArgb(8985116))
		Pelronor_Green = Color.FromArgb(255, Color.FromArgb(31026)) 'Pelronor Green

		UC20_Button_ForeColor = Color.FromArgb(98, 140, 178)
		UC20_Button_BackColor = Color.FromArgb(33, 66, 87)

        ' Rebuilding from ToArgb gives an unnamed colour with DimGray's ARGB value; Color equality
        ' also compares names, so it is not equal to Color.DimGray.
        UC20_Density_BackColor = Color.FromArgb(Color.DimGray.ToArgb)

    End Sub

    Private Sub LoadFont()

    End Sub
    ''' <summary>
    ''' Loads the DLL on every call and passes the bitmap to GetByteArrayFromImage; any failure on
    ''' the way ends at oops and gives Nothing.
    ''' </summary>
    Function Cypher_BytesfromImage(ByVal IMG As Bitmap) As Byte()
        On Error GoTo oops
        Dim ByteArray() As Byte
        Dim ASM As Reflection.Assembly = Nothing
        Dim Cypher_Location As String = Nothing
        Dim ExternalClass As System.Type = Nothing

        If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Nothing) = Nothing Then
            Cypher_Location = "C:\Program Files\Pelronor\Launcher\Cypher.dll"
        Else
            ' Here the registry value is followed directly by "Cypher.dll", so the stored folder
            ' is used exactly as written.
            Cypher_Location = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Nothing) & "Cypher.dll"
        End If
        ASM = Reflection.Assembly.LoadFrom(Cypher_Location)
        ExternalClass = ASM.GetType("Cypher.Cypher")
        ' The target object is an empty string; the bitmap is the only argument.
        ByteArray = ExternalClass.InvokeMember("GetByteArrayFromImage", Reflection.BindingFlags.InvokeMethod, Nothing, "", New Object() {IMG})
        Return ByteArray

' Reached only through On Error, because the success path has already returned.
oops:       Return Nothing
    End Function

    ''' <summary>
    ''' Forwards Mode to the DLL's PresetMode and converts its Object result to DialogResult; on
    ''' error Nothing converts to 0, DialogResult.None.
    ''' </summary>
    Function PresetMode(Mode As Integer) As DialogResult
        On Error GoTo oops
        Dim CypherASM As Reflection.Assembly = Nothing
        Dim Cypher_Location As String = Nothing
        Dim ExternalClass As System.Type = Nothing
        Dim PresetModeRSLT As Object = Nothing

        If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Nothing) = Nothing Then
            Cypher_Location = "C:\Program Files\Pelronor\Launcher\Cypher.dll"
        Else
            ' This branch appends "\Cypher.dll", with a backslash, to the CoreSTR value.
            Cypher_Location = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", "C:\Program Files\Pelronor\Launcher\") & "\Cypher.dll"
        End If
        CypherASM = Reflection.Assembly.LoadFrom(Cypher_Location)
        ExternalClass = CypherASM.GetType("Cypher.Cypher")
        PresetModeRSLT = ExternalClass.InvokeMember("PresetMode", Reflection.BindingFlags.InvokeMethod, Nothing, "", New Object() {Mode})

        Return PresetModeRSLT
oops:       Return Nothing
    End Function
    ''' <summary>
    ''' Same loading steps as PresetMode, but sends Code, Mode and Text (which may be Nothing) to
    ''' PresetMode_Text.
    ''' </summary>
    Function PresetMode_Text(Code As String, Mode As Integer, Optional Text As String = Nothing) As DialogResult
        On Error GoTo oops
        Dim CypherASM As Reflection.Assembly = Nothing
        Dim Cypher_Location As String = Nothing
        Dim ExternalClass As System.Type = Nothing
        Dim PresetModeRSLT As Object = Nothing

        If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Nothing) = Nothing Then
            Cypher_Location = "C:\Program Files\Pelronor\Launcher\Cypher.dll"
        Else
            Cypher_Location = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", "C:\Program Files\Pelronor\Launcher\") & "\Cypher.dll"
        End If
        CypherASM = Reflection.Assembly.LoadFrom(Cypher_Location)
        ExternalClass = CypherASM.GetType("Cypher.Cypher")
        PresetModeRSLT = ExternalClass.InvokeMember("PresetMode_Text", Reflection.BindingFlags.InvokeMethod, Nothing, "", New Object() {Code, Mode, Text})

        Return PresetModeRSLT
oops:       Return Nothing
    End Function

    ''' <summary>
    ''' Asks the DLL's ProcessesRunning method about Application; any error returns Nothing, which
    ''' as a Boolean is False.
    ''' </summary>
    Public Function ProcessRunning(Application As String) As Boolean
        On Error GoTo oy
        Dim CypherASM As Reflection.Assembly = Nothing
        Dim Cypher_Location As String = Nothing
        Dim ExternalClass As System.Type = Nothing
        Dim ProcessRunningRTN As Boolean
        If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Nothing) = Nothing Then
            Cypher_Location = "C:\Program Files\Pelronor\Launcher\Cypher.dll"
        Else
            Cypher_Location = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", "C:\Program Files\Pelronor\Launcher\") & "\Cypher.dll"
        End If

        CypherASM = Reflection.Assembly.LoadFrom(Cypher_Location)
        ExternalClass = CypherASM.GetType("Cypher.Cypher")
        ProcessRunningRTN = ExternalClass.InvokeMember("ProcessesRunning", Reflection.BindingFlags.InvokeMethod, Nothing, "", New Object() {Application})

        Return ProcessRunningRTN
oy:     Return Nothing
    End Function

    ''' <summary>
    ''' Has no error handler, so a missing DLL or a failing call throws to the caller instead of
    ''' returning Nothing.
    ''' </summary>
    Function SetImageOpacity(ByVal imgPic As System.Drawing.Image, ByVal imgOpac As Double) As System.Drawing.Image
        Dim CypherASM As Reflection.Assembly = Nothing
        Dim Cypher_Location As String = Nothing
        Dim ExternalClass As System.Type = Nothing
        Dim ReturnIMG As System.Drawing.Image
        If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", Nothing) = Nothing Then
            Cypher_Location = "C:\Program Files\Pelronor\Launcher\Cypher.dll"
        Else
            Cypher_Location = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", "C:\Program Files\Pelronor\Launcher\") & "\Cypher.dll"
        End If
        CypherASM = Reflection.Assembly.LoadFrom(Cypher_Location)
        ExternalClass = CypherASM.GetType("Cypher.Cypher")
        ReturnIMG = ExternalClass.InvokeMember("SetImageOpacity", Reflection.BindingFlags.InvokeMethod, Nothing, "", New Object() {imgPic, imgOpac})

        Return ReturnIMG

    End Function
    ''' <summary>
    ''' Grows a control towards its PreferredSize, one dimension at a time, and only while the
    ''' preferred value stays below MaximumSize; it never shrinks the control.
    ''' </summary>
    Sub Cypher_PrefSize(Ctrl As Control, Optional Excl_Width As Boolean = False, Optional Excl_Height As Boolean = False)
        Dim NW As Int32 = Ctrl.Width, NH As Int32 = Ctrl.Height
        With Ctrl
            If Not Excl_Width Then
                ' Example: Width 100, PreferredSize.Width 150, MaximumSize.Width 200 gives 150.
                ' With MaximumSize.Width 0 (unset), no preferred width is below it, so the width
                ' stays as it is.
                If .PreferredSize.Width < .MaximumSize.Width And .PreferredSize.Width > .Size.Width Then
                    NW = .PreferredSize.Width
                End If
            End If
            If Not Excl_Height Then
                If .PreferredSize.Height < .MaximumSize.Height And .PreferredSize.Height > .Size.Height Then
                    NH = .PreferredSize.Height
                End If
            End If
            .Size = New Size(NW, NH)
        End With
    End Sub
    ''' <summary>
    ''' Picks the unit stored for the sender control, using the interval or conversion value by
    ''' ConUnit, and returns the matching "cu_" resource image.
    ''' </summary>
    Function GetDefaultUnit(ByVal sender As Object, ByVal e As System.EventArgs, Optional ConUnit As Boolean = False) As Image
        On Error GoTo Oops

        Dim Unit_Tag As String = Nothing
        If Not ConUnit Then
            ' The key drops the first three characters of the control's name: a control named
            ' "abcSpeed" reads "Speed_Int". A name shorter than three characters throws and lands
            ' in Oops.
            Unit_Tag = Registry.GetValue(main.RegSTR, sender.Name.Substring(3) & "_Int", main.Int_Unit)
        Else
            Unit_Tag = Registry.GetValue(main.RegSTR, sender.Name.Substring(3) & "_Con", main.Con_Unit)
        End If

        Return DirectCast(My.Resources.ResourceManager.GetObject("cu_" & Unit_Tag), Image)
' Any failure, including a unit with no matching resource, falls back to the image of
' main.Bas_Unit.
Oops:   Return DirectCast(My.Resources.ResourceManager.GetObject("cu_" & main.Bas_Unit), Image)
    End Function
    ''' <summary>
    ''' Reads the slot's stored units, and as a side effect writes main.Int_Unit or main.Con_Unit,
    ''' and always main.Den_Unit, so calling it changes the form's current units.
    ''' </summary>
    Public Function GetQCUnit(ByVal sender As Object, ByVal e As System.EventArgs, Optional ConUnit As Boolean = False) As Image
        On Error GoTo Oops
        Dim QC_Reg As String = main.RegSTR & "\Quick_Convert"
        ' The slot number that Get_QCSlots put in the Tag of the button's thumbnail; a button
        ' without one throws into Oops.
        Dim Unit_Name As String = sender.BackgroundImage.Tag.ToString

        Dim Unit_Tag As String = Nothing
        If Not ConUnit Then
            Unit_Tag = Registry.GetValue(QC_Reg, "Int_Unit_" & Unit_Name, main.Bas_Unit)
            main.Int_Unit = Unit_Tag
        Else
            Unit_Tag = Registry.GetValue(QC_Reg, "Con_Unit_" & Unit_Name, main.Bas_Unit)
            main.Con_Unit = Unit_Tag
        End If

        ' Den_Unit is read in both modes; a missing value falls back to main.Bas_Unit.
        main.Den_Unit = Registry.GetValue(QC_Reg, "Den_Unit_" & Unit_Name, main.Bas_Unit)

        Return DirectCast(My.Resources.ResourceManager.GetObject("cu_" & Unit_Tag), Image)
Oops:   Return DirectCast(My.Resources.ResourceManager.GetObject("cu_" & main.Bas_Unit), Image)

    End Function
    ''' <summary>
    ''' With GetThumb False it draws a thumbnail, stores it under Thumb_&lt;index&gt; and returns
    ''' it; with GetThumb True it rebuilds the image from those stored bytes.
    ''' </summary>
    Public Function QC_Slot_Thumb(ByVal IntUnit As String, ByVal QC_SlotIndex_Reg As Integer, Optional GetThumb As Boolean = False) As Image
        On Error GoTo Oops

        Dim QC_Reg As String = "HKEY_CURRENT_USER\Software\Pelronor\Unit Converter\Quick_Convert"
        If Not GetThumb Then
            Dim ThumbIMG As Bitmap = My.Resources.Button_Back : Dim G As Graphics = Graphics.FromImage(ThumbIMG)
            ' Places the unit image at (5, 6), scaled to 32×20, over the button background.
            G.DrawImage(DirectCast(My.Resources.ResourceManager.GetObject("cu_" & IntUnit), Image), New RectangleF(New PointF(5, 6), New SizeF(32, 20)))
            ' If the byte conversion returned Nothing, SetValue throws and the method returns
            ' Nothing instead of the drawn thumbnail.
            Registry.SetValue(QC_Reg, "Thumb_" & QC_SlotIndex_Reg, Cypher_BytesfromImage(ThumbIMG), RegistryValueKind.Binary)
            Return ThumbIMG

        ElseIf GetThumb Then
            ' A missing value yields Nothing, the MemoryStream constructor then throws, and Oops
            ' returns Nothing.
            Dim BytesFrmReg As Byte() = Registry.GetValue(QC_Reg, "Thumb_" & QC_SlotIndex_Reg, Nothing)
            Return Bitmap.FromStream(New IO.MemoryStream(BytesFrmReg), True)

        End If

Oops:   Return Nothing
    End Function

    ''' <summary>
    ''' Loads the DLL from main.CoreSTR without the registry lookup and calls the Encryption type's
    ''' EF_Encrypt_1000; KeySizeINT defaults to 128.
    ''' </summary>
    Friend Function EF_Encrypt_1000(ByVal PlainText As String, ByVal Password As String, ByVal Salt As String, Optional KeySizeINT As Integer = 128) As String
        Try
            Dim CypherASM As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(main.CoreSTR & "\Cypher.dll")
            Dim ExternalClass As System.Type = CypherASM.GetType("Cypher.Pelronor.Functions.Encryption")
            Dim RSLT As Object = ExternalClass.InvokeMember("EF_Encrypt_1000", Reflection.BindingFlags.InvokeMethod, Nothing, "", New Object() {PlainText, Password, Salt, KeySizeINT})

            ' A Nothing result makes ToString throw, so it also ends in the Catch and returns
            ' Nothing.
            Return RSLT.ToString

        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Mirror of EF_Encrypt_1000 with the same arguments and failure rules; a decryption error from
    ''' the DLL gives Nothing.
    ''' </summary>
    Friend Function EF_Decrypt_1000(ByVal CypherText As String, ByVal Password As String, ByVal Salt As String, Optional KeySizeINT As Integer = 128) As String
        Try

            Dim CypherASM As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(main.CoreSTR & "\Cypher.dll")
            Dim ExternalClass As System.Type = CypherASM.GetType("Cypher.Pelronor.Functions.Encryption")
            Dim RSLT As Object = ExternalClass.InvokeMember("EF_Decrypt_1000", Reflection.BindingFlags.InvokeMethod, Nothing, "", New Object() {CypherText, Password, Salt, KeySizeINT})

            Return RSLT.ToString

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

	''' <summary>
	''' Handles WM_SETCURSOR itself, so the pointer is a hand over the control; every other message
	''' goes to the base WndProc.
	''' </summary>
	Public Class Web_Control : Inherits Control
		Private Shadows Const WM_SETCURSOR As Integer = 32
		Private Shadows Const IDC_HAND As Long = 32649

		Private Declare Function LoadCursor Lib "user32.dll" Alias "LoadCursorA" (ByVal instance As Integer, ByVal nCursorNum As Integer) As Integer
		Private Declare Function SetCursor Lib "user32.dll" Alias "SetCursor" (ByVal nCursorNum As Integer) As Integer
		Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
			If m.Msg = WM_SETCURSOR Then
				' Instance 0 makes LoadCursor return a system cursor. The message is not passed
				' on, so the base class cannot reset the cursor.
				SetCursor(LoadCursor(0, IDC_HAND))
			Else : MyBase.WndProc(m)
			End If
		End Sub
	End Class
	''' <summary>
	''' Same hand-cursor handling as Web_Control, applied to a Label.
	''' </summary>
	Public Class Web_Label : Inherits Label
		Private Shadows Const WM_SETCURSOR As Integer = 32
		Private Shadows Const IDC_HAND As Long = 32649

		Private Declare Function LoadCursor Lib "user32.dll" Alias "LoadCursorA" (ByVal instance As Integer, ByVal nCursorNum As Integer) As Integer
		Private Declare Function SetCursor Lib "user32.dll" Alias "SetCursor" (ByVal nCursorNum As Integer) As Integer
		Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
			If m.Msg = WM_SETCURSOR Then
				SetCursor(LoadCursor(0, IDC_HAND))
			Else : MyBase.WndProc(m)
			End If
		End Sub
	End Class
	''' <summary>
	''' Same hand-cursor handling as Web_Control, applied to a PictureBox.
	''' </summary>
	Public Class Web_PictureBox : Inherits PictureBox
		Private Shadows Const WM_SETCURSOR As Integer = 32
		Private Shadows Const IDC_HAND As Long = 32649

		Private Declare Function LoadCursor Lib "user32.dll" Alias "LoadCursorA" (ByVal instance As Integer, ByVal nCursorNum As Integer) As Integer
		Private Declare Function SetCursor Lib "user32.dll" Alias "SetCursor" (ByVal nCursorNum As Integer) As Integer
		Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
			If m.Msg = WM_SETCURSOR Then
				SetCursor(LoadCursor(0, IDC_HAND))
			Else : MyBase.WndProc(m)
			End If
		End Sub
	End Class
	''' <summary>
	''' Label used as the quick-convert scroll arrow; its name chooses the direction and images, and
	''' its mouse events drive main's slot list.
	''' </summary>
	Public Class QC_ArrBTN : Inherits Label

		Protected Overrides Sub OnMouseClick(e As System.Windows.Forms.MouseEventArgs)
			If e.Button = Windows.Forms.MouseButtons.Left Then
				With Me
                    ' Names are lowercased and "up" is tested first, so a name containing both
                    ' "up" and "dwn" acts as the up arrow.
                    If .Name.ToLower.Contains("up") Then
                        .BackgroundImage = My.Resources.qc_arr_up_hover
                        ' 1 scrolls up and 2 scrolls down; the hover image replaces the pressed
                        ' one set in OnMouseDown.
                        main.Get_QCSlots(1)
                    ElseIf .Name.ToLower.Contains("dwn") Then
                        .BackgroundImage = My.Resources.qc_arr_dwn_hover
                        main.Get_QCSlots(2)
                    End If
				End With
			End If
			MyBase.OnMouseClick(e)
		End Sub
		''' <summary>
		''' A double click only restores the hover image; the slot scrolling happens in
		''' OnMouseClick.
		''' </summary>
		Protected Overrides Sub OnMouseDoubleClick(e As System.Windows.Forms.MouseEventArgs)
			If e.Button = Windows.Forms.MouseButtons.Left Then
				With Me
					If .Name.ToLower.Contains("up") Then
						.BackgroundImage = My.Resources.qc_arr_up_hover
					ElseIf .Name.ToLower.Contains("dwn") Then
						.BackgroundImage = My.Resources.qc_arr_dwn_hover
					End If
				End With
			End If
			MyBase.OnMouseDoubleClick(e)
		End Sub
		''' <summary>
		''' Shows the pressed image while the left button is down.
		''' </summary>
		Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
			If e.Button = Windows.Forms.MouseButtons.Left Then
				With Me
					If .Name.ToLower.Contains("up") Then
						.BackgroundImage = My.Resources.qc_arr_up_press
					ElseIf .Name.ToLower.Contains("dwn") Then
						.BackgroundImage = My.Resources.qc_arr_dwn_press
					End If
				End With
			End If
			MyBase.OnMouseDown(e)
		End Sub
		''' <summary>
		''' Hovering calls main.QCS_Start for either arrow, and even when the name matches neither.
		''' </summary>
		Protected Overrides Sub OnMouseHover(e As System.EventArgs)
			With Me
				If .Name.ToLower.Contains("up") Then
					.BackgroundImage = My.Resources.qc_arr_up_hover
				ElseIf .Name.ToLower.Contains("dwn") Then
					.BackgroundImage = My.Resources.qc_arr_dwn_hover
				End If
                main.QCS_Start()
			End With
			MyBase.OnMouseHover(e)
		End Sub
		''' <summary>
		''' Restores the normal image and calls main.QCS_Hide, ending what hover started.
		''' </summary>
		Protected Overrides Sub OnMouseLeave(e As System.EventArgs)
			With Me
				If .Name.ToLower.Contains("up") Then
					.BackgroundImage = My.Resources.qc_arr_up_normal
				ElseIf .Name.ToLower.Contains("dwn") Then
					.BackgroundImage = My.Resources.qc_arr_dwn_normal
				End If
                main.QCS_Hide()
			End With
			MyBase.OnMouseLeave(e)
		End Sub

	End Class
	''' <summary>
	''' DomainUpDown that limits its typed text length and hides the caret when the spin buttons are
	''' used.
	''' </summary>
	Public Class UC25_Domain : Inherits DomainUpDown

		Public Property MaxTextLength As Object = 35
		Protected Overrides Sub OnTextBoxTextChanged(source As Object, e As System.EventArgs)
			With Me
				' MaxTextLength is an Object (default 35), so this comparison is late-bound. Text
				' up to the limit reaches the base handler; longer text loses its last character,
				' e.g. 36 characters become 35, and the caret moves to the end.
				If .Text.Count <= MaxTextLength Then
					MyBase.OnTextBoxTextChanged(source, e)
				Else
					.Text = .Text.Remove(.Text.Count - 1)
					.Select(.Text.Count, 0)
				End If
			End With
		End Sub
		Public Overrides Sub UpButton()
			main.Hide_Caret()
			With Me
				' With exactly one item, selecting index 0 first means the base step starts from
				' that item.
				If .Items.Count = 1 Then .SelectedIndex = 0
			End With
			MyBase.UpButton()
		End Sub
		Public Overrides Sub DownButton()
			main.Hide_Caret()
			With Me
				If .Items.Count = 1 Then .SelectedIndex = 0
			End With
			MyBase.DownButton()
		End Sub

	End Class

End Module
