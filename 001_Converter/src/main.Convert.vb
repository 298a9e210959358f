' Converts values between units using the factor table UC20CA, whose keys are "base-unit" and
' whose values give how many of the base unit (mg or ml) make one unit. It also manages Quick
' Convert slots, which are stored as numbered values under the Quick_Convert registry key. Convert
' scales a value by factors or converts temperatures through Celsius, IntrConvert moves between
' mass and volume through a density, and BMI reuses the mass and length factors. Get_QCSlots pages
' the saved slots onto the panel buttons and tracks the range shown in QC_First and QC_Last.
' IsQCSlot and Import_IsQCS check whether a unit combination is already saved, and IsIntrConvert
' seeds the mass and volume factors before classifying a pair.
Imports Microsoft.Win32

Partial Public Class main
	Inherits Form

#Region "Initialize"
	''' <summary>
	''' Slot numbers of the last and first filled buttons on the current page; 0 means none has been
	''' recorded yet, which Get_QCSlots relies on when it records the first.
	''' </summary>
	Dim QC_Last As Integer
	Dim QC_First As Integer
	''' <summary>
	''' Slot number the next fill starts from; 1 is the top of the list.
	''' </summary>
	Dim QC_Start As Integer = 1

#End Region

	''' <summary>
	''' Fills the five Quick Convert buttons from the saved slots: Direction 0 from the first slot, 1
	''' one saved slot further up, 2 one further down while saved slots follow the last one shown.
	''' </summary>
	Protected Friend Sub Get_QCSlots(ByVal Direction As Integer)
		On Error Resume Next
		If Direction = 0 Then QC_Start = 1
		' Steps back one slot at a time from the first one shown, until it reaches slot 1 or a
		' slot with a Con_Unit value, so that empty gaps are skipped. For example, if the page
		' starts at 5, slot 4 is empty and slot 3 is saved, the new start is 3.
		If Direction = 1 Then
			If QC_First <= 1 Then Exit Sub
			QC_Start = QC_First
			Do
				QC_Start -= 1
			Loop Until QC_Start <= 1 Or Registry.GetValue(RegSTR & "\Quick_Convert", "Con_Unit_" & QC_Start, Nothing) IsNot Nothing
		ElseIf Direction = 2 Then
			' Paging down stops when the last slot shown is already the highest saved slot;
			' otherwise the page shifts by one slot.
			If QC_Last >= FindHighest(QC_SlotCUSTR, "Con_Unit_1") Then Exit Sub
			QC_Start = QC_First + 1
		End If

		Dim AS_I As Integer
		Dim RegQCSTR As String = (RegSTR & "\Quick_Convert")
		Dim AS_ID As Integer = QC_Start
		Dim I As Integer = QC_Start
		' Cleared so the loop below can record the new range; a page with no filled slot leaves
		' both at 0.
		QC_First = Nothing
		QC_Last = Nothing

		For Each ControlFN In QC_Panel.Controls
			If ((TypeOf ControlFN Is UC20_Module.Web_Label) = True) _
			And (ControlFN.Name.ToString.StartsWith("QC_") = True) = True Then

				Dim CtrlA As UC20_Module.Web_Label = DirectCast(ControlFN, UC20_Module.Web_Label)

				' A slot counts as filled only when all five of its values exist.
				If ((Registry.GetValue(RegQCSTR, "Conversion_Group_" & I, Nothing) = Nothing) Or (Registry.GetValue(RegQCSTR, "Int_Unit_" & I, Nothing) = Nothing) Or (Registry.GetValue(RegQCSTR, "Den_Unit_" & I, Nothing) = Nothing) Or (Registry.GetValue(RegQCSTR, "Con_Unit_" & I, Nothing) = Nothing) Or (Registry.GetValue(RegQCSTR, "Thumb_" & I, Nothing) Is Nothing)) Then
					' The look-ahead runs to the highest slot number, past any gap a deletion left.
					AS_I = FindHighest(QC_SlotCUSTR, "Con_Unit_1")
					' Searches for the next complete slot at or after I. Jumping to Skip shows
					' that slot on this button and moves both counters to it, so later buttons
					' continue after it. For example, if slots 2 and 3 are empty and slot 4 is
					' saved, the second button shows slot 4 and the third button tries slot 5.
					For AI2_I As Integer = I To AS_I
						If ((Registry.GetValue(RegQCSTR, "Conversion_Group_" & AI2_I, Nothing) Is Nothing) = False) And ((Registry.GetValue(RegQCSTR, "Int_Unit_" & AI2_I, Nothing) Is Nothing) = False) And ((Registry.GetValue(RegQCSTR, "Den_Unit_" & AI2_I, Nothing) Is Nothing) = False) And ((Registry.GetValue(RegQCSTR, "Con_Unit_" & AI2_I, Nothing) Is Nothing) = False) And ((Registry.GetValue(RegQCSTR, "Thumb_" & AI2_I, Nothing) Is Nothing) = False) Then
							AS_ID = AI2_I
							I = AI2_I
							GoTo Skip
						End If
					Next

					' No complete slot remains, so the button is drawn as empty but is still
					' tagged with its slot number below.
					CtrlA.BackColor = Color.Transparent
					CtrlA.BackgroundImage = My.Resources.Button_Back
					CtrlA.Image = My.Resources.Button_Normal
					GlobalToolTip.SetToolTip(ControlFN, "Empty Quick-Convert Slot")
					GoTo TopDownSlotOP
				End If
Skip:
				CtrlA.BackColor = Color.Transparent
				CtrlA.BackgroundImage = QC_Slot_Thumb(Registry.GetValue(RegQCSTR, "Int_Unit_" & AS_ID, Nothing), AS_ID, True)
				CtrlA.Image = My.Resources.Button_Normal
				GlobalToolTip.SetToolTip(ControlFN, "Convert " & Registry.GetValue(RegQCSTR, "Int_UnitSTR_" & AS_ID, Nothing) & " to " & Registry.GetValue(RegQCSTR, "Con_UnitSTR_" & AS_ID, Nothing))
				' Only the first filled button sets QC_First, because QC_First was reset to 0
				' above.
				If QC_First = Nothing Then
					QC_First = I
				End If
				QC_Last = I

TopDownSlotOP:
				' The slot number is stored on the background image's tag, for empty and filled
				' buttons alike.
				CtrlA.BackgroundImage.Tag = AS_ID
				CtrlA = Nothing
				AS_ID = AS_ID + 1
				I = I + 1
			End If
		Next
	End Sub

	Private Sub main_KeyDown(sender As Object, e As KeyEventArgs)
		On Error Resume Next
		If e.KeyCode = Keys.F1 Then
			e.SuppressKeyPress = True
			HelpCentreMI_Click(New Object, New EventArgs)
			Return
		ElseIf e.KeyCode = Keys.F2 Then
			e.SuppressKeyPress = True
			ConfigUtilityMI_Click(New Object, New EventArgs)
			Return
		ElseIf e.KeyCode = Keys.F3 Then
			e.SuppressKeyPress = True
			LauncherMI_Click(New Object, New EventArgs)
			Return
		ElseIf ((e.KeyCode = Keys.Return) And (sender Is InitialVal)) Then
			e.SuppressKeyPress = True
			If ((IsNothing(Bas_Unit) = False) And (IsNothing(Con_Unit) = False) And (IsNothing(Int_Unit) = False)) Then
				Control_MouseClick(ConvertBTN, New MouseEventArgs(MouseButtons.Left, 1, Nothing, Nothing, Nothing))
				ConvertBTN.Image = My.Resources.Button_Convert_Normal
			End If
		End If
	End Sub

	Private Sub main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		On Error Resume Next

	End Sub

	''' <summary>
	''' Works from the Int_Unit, Con_Unit and Den_Unit fields and the Int_Val and Den_Val strings.
	''' It returns 0 when any of those units is missing from the table.
	''' </summary>
	Protected Friend Function IntrConvert(IntUnit As String, ConUnit As String, DenUnit As String) As Double
		On Error Resume Next

		Dim GetIntrUSTRA As String = Nothing
		Dim GetConUSTRA As String = Nothing
		Dim GetBasUSTRA As String = Nothing

		' A unit's base is the key prefix before "-"; when several keys match, the last one wins.
		For Each UnitKey In UC20CA.Keys
			If UnitKey.ToString.EndsWith("-" & Int_Unit) = True Then
				GetIntrUSTRA = UnitKey.ToString.Substring(0, UnitKey.ToString.IndexOf("-"))
			End If
			If UnitKey.ToString.EndsWith("-" & Con_Unit) = True Then
				GetConUSTRA = UnitKey.ToString.Substring(0, UnitKey.ToString.IndexOf("-"))
			End If
			If UnitKey.ToString.EndsWith("-" & Den_Unit) = True Then
				GetBasUSTRA = UnitKey.ToString.Substring(0, UnitKey.ToString.IndexOf("-"))
			End If
		Next

		If GetIntrUSTRA = Nothing Or GetConUSTRA = Nothing Or GetBasUSTRA = Nothing Then
			Return 0
		End If

		Dim GetIntrUVA As Double = CDbl(Int_Val) * UC20CA.Item(GetIntrUSTRA & "-" & Int_Unit)
		Dim GetBasUVA As Double = CDbl(Den_Val) * UC20CA.Item(GetBasUSTRA & "-" & Den_Unit)

		' A mass input is divided by the density to give ml, and a volume input is multiplied by
		' it to give mg. For example, 500 g is 500000 mg, a Den_Val of 1 g is 1000 mg, so Con_Val
		' becomes 500, and with Con_Unit l the result is 500/1000 = 0.5. Any other base leaves
		' Con_Val unchanged.
		Select Case GetIntrUSTRA
			Case "mg"
				Con_Val = CStr(GetIntrUVA / GetBasUVA)
			Case "ml"
				Con_Val = CStr(GetBasUVA * GetIntrUVA)
		End Select
		Dim GetConUVA As Double = CDbl(Con_Val) / UC20CA.Item(GetConUSTRA & "-" & Con_Unit)
		' The decimal places come from the DP registry value, which defaults to 3.
		DP_Int = CInt(Registry.GetValue(RegSTR, "DP", 3))
		Return Math.Round(GetConUVA, DP_Int)
	End Function

	''' <summary>
	''' Returns the formatted text, which is also stored in Con_Val. Any error jumps to label 1 and
	''' returns Nothing.
	''' </summary>
	Protected Friend Function Convert(InitialIncarnation As NumericUpDown, IntUnit As String, ConUnit As String)
		On Error GoTo 1
		' If no key matches, the target base falls back to the Con_Unit field and the source base
		' falls back to IntUnit itself.
		Dim GetConUSTR As String = Con_Unit

		Dim GetIntrUSTR As String = IntUnit
		For Each UnitKey In UC20CA.Keys
			If UnitKey.ToString.EndsWith("-" & IntUnit) Then
				GetIntrUSTR = UnitKey.ToString.Substring(0, UnitKey.ToString.IndexOf("-"))
			End If
			If UnitKey.ToString.EndsWith("-" & ConUnit) Then
				GetConUSTR = UnitKey.ToString.Substring(0, UnitKey.ToString.IndexOf("-"))
			End If
		Next

		Dim GetFinalVal As Double
		DP_Int = CInt(Registry.GetValue(RegSTR, "DP", 3))
		' Table values are base units per one unit. For 2 kg to lb: 2 × 10^6 / 453592.37 ≈ 4.409.
		If Bas_Unit <> "deg_c" Then
			Dim GetIntrUVA As Double = CDbl(InitialIncarnation.Value) * UC20CA.Item(GetIntrUSTR & "-" & IntUnit)
			Dim GetConUVA As Double = GetIntrUVA / UC20CA.Item(GetConUSTR & "-" & ConUnit)
			GetFinalVal = GetConUVA
		Else
			' Temperatures go through Celsius: 212 deg_f becomes (212−32)/1.8 = 100, which is
			' 373.15 in deg_k. An unmatched unit leaves the value at 0.
			Dim GetIntrUVA_C As Double
			If IntUnit = "deg_f" Then
				GetIntrUVA_C = InitialIncarnation.Value - 32
				GetIntrUVA_C = GetIntrUVA_C / 1.8
			ElseIf IntUnit = "deg_c" Then
				GetIntrUVA_C = InitialIncarnation.Value
			ElseIf IntUnit = "deg_k" Then
				GetIntrUVA_C = InitialIncarnation.Value - 273.15
			End If

			Dim GetConUVA_C As Double
			If ConUnit = "deg_f" Then
				GetConUVA_C = GetIntrUVA_C * 1.8
				GetConUVA_C = GetConUVA_C + 32
			ElseIf ConUnit = "deg_c" Then
				GetConUVA_C = GetIntrUVA_C
			ElseIf ConUnit = "deg_k" Then
				GetConUVA_C = GetIntrUVA_C + 273.15
			End If
			GetFinalVal = GetConUVA_C
		End If

		' For the cooking input, the Int_Unit field takes Con_Unit and the cooking buttons are
		' clicked; these clicks run before Con_Val is set below.
		If InitialIncarnation Is SPC_Cooking_InitialVal Then
			Int_Unit = Con_Unit
			Control_MouseClick(SPC_Cooking_ConvertBTN, New MouseEventArgs(MouseButtons.Left, 1, Nothing, Nothing, Nothing))
			Control_MouseClick(SPC_Cooking_Option_ConvertBTN, New MouseEventArgs(MouseButtons.Left, 1, Nothing, Nothing, Nothing))
			Control_MouseLeave(SPC_Cooking_Option_ConvertBTN, New EventArgs)
		End If

		' With DS_Boo and DP 3 the pattern is "#,0.000", so 4409.2452 is shown as "4,409.245".
		Dim GetSTString As String = "#"
		If DS_Boo = True Then
			GetSTString += ","
		End If
		GetSTString += "0."

		If DP_Int > 0 Then
			For I As Integer = 0 To DP_Int - 1
				GetSTString += "0"
			Next
		End If

		Con_Val = Format(GetFinalVal, GetSTString)
		Return Con_Val
1:
	End Function

	''' <summary>
	''' Returns "Unexpected Error" when a unit is empty, when either input is at its minimum, or
	''' when any step fails. The check uses the parameters, while the factors below use the Int_Unit
	''' and Con_Unit fields.
	''' </summary>
	Protected Friend Function BMI(IntUnit As String, ConUnit As String) As String
		On Error GoTo 1

		If IntUnit = Nothing Or SPC_BMI_InitialVal.Value = SPC_BMI_InitialVal.Minimum Or ConUnit = Nothing Or SPC_BMI_InitialVal2.Value = SPC_BMI_InitialVal2.Minimum Then
			GoTo 1
		End If

		'' BMI = kilo / height².
		Dim Health As String = Nothing
		Dim BMI_Val As Double = 0

		' Taken from the factor table, not from Convert, whose result is rounded to the display's
		' decimal places.
		Int_Val = SPC_BMI_InitialVal.Value * UC20CA.Item("mg-" & Int_Unit) / UC20CA.Item("mg-kg")
		Con_Val = SPC_BMI_InitialVal2.Value * UC20CA.Item("mm-" & Con_Unit) / UC20CA.Item("mm-m")

		Con_Val = CDbl(Con_Val) * CDbl(Con_Val)
		' For 70 kg and 1.75 m: 1.75² = 3.0625, and 70/3.0625 = 22.857, which rounds to 22.9 and
		' falls in Desirable. The bands test the rounded value, so 18.46 becomes 18.5 and counts
		' as Desirable.
		BMI_Val = Math.Round((CDbl(Int_Val) / CDbl(Con_Val)), 1)

		Select Case BMI_Val
			Case Is < 18.5
				Health = "Underweight"
			Case Is < 25
				Health = "Desirable"
			Case Is < 30
				Health = "Overweight"
			Case Is >= 30
				Health = "Obese"
		End Select

		Return "BMI: " & BMI_Val & " - " & Health
1:
		Return "Unexpected Error"
	End Function

	''' <summary>
	''' Sets the Quick Convert option button to Delete when the current units are already saved, or
	''' to Save otherwise. If any step fails, the button is left unchanged.
	''' </summary>
	Protected Friend Sub IsQCSlot()
		On Error GoTo 1
		Dim QC_ As Integer
		Dim Reg As String = RegSTR & "\Quick_Convert"
		Dim SlotCount As Integer = 1
		Dim SlotCountCache As Integer = FindHighest(QC_SlotCUSTR, "Con_Unit_1")

		' An unset density unit is compared as g.
		If Den_Unit = Nothing Then
			Den_Unit = "g"
		End If

		' Does the current conversion exist on QC?
		While SlotCount <> SlotCountCache + 1
			If ((Registry.GetValue(Reg, "Int_Unit_" & SlotCount, Nothing) = Int_Unit) And (Registry.GetValue(Reg, "Con_Unit_" & SlotCount, Nothing) = Con_Unit) And (Registry.GetValue(Reg, "Den_Unit_" & SlotCount, Nothing) = Den_Unit)) Then
				Option_QConBTN.Text = "Delete"
				Option_QConBTN.BackgroundImage.Tag = SlotCount.ToString
				Return
			End If
			SlotCount += 1
		End While

		QC_ = (Registry.CurrentUser.OpenSubKey("Software\Pelronor\Unit Converter\Quick_Convert", True).ValueCount / 8)
		' No match was found, so the button offers Save and its tag is cleared.
		Option_QConBTN.Text = "Save"
		Option_QConBTN.BackgroundImage.Tag = Nothing

		If Option_QConBTN.Text = "Save" Then
			Option_QConBTN.Enabled = True
		Else
			Option_QConBTN.Enabled = True
		End If
1:
	End Sub

	''' <summary>
	''' The slot count is the key's value count divided by 8, converted to Integer; for example, 17
	''' values give 2 slots. A missing key makes OpenSubKey return Nothing, and the resulting
	''' exception returns False.
	''' </summary>
	Private Function Import_IsQCS(IntUnit As String, ConUnit As String, DenUnit As String) As Boolean
		Try
			Import_IsQCS = Nothing
			Dim QC_Ovr As Integer = (Registry.CurrentUser.OpenSubKey("Software\Pelronor\Unit Converter\Quick_Convert").ValueCount / 8)
			' For units with different bases, all three units must match exactly. For units with
			' the same base, only the initial and target units are compared, ignoring case, and
			' the density unit is ignored.
			Select Case IsIntrConvert(IntUnit, ConUnit)
				Case Is = True
					For I As Integer = 1 To QC_Ovr
						If ((Registry.GetValue(QC_SlotSTR, ("Int_Unit_" & I), Nothing) = IntUnit) And (Registry.GetValue(QC_SlotSTR, "Con_Unit_" & I, Nothing) = ConUnit) And (Registry.GetValue(QC_SlotSTR, "Den_Unit_" & I, Nothing) = DenUnit)) Then
							Import_IsQCS = True
							Return Import_IsQCS
						End If
					Next
					Return False
				Case Else
					For I As Integer = 1 To QC_Ovr
						' A missing value, a gap in the slots, reads as an empty string.
						Dim RegVal_Int As String = System.Convert.ToString(Registry.GetValue(QC_SlotSTR, ("Int_Unit_" & I), Nothing)).ToLower
						Dim RegVal_Con As String = System.Convert.ToString(Registry.GetValue(QC_SlotSTR, "Con_Unit_" & I, Nothing)).ToLower
						If ((RegVal_Int = IntUnit.ToLower) And (RegVal_Con = ConUnit.ToLower)) Then
							Import_IsQCS = True
							Return Import_IsQCS
						End If
					Next
					Return False
			End Select
			Return Import_IsQCS
		Catch ex As Exception
			Return False
		End Try
	End Function

	''' <summary>
	''' Returns True when the two units have different base prefixes, such as g and l (mg against
	''' ml). Two units found in no key both stay Nothing and give False.
	''' </summary>
	Private Function IsIntrConvert(IntUnit As String, ConUnit As String) As Boolean
		Dim GetIntrUSTR As String = Nothing
		Dim GetConUSTR As String = Nothing

		With UC20CA
			' Seeding runs only when a base entry is absent, and each factor is added only if its
			' key is missing, so existing entries are kept.
			If Not .ContainsKey("mg-mg") Or Not .ContainsKey("ml-ml") Then
				If Not .ContainsKey("mg-mg") Then .Add("mg-mg", 1)
				If Not .ContainsKey("mg-g") Then .Add("mg-g", 1000)
				If Not .ContainsKey("mg-kg") Then .Add("mg-kg", 10 ^ 6)
				If Not .ContainsKey("mg-tonne") Then .Add("mg-tonne", 10 ^ 9)
				If Not .ContainsKey("mg-oz") Then .Add("mg-oz", 28349.523125)
				If Not .ContainsKey("mg-lb") Then .Add("mg-lb", 453592.37)
				If Not .ContainsKey("mg-ton_short") Then .Add("mg-ton_short", 907184740)
				If Not .ContainsKey("mg-ton_long") Then .Add("mg-ton_long", 1016046908.8)
				If Not .ContainsKey("mg-st") Then .Add("mg-st", 6350293.18)
				If Not .ContainsKey("ml-ml") Then .Add("ml-ml", 1)
				If Not .ContainsKey("ml-l") Then .Add("ml-l", 1000)
				If Not .ContainsKey("ml-tsp") Then .Add("ml-tsp", 5)
				If Not .ContainsKey("ml-tbsp") Then .Add("ml-tbsp", 15)
				If Not .ContainsKey("ml-c") Then .Add("ml-c", 240)
				If Not .ContainsKey("ml-fl_oz_uk") Then .Add("ml-fl_oz_uk", 28.4130742)
				If Not .ContainsKey("ml-fl_oz_us") Then .Add("ml-fl_oz_us", 29.5735296)
				If Not .ContainsKey("ml-pt_uk") Then .Add("ml-pt_uk", 568.26125)
				If Not .ContainsKey("ml-pt_us") Then .Add("ml-pt_us", 473.176473)
				If Not .ContainsKey("ml-qt_uk") Then .Add("ml-qt_uk", 1136.52297)
				If Not .ContainsKey("ml-qt_us") Then .Add("ml-qt_us", 946.352946)
				If Not .ContainsKey("ml-gal_uk") Then .Add("ml-gal_uk", 4546.09188)
				If Not .ContainsKey("ml-gal_us") Then .Add("ml-gal_us", 3785.411784)
			End If
		End With

		For Each UnitKey In UC20CA.Keys
			If UnitKey.EndsWith("-" & IntUnit) Then
				GetIntrUSTR = (UnitKey.Substring(0, UnitKey.IndexOf("-")))
			End If

			If UnitKey.EndsWith("-" & ConUnit) Then
				GetConUSTR = (UnitKey.Substring(0, UnitKey.IndexOf("-")))
			End If
		Next

		If GetIntrUSTR = GetConUSTR Then
			Return False
		End If
		Return True
	End Function

End Class
