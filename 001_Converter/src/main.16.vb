''' <summary>
''' Converts a number typed in First_Txt_Value from the unit chosen in First_Combo to the unit
''' chosen in Second_Combo and writes the result into Second_Txt_Value, covering capacity, length,
''' area, temperature and weight. Picking a category name in either combo replaces the items of both
''' combos with that category's units, so the two lists hold the same units in the same order. The
''' convert click finds the unit pair in a long chain of independent If blocks, each applying its
''' own fixed factor, then shows the Copy and Clear buttons unless the output reads "0". Clear sets
''' both combos back to category names and hides those buttons. Every handler wraps its body in a
''' Try whose Catch does nothing, so any steps done before a failure stay applied and the rest are
''' skipped silently.
''' </summary>
Public Class main

    ''' <summary>
    ''' Runs once when the form loads. A failure here, such as a registry write being refused, is
    ''' swallowed, so the form still opens; but if the Debug check throws, the registry write after
    ''' it is skipped too.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The Debug button is shown only when the form's caption is exactly "Debug". In any
            ' other case it keeps whatever visibility the designer gave it, because nothing here
            ' hides it.
            If Me.Text = "Debug" Then
                Me.DebugBTN.Visible = True
            End If
            ' Records the assembly's ProductVersion under a fixed per-user registry key, under the
            ' value name "Unit Converter". SetValue creates the key if it does not exist and
            ' overwrites any earlier value, so each launch stores the version of the copy that
            ' ran.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Pelronor\Launcher\Current Versions", "Unit Converter", Me.ProductVersion)
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Turns a category choice into unit choices. When the text of First_Combo equals one of the
    ''' category names below, both combos are emptied and filled with that category's units. Any
    ''' other text, such as a unit name picked after the lists were filled, matches no branch and
    ''' leaves both lists untouched.
    ''' </summary>
    Private Sub First_Combo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles First_Combo.SelectedValueChanged
        Try
            ' The string comparisons are exact and case-sensitive, so a category name has to match
            ' character for character, including the trailing period in "Temp." and the space in
            ' "Sq. Measure".
            If First_Combo.Text = "Capacity" Then
                ' Both combos are cleared before anything is added. Without the clears, picking a
                ' category a second time would append a second copy of every unit to each list.
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("ml")
                Second_Combo.Items.Add("ml")
                First_Combo.Items.Add("Litre")
                Second_Combo.Items.Add("Litre")
                First_Combo.Items.Add("Gal. (UK)")
                Second_Combo.Items.Add("Gal. (UK)")
                First_Combo.Items.Add("Pint (UK)")
                Second_Combo.Items.Add("Pint (UK)")
                First_Combo.Items.Add("Fl. oz (UK)")
                Second_Combo.Items.Add("Fl. oz (UK)")
                ' Clear becomes visible as soon as a category is picked, so the user can return to
                ' the category list before any conversion has run.
                Me.ClearBTN.Visible = True
            ElseIf First_Combo.Text = "Linear" Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("mm")
                Second_Combo.Items.Add("mm")
                First_Combo.Items.Add("cm")
                Second_Combo.Items.Add("cm")
                First_Combo.Items.Add("m")
                Second_Combo.Items.Add("m")
                First_Combo.Items.Add("km")
                Second_Combo.Items.Add("km")
                First_Combo.Items.Add("in.")
                Second_Combo.Items.Add("in.")
                First_Combo.Items.Add("Yard")
                Second_Combo.Items.Add("Yard")
                First_Combo.Items.Add("Mile")
                Second_Combo.Items.Add("Mile")
                First_Combo.Items.Add("ft.")
                Second_Combo.Items.Add("ft.")
                Me.ClearBTN.Visible = True
            ElseIf First_Combo.Text = "Sq. Measure" Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("Sq. cm")
                Second_Combo.Items.Add("Sq. cm")
                First_Combo.Items.Add("Sq. Metre")
                Second_Combo.Items.Add("Sq. Metre")
                First_Combo.Items.Add("Sq. km")
                Second_Combo.Items.Add("Sq. km")
                First_Combo.Items.Add("Acre")
                Second_Combo.Items.Add("Acre")
                First_Combo.Items.Add("Hectare")
                Second_Combo.Items.Add("Hectare")
                First_Combo.Items.Add("Sq. in.")
                Second_Combo.Items.Add("Sq. in.")
                First_Combo.Items.Add("Sq. Yard")
                Second_Combo.Items.Add("Sq. Yard")
                First_Combo.Items.Add("Sq. Mile")
                Second_Combo.Items.Add("Sq. Mile")
                First_Combo.Items.Add("Sq. ft.")
                Second_Combo.Items.Add("Sq. ft.")
                Me.ClearBTN.Visible = True
            ElseIf First_Combo.Text = "Temp." Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("C°")
                Second_Combo.Items.Add("C°")
                First_Combo.Items.Add("F°")
                Second_Combo.Items.Add("F°")
                Me.ClearBTN.Visible = True
            ElseIf First_Combo.Text = "Weight" Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("mg")
                Second_Combo.Items.Add("mg")
                First_Combo.Items.Add("g")
                Second_Combo.Items.Add("g")
                First_Combo.Items.Add("kg")
                Second_Combo.Items.Add("kg")
                First_Combo.Items.Add("tonne")
                Second_Combo.Items.Add("tonne")
                First_Combo.Items.Add(vbNewLine)
                Second_Combo.Items.Add(vbNewLine)
                First_Combo.Items.Add("ounce")
                Second_Combo.Items.Add("ounce")
                First_Combo.Items.Add("lb")
                Second_Combo.Items.Add("lb")
                Me.ClearBTN.Visible = True
            End If
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the First_Combo handler case for case: a category name picked in the second combo
    ''' also rebuilds both lists. Any change to a category's unit list has to be made in both
    ''' handlers, or the two combos will offer different units depending on where the category was
    ''' picked.
    ''' </summary>
    Private Sub Second_Combo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Second_Combo.SelectedValueChanged
        Try
            ' Reads Second_Combo's text rather than First_Combo's, so a category picked in this
            ' combo triggers the rebuild even while First_Combo still shows a unit name.
            If Second_Combo.Text = "Capacity" Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("ml")
                Second_Combo.Items.Add("ml")
                First_Combo.Items.Add("Litre")
                Second_Combo.Items.Add("Litre")
                First_Combo.Items.Add("Gal. (UK)")
                Second_Combo.Items.Add("Gal. (UK)")
                First_Combo.Items.Add("Pint (UK)")
                Second_Combo.Items.Add("Pint (UK)")
                First_Combo.Items.Add("Fl. oz (UK)")
                Second_Combo.Items.Add("Fl. oz (UK)")
                Me.ClearBTN.Visible = True
            ElseIf Second_Combo.Text = "Linear" Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("mm")
                Second_Combo.Items.Add("mm")
                First_Combo.Items.Add("cm")
                Second_Combo.Items.Add("cm")
                First_Combo.Items.Add("m")
                Second_Combo.Items.Add("m")
                First_Combo.Items.Add("km")
                Second_Combo.Items.Add("km")
                First_Combo.Items.Add("in.")
                Second_Combo.Items.Add("in.")
                First_Combo.Items.Add("Yard")
                Second_Combo.Items.Add("Yard")
                First_Combo.Items.Add("Mile")
                Second_Combo.Items.Add("Mile")
                First_Combo.Items.Add("ft.")
                Second_Combo.Items.Add("ft.")
                Me.ClearBTN.Visible = True
            ElseIf Second_Combo.Text = "Sq. Measure" Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("Sq. cm")
                Second_Combo.Items.Add("Sq. cm")
                First_Combo.Items.Add("Sq. Metre")
                Second_Combo.Items.Add("Sq. Metre")
                First_Combo.Items.Add("Sq. km")
                Second_Combo.Items.Add("Sq. km")
                First_Combo.Items.Add("Acre")
                Second_Combo.Items.Add("Acre")
                First_Combo.Items.Add("Hectare")
                Second_Combo.Items.Add("Hectare")
                First_Combo.Items.Add("Sq. in.")
                Second_Combo.Items.Add("Sq. in.")
                First_Combo.Items.Add("Sq. Yard")
                Second_Combo.Items.Add("Sq. Yard")
                First_Combo.Items.Add("Sq. Mile")
                Second_Combo.Items.Add("Sq. Mile")
                First_Combo.Items.Add("Sq. ft.")
                Second_Combo.Items.Add("Sq. ft.")
                Me.ClearBTN.Visible = True
            ElseIf Second_Combo.Text = "Temp." Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("C°")
                Second_Combo.Items.Add("C°")
                First_Combo.Items.Add("F°")
                Second_Combo.Items.Add("F°")
                Me.ClearBTN.Visible = True
            ElseIf Second_Combo.Text = "Weight" Then
                First_Combo.Items.Clear()
                Second_Combo.Items.Clear()
                First_Combo.Items.Add("mg")
                Second_Combo.Items.Add("mg")
                First_Combo.Items.Add("g")
                Second_Combo.Items.Add("g")
                First_Combo.Items.Add("kg")
                Second_Combo.Items.Add("kg")
                First_Combo.Items.Add("tonne")
                Second_Combo.Items.Add("tonne")
                First_Combo.Items.Add(vbNewLine)
                Second_Combo.Items.Add(vbNewLine)
                First_Combo.Items.Add("ounce")
                Second_Combo.Items.Add("ounce")
                First_Combo.Items.Add("lb")
                Second_Combo.Items.Add("lb")
                Me.ClearBTN.Visible = True
            End If
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Does the conversion by testing every unit pair in turn. Each If compares both combo texts
    ''' against one pair, and because each pair appears once, at most one block writes the output.
    ''' CDbl is called only inside the block that matches, so an unmatched pair (for example two
    ''' category names, or units from different categories) leaves Second_Txt_Value unchanged and
    ''' goes straight to the check at the end.
    ''' </summary>
    Private Sub ConvertBTN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConvertBTN.Click
        ' When CDbl cannot parse First_Txt_Value (empty, letters, or a format the current culture
        ' rejects), it throws. The Catch then skips both the remaining blocks and the final check,
        ' so the output and the button states stay as they were.
        Try
            '-----CAPACITY-----
            ' F.combo; S.combo; Calculation.

            '---ml---
            'ml:ml
            If First_Combo.Text = "ml" And Second_Combo.Text = "ml" Then
                ' Multiplying by 1 still forces a parse, so non-numeric input throws here, and the
                ' output is the Double turned back into text. For example "1.50" comes back as
                ' "1.5". The result relies on implicit conversion of the Double to a string.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'ml:Litre
            If First_Combo.Text = "ml" And Second_Combo.Text = "Litre" Then
                ' Divides by 1000: 2500 ml gives 2.5 litres.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000
            End If
            'ml:Gal. (UK)
            If First_Combo.Text = "ml" And Second_Combo.Text = "Gal. (UK)" Then
                ' Divides by the fixed factor 4545.4545, so 9090.909 ml gives about 2.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 4545.4545
            End If
            'ml:Pint (UK)
            If First_Combo.Text = "ml" And Second_Combo.Text = "Pint (UK)" Then
                ' Multiplies by 0.002, so 500 ml gives 1 and 1000 ml gives 2.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.002
            End If
            'ml:Fl. oz (UK)
            If First_Combo.Text = "ml" And Second_Combo.Text = "Fl. oz (UK)" Then
                ' Divides by 28.413062, so 56.826124 ml gives about 2. The Fl. oz to ml block
                ' multiplies by the same factor, so the two directions invert each other.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 28.413062
            End If

            '---Litre---
            'Litre:ml
            If First_Combo.Text = "Litre" And Second_Combo.Text = "ml" Then
                ' Multiplies by 1000: 2.5 litres gives 2500.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000
            End If
            'Litre:Litre
            If First_Combo.Text = "Litre" And Second_Combo.Text = "Litre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'Litre:Gal. (UK)
            If First_Combo.Text = "Litre" And Second_Combo.Text = "Gal. (UK)" Then
                ' Uses the gallon factor scaled down by 1000 from the ml block, so 9.090909 litres
                ' gives about 2.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 4.5454545
            End If
            'Litre:Pint (UK)
            If First_Combo.Text = "Litre" And Second_Combo.Text = "Pint (UK)" Then
                ' Multiplies by 2, the inverse of the Pint to Litre block, which divides by 2: 3
                ' litres gives 6.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 2
            End If
            'Litre:Fl. oz (UK)
            If First_Combo.Text = "Litre" And Second_Combo.Text = "Fl. oz (UK)" Then
                ' Divides by 0.02841306, so 1 litre gives about 35.195.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.02841306
            End If

            '---Gal. (UK)---
            'Gal. (UK):ml
            If First_Combo.Text = "Gal. (UK)" And Second_Combo.Text = "ml" Then
                ' Multiplies by the same 4545.4545 that the ml to Gal. (UK) block divides by, so
                ' the two directions undo each other: 2 gives 9090.909.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 4545.4545
            End If
            'Gal. (UK):Litre
            If First_Combo.Text = "Gal. (UK)" And Second_Combo.Text = "Litre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 4.5454545
            End If
            'Gal. (UK):Gal. (UK)
            If First_Combo.Text = "Gal. (UK)" And Second_Combo.Text = "Gal. (UK)" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'Gal. (UK):Pint (UK)
            If First_Combo.Text = "Gal. (UK)" And Second_Combo.Text = "Pint (UK)" Then
                ' Multiplies by 8: 3 gives 24. Pint to Gal. divides by the same 8.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 8
            End If
            'Gal. (UK):Fl. oz (UK)
            If First_Combo.Text = "Gal. (UK)" And Second_Combo.Text = "Fl. oz (UK)" Then
                ' Dividing by 0.006249999994 gives about 160 for an input of 1. The reverse block
                ' multiplies by the same number.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.006249999994
            End If

            '---Pint (UK)---
            'Pint (UK):ml
            If First_Combo.Text = "Pint (UK)" And Second_Combo.Text = "ml" Then
                ' Divides by 0.002, the inverse of the ml to Pint block: 1 gives 500.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.002
            End If
            'Pint (UK):Litre
            If First_Combo.Text = "Pint (UK)" And Second_Combo.Text = "Litre" Then
                ' Divides by 2, the inverse of Litre to Pint: 6 gives 3.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 2
            End If
            'Pint (UK):Gal. (UK)
            If First_Combo.Text = "Pint (UK)" And Second_Combo.Text = "Gal. (UK)" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 8
            End If
            'Pint (UK):Pint (UK)
            If First_Combo.Text = "Pint (UK)" And Second_Combo.Text = "Pint (UK)" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'Pint (UK):Fl. oz (UK)
            If First_Combo.Text = "Pint (UK)" And Second_Combo.Text = "Fl. oz (UK)" Then
                ' Dividing by 0.05 is the same as multiplying by 20: 1 gives 20.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.05
            End If

            '---Fl. oz (UK)---
            'Fl. oz (UK):ml
            If First_Combo.Text = "Fl. oz (UK)" And Second_Combo.Text = "ml" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 28.413062
            End If
            'Fl. oz (UK):Litre
            If First_Combo.Text = "Fl. oz (UK)" And Second_Combo.Text = "Litre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.02841306
            End If
            'Fl. oz (UK):Gal. (UK)
            If First_Combo.Text = "Fl. oz (UK)" And Second_Combo.Text = "Gal. (UK)" Then
                ' Multiplies by the factor the Gal. to Fl. oz block divides by: 160 gives about 1.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.006249999994
            End If
            'Fl. oz (UK):Pint (UK)
            If First_Combo.Text = "Fl. oz (UK)" And Second_Combo.Text = "Pint (UK)" Then
                ' Multiplies by 0.05: 20 gives 1, which inverts the Pint to Fl. oz block.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.05
            End If
            'Fl. oz (UK):Fl. oz (UK)
            If First_Combo.Text = "Fl. oz (UK)" And Second_Combo.Text = "Fl. oz (UK)" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If

            '-----LINEAR-----
            ' F.combo; S.combo; Calculation.

            '---mm---
            'mm:mm
            If First_Combo.Text = "mm" And Second_Combo.Text = "mm" Then
                ' The linear blocks follow the same pattern as capacity. Identity pairs still
                ' parse and re-emit the number, so they also throw on bad input.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'mm:cm
            If First_Combo.Text = "mm" And Second_Combo.Text = "cm" Then
                ' Divides by 10: 25 mm gives 2.5 cm.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 10
            End If
            'mm:m
            If First_Combo.Text = "mm" And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000
            End If
            'mm:km
            If First_Combo.Text = "mm" And Second_Combo.Text = "km" Then
                ' Divides by a million: 2500000 mm gives 2.5.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000000
            End If
            'mm:in.
            If First_Combo.Text = "mm" And Second_Combo.Text = "in." Then
                ' Divides by 25.4: 50.8 mm gives 2. Every metric to inch block uses 25.4 scaled by
                ' a power of ten.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 25.4
            End If
            'mm:Yard
            If First_Combo.Text = "mm" And Second_Combo.Text = "Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 914.4
            End If
            'mm:Mile
            If First_Combo.Text = "mm" And Second_Combo.Text = "Mile" Then
                ' Writes the literal text "Error" instead of a number and does not read the input,
                ' so no parse happens. Because "Error" is not "0", the check at the end shows Copy
                ' and Clear.
                Second_Txt_Value.Text = "Error"
            End If
            'mm:ft.
            If First_Combo.Text = "mm" And Second_Combo.Text = "ft." Then
                ' Divides by 304.8, which is 12 times the 25.4 used for inches: 609.6 mm gives 2.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 304.8
            End If

            '---cm---
            'cm:mm
            If First_Combo.Text = "cm" And Second_Combo.Text = "mm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 10
            End If
            'cm:cm
            If First_Combo.Text = "cm" And Second_Combo.Text = "cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'cm:m
            If First_Combo.Text = "cm" And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 100
            End If
            'cm:km
            If First_Combo.Text = "cm" And Second_Combo.Text = "km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 100000
            End If
            'cm:in.
            If First_Combo.Text = "cm" And Second_Combo.Text = "in." Then
                ' Divides by 2.54: 5.08 cm gives 2.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 2.54
            End If
            'cm:Yard
            If First_Combo.Text = "cm" And Second_Combo.Text = "Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 91.44
            End If
            'cm:Mile
            If First_Combo.Text = "cm" And Second_Combo.Text = "Mile" Then
                ' Like mm to Mile, this pair writes "Error" without parsing the input.
                Second_Txt_Value.Text = "Error"
            End If
            'cm:ft.
            If First_Combo.Text = "cm" And Second_Combo.Text = "ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 30.48
            End If

            '---m---
            'm:mm
            If First_Combo.Text = "m" And Second_Combo.Text = "mm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000
            End If
            'm:cm
            If First_Combo.Text = "m" And Second_Combo.Text = "cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 100
            End If
            'm:m
            If First_Combo.Text = "m" And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'm:km  
            If First_Combo.Text = "m" And Second_Combo.Text = "km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000
            End If
            'm:in.
            If First_Combo.Text = "m" And Second_Combo.Text = "in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.0254
            End If
            'm:Yard
            If First_Combo.Text = "m" And Second_Combo.Text = "Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.9144
            End If
            'm:Mile
            If First_Combo.Text = "m" And Second_Combo.Text = "Mile" Then
                ' Divides by 1609.344: 1609.344 m gives 1, and the Mile to m block multiplies by
                ' the same factor.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1609.344
            End If
            'm:ft.
            If First_Combo.Text = "m" And Second_Combo.Text = "ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.3048
            End If

            '---km---
            'km:mm
            If First_Combo.Text = "km" And Second_Combo.Text = "mm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000000
            End If
            'km:cm
            If First_Combo.Text = "km" And Second_Combo.Text = "cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 100000
            End If
            'km:m
            If First_Combo.Text = "km" And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000
            End If
            'km:km
            If First_Combo.Text = "km" And Second_Combo.Text = "km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'km:in.
            If First_Combo.Text = "km" And Second_Combo.Text = "in." Then
                ' Dividing by 0.0000254 is the same as multiplying by 39370.08 or so: 1 km gives
                ' about 39370.08.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.0000254
            End If
            'km:Yard
            If First_Combo.Text = "km" And Second_Combo.Text = "Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.0009144
            End If
            'km:Mile
            If First_Combo.Text = "km" And Second_Combo.Text = "Mile" Then
                ' Divides by 1.609344: 1.609344 km gives 1.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1.609344
            End If
            'km:ft.
            If First_Combo.Text = "km" And Second_Combo.Text = "ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.0003048
            End If

            '---in.---
            'in.:mm
            If First_Combo.Text = "in." And Second_Combo.Text = "mm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 25.4
            End If
            'in.:cm
            If First_Combo.Text = "in." And Second_Combo.Text = "cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 2.54
            End If
            'in.:m
            If First_Combo.Text = "in." And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0254
            End If
            'in.:km
            If First_Combo.Text = "in." And Second_Combo.Text = "km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0000254
            End If
            'in.:in.
            If First_Combo.Text = "in." And Second_Combo.Text = "in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'in.:Mile
            If First_Combo.Text = "in." And Second_Combo.Text = "Mile" Then
                ' Divides by 63360: 63360 inches give 1.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 63360
            End If
            'in.:Yard
            If First_Combo.Text = "in." And Second_Combo.Text = "Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 36
            End If
            'in.:ft.
            If First_Combo.Text = "in." And Second_Combo.Text = "ft." Then
                ' Divides by 12: 36 inches give 3.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 12
            End If

            '---Yard---
            'Yard:mm
            If First_Combo.Text = "Yard" And Second_Combo.Text = "mm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 914.4
            End If
            'Yard:cm
            If First_Combo.Text = "Yard" And Second_Combo.Text = "cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 91.44
            End If
            'Yard:m
            If First_Combo.Text = "Yard" And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.9144
            End If
            'Yard:km
            If First_Combo.Text = "Yard" And Second_Combo.Text = "km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0009144
            End If
            'Yard:in.
            If First_Combo.Text = "Yard" And Second_Combo.Text = "in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 36
            End If
            'Yard:Yard
            If First_Combo.Text = "Yard" And Second_Combo.Text = "Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'Yard:Mile
            If First_Combo.Text = "Yard" And Second_Combo.Text = "Mile" Then
                ' Divides by 1760: 3520 yards give 2.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1760
            End If
            'Yard:ft.
            If First_Combo.Text = "Yard" And Second_Combo.Text = "ft." Then
                ' Divides by 0.333333333 rather than multiplying by 3, so 2 yards give 6.000000006
                ' as the Double's text form.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.333333333
            End If

            '---Mile---
            'Mile:mm
            If First_Combo.Text = "Mile" And Second_Combo.Text = "mm" Then
                ' Multiplies by 1609344, a thousand times the m factor: 1 gives 1609344.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1609344
            End If
            'Mile:cm
            If First_Combo.Text = "Mile" And Second_Combo.Text = "cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 160934.4
            End If
            'Mile:m
            If First_Combo.Text = "Mile" And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1609.344
            End If
            'Mile:km
            If First_Combo.Text = "Mile" And Second_Combo.Text = "km" Then
                ' Multiplies by 1.609: 10 gives 16.09.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1.609
            End If
            'Mile:in.
            If First_Combo.Text = "Mile" And Second_Combo.Text = "in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 63360
            End If
            'Mile:Yard
            If First_Combo.Text = "Mile" And Second_Combo.Text = "Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1760
            End If
            'Mile:Mile
            If First_Combo.Text = "Mile" And Second_Combo.Text = "Mile" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If
            'Mile:ft.
            If First_Combo.Text = "Mile" And Second_Combo.Text = "ft." Then
                ' Dividing by 0.000189394 gives about 5279.998 for an input of 1.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.000189394
            End If

            '---ft.---
            'ft.:mm
            If First_Combo.Text = "ft." And Second_Combo.Text = "mm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 304.8
            End If
            'ft.:cm
            If First_Combo.Text = "ft." And Second_Combo.Text = "cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 30.48
            End If
            'ft.:m
            If First_Combo.Text = "ft." And Second_Combo.Text = "m" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.3048
            End If
            'ft.:km
            If First_Combo.Text = "ft." And Second_Combo.Text = "km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0003048
            End If
            'ft.:in.
            If First_Combo.Text = "ft." And Second_Combo.Text = "in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 12
            End If
            'ft.:Yard
            If First_Combo.Text = "ft." And Second_Combo.Text = "Yard" Then
                ' Multiplies by 0.333333333: 3 ft gives 0.999999999.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.333333333
            End If
            'ft.:Mile
            If First_Combo.Text = "ft." And Second_Combo.Text = "Mile" Then
                ' Multiplies by 0.000189394, the number the Mile to ft. block divides by.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.000189394
            End If
            'ft.:ft.
            If First_Combo.Text = "ft." And Second_Combo.Text = "ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1
            End If

            '-----SQ. MEASURE-----
            ' F.combo; S.combo; Calculation.

            '---Sq. cm---
            'Sq. cm:Sq. cm
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Sq. cm" Then
                ' The area identity pairs copy the input text directly, without CDbl. Unlike the
                ' linear and capacity identities, they do not parse, never throw, and pass
                ' non-numeric text such as "abc" straight into the output.
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Sq. cm:Sq. Metre
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Sq. Metre" Then
                ' Multiplies by 0.0001: 25000 sq cm gives 2.5.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0001
            End If
            'Sq. cm:Sq. km
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Sq. km" Then
                ' This pair and several other area pairs below write "Error" instead of computing,
                ' and never read the input.
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. cm:Acre
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. cm:Hectare
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. cm:Sq. in.
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Sq. in." Then
                ' Multiplies by 0.155: 100 sq cm gives 15.5.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.155
            End If
            'Sq. cm:Sq. Yard
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.00011959
            End If
            'Sq. cm:Sq. Mile
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. cm:Sq. ft.
            If First_Combo.Text = "Sq. cm" And Second_Combo.Text = "Sq. ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.001076
            End If

            '---Sq. Metre---
            'Sq. Metre:Sq. cm
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Sq. cm" Then
                ' Multiplies by 10000: 2.5 sq m gives 25000, the inverse of the Sq. cm to Sq.
                ' Metre block.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 10000
            End If
            'Sq. Metre:Sq. Metre
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Sq. Metre" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Sq. Metre:Sq. km
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Sq. km" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. Metre:Acre
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0002471
            End If
            'Sq. Metre:Hectare
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0001
            End If
            'Sq. Metre:Sq. in.
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Sq. in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1550.0031
            End If
            'Sq. Metre:Sq. Yard
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1.196
            End If
            '(Sq. Metre:Sq. Mile) 0.000000386102159
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Sq. Mile" Then
                ' Writes "Error" for this pair; the factor in the comment above is not used by any
                ' code.
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. Metre:Sq. ft.
            If First_Combo.Text = "Sq. Metre" And Second_Combo.Text = "Sq. ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 10.7639
            End If

            '---Sq. km---
            'Sq. km:Sq. cm
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Sq. cm" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. km:Sq. Metre
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Sq. Metre" Then
                ' Multiplies by a million: 2 sq km gives 2000000.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000000
            End If
            'Sq. km:Sq. km
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Sq. km" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Sq. km:Acre
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 247.105
            End If
            'Sq. km:Hectare
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Hectare" Then
                ' Multiplies by 100: 3 sq km gives 300 hectares.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 100
            End If
            'Sq. km:Sq. in.
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Sq. in." Then
                ' Multiplies by 1550003100: 1 sq km gives 1550003100. Inputs of a million or more
                ' push the product past 1E+15, where the Double's text form switches to exponent
                ' notation.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1550003100
            End If
            'Sq. km:Sq. Yard
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1195990
            End If
            'Sq. km:Sq. Mile
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.3861
            End If
            'Sq. km:Sq. ft.
            If First_Combo.Text = "Sq. km" And Second_Combo.Text = "Sq. ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 10763910.4
            End If

            '---Acre---
            'Acre:Sq. cm
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Sq. cm" Then
                ' Multiplies by 40468564.22: 1 acre gives 40468564.22.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 40468564.22
            End If
            'Acre:Sq. Metre
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Sq. Metre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 4046.856
            End If
            'Acre:Sq. km
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Sq. km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0040468564
            End If
            'Acre:Acre
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Acre:Hectare
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.4046
            End If
            'Acre:Sq. in.
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Sq. in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 6272640
            End If
            'Acre:Sq. Yard
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 4839.99
            End If
            'Acre:Sq. Mile
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.00156
            End If
            'Acre:Sq. ft.
            If First_Combo.Text = "Acre" And Second_Combo.Text = "Sq. ft." Then
                ' Multiplies by 43560: 2 acres give 87120.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 43560
            End If

            '---Hectare---
            'Hectare:Sq. cm
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Sq. cm" Then
                ' Multiplies by 100000000: 1 hectare gives 100000000.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 100000000
            End If
            'Hectare:Sq. Metre
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Sq. Metre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 10000
            End If
            'Hectare:Sq. km
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Sq. km" Then
                ' Multiplies by 0.01: 50 hectares give 0.5.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.01
            End If
            'Hectare:Acre
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 2.47
            End If
            'Hectare:Hectare
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Hectare:Sq. in.
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Sq. in." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 15500031
            End If
            'Hectare:Sq. Yard
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 11959.9
            End If
            'Hectare:Sq. Mile
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.00386
            End If
            'Hectare:Sq. ft.
            If First_Combo.Text = "Hectare" And Second_Combo.Text = "Sq. ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 107639.104
            End If

            '---Sq. in.---
            'Sq. in.:Sq. cm
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Sq. cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 6.4516
            End If
            'Sq. in.:Sq. Metre
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Sq. Metre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.00064516
            End If
            'Sq. in.:Sq. km
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Sq. km" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. in.:Acre
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. in.:Hectare
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. in.:Sq. in.
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Sq. in." Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Sq. in.:Sq. Yard
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0007716
            End If
            'Sq. in.:Sq. Mile
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. in.:Sq. ft.
            If First_Combo.Text = "Sq. in." And Second_Combo.Text = "Sq. ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.00694
            End If

            '---Sq. Yard---
            'Sq. Yard:Sq. cm
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Sq. cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 8361.27
            End If
            'Sq. Yard:Sq. Metre
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Sq. Metre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.83612739
            End If
            'Sq. Yard:Sq. km
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Sq. km" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. Yard:Acre
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.000206
            End If
            'Sq. Yard:Hectare
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.00008
            End If
            'Sq. Yard:Sq. in.
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Sq. in." Then
                ' Multiplies by 1296: 1 sq yard gives 1296.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1296
            End If
            'Sq. Yard:Sq. Yard
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Sq. Yard:Sq. Mile
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. Yard:Sq. ft.
            If First_Combo.Text = "Sq. Yard" And Second_Combo.Text = "Sq. ft." Then
                ' Multiplies by 9: 4 sq yards give 36.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 9
            End If

            '---Sq. Mile---
            'Sq. Mile:Sq. cm
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Sq. cm" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. Mile:Sq. Metre
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Sq. Metre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 2589988.11
            End If
            'Sq. Mile:Sq. km
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Sq. km" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 2.58998
            End If
            'Sq. Mile:Acre
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Acre" Then
                ' Multiplies by 640: 2 sq miles give 1280.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 640
            End If
            'Sq. Mile:Hectare
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 258.998
            End If
            'Sq. Mile:Sq. in.
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Sq. in." Then
                ' Multiplies by 4014489600: 1000000 sq miles give 4.0144896E+15, because values of
                ' 1E+15 and above are written in exponent form.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 4014489600
            End If
            'Sq. Mile:Sq. Yard
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 3097599.9
            End If
            'Sq. Mile:Sq. Mile
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'Sq. Mile:Sq. ft.
            If First_Combo.Text = "Sq. Mile" And Second_Combo.Text = "Sq. ft." Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 27878399.99
            End If

            '---Sq. ft.---
            'Sq. ft.:Sq. cm
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Sq. cm" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 929.03
            End If
            'Sq. ft.:Sq. Metre
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Sq. Metre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0929
            End If
            'Sq. ft.:Sq. km
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Sq. km" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. ft.:Acre
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Acre" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.00002295
            End If
            'Sq. ft.:Hectare
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Hectare" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. ft.:Sq. in.
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Sq. in." Then
                ' Multiplies by 144: 2 sq ft give 288.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 144
            End If
            'Sq. ft.:Sq. Yard
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Sq. Yard" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.11
            End If
            'Sq. ft.:Sq. Mile
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Sq. Mile" Then
                Second_Txt_Value.Text = "Error"
            End If
            'Sq. ft.:Sq. ft.
            If First_Combo.Text = "Sq. ft." And Second_Combo.Text = "Sq. ft." Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If

            '-----TEMP-----
            ' F.combo; S.combo; Calculation.

            '---C°---
            'C°:F°
            If First_Combo.Text = "C°" And Second_Combo.Text = "F°" Then
                ' Multiplication and division come before the addition, so 32 is added last: 100
                ' gives 100 * 9 / 5 + 32 = 212, and -40 gives -40.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 9 / 5 + 32
            End If
            'C°:C°
            If First_Combo.Text = "C°" And Second_Combo.Text = "C°" Then
                ' The temperature identities copy text without parsing, as the area identities do.
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If

            '---F°---
            'F°:F°
            If First_Combo.Text = "F°" And Second_Combo.Text = "F°" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'F°:C°
            If First_Combo.Text = "F°" And Second_Combo.Text = "C°" Then
                ' Converts in two steps that pass through the output box. This line writes the
                ' input minus 32 as text, and the next line parses that text again. For 212 the
                ' box first holds "180", then "100". For -40 it holds "-72", then "-40".
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) - 32
                ' Must run after the line above, because it reads its own output as the
                ' intermediate value. If it were moved above, it would scale whatever the box held
                ' before.
                Second_Txt_Value.Text = CDbl(Second_Txt_Value.Text) * 5 / 9
            End If

            '-----WEIGHT-----
            ' F.combo; S.combo; Calculation.

            '---mg---
            'mg:mg
            If First_Combo.Text = "mg" And Second_Combo.Text = "mg" Then
                ' The weight identity pairs also copy the input text unparsed.
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'mg:g
            If First_Combo.Text = "mg" And Second_Combo.Text = "g" Then
                ' Divides by 1000: 1500 mg gives 1.5 g.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000
            End If
            'mg:kg
            If First_Combo.Text = "mg" And Second_Combo.Text = "kg" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000000
            End If
            'mg:tonne
            If First_Combo.Text = "mg" And Second_Combo.Text = "tonne" Then
                ' Divides by a billion: 1 mg gives 1E-09, because very small results are written
                ' in exponent form, which the user then sees and copies.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000000000
            End If
            'mg:ounce
            If First_Combo.Text = "mg" And Second_Combo.Text = "ounce" Then
                ' Multiplies by 0.0000352: 1000 mg gives about 0.0352.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0000352
            End If
            'mg:lb
            If First_Combo.Text = "mg" And Second_Combo.Text = "lb" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.0000022
            End If

            '---g---
            'g:mg
            If First_Combo.Text = "g" And Second_Combo.Text = "mg" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000
            End If
            'g:g
            If First_Combo.Text = "g" And Second_Combo.Text = "g" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'g:kg
            If First_Combo.Text = "g" And Second_Combo.Text = "kg" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000
            End If
            'g:tonne
            If First_Combo.Text = "g" And Second_Combo.Text = "tonne" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000000
            End If
            'g:ounce
            If First_Combo.Text = "g" And Second_Combo.Text = "ounce" Then
                ' Multiplies by 0.03527: 100 g gives about 3.527.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.03527
            End If
            'g:lb
            If First_Combo.Text = "g" And Second_Combo.Text = "lb" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 0.002205
            End If

            '---kg---
            'kg:mg
            If First_Combo.Text = "kg" And Second_Combo.Text = "mg" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000000
            End If
            'kg:g
            If First_Combo.Text = "kg" And Second_Combo.Text = "g" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000
            End If
            'kg:kg
            If First_Combo.Text = "kg" And Second_Combo.Text = "kg" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'kg:tonne
            If First_Combo.Text = "kg" And Second_Combo.Text = "tonne" Then
                ' Divides by 1000: 2500 kg gives 2.5 tonnes.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 1000
            End If
            'kg:ounce
            If First_Combo.Text = "kg" And Second_Combo.Text = "ounce" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 35.27
            End If
            'kg:lb
            If First_Combo.Text = "kg" And Second_Combo.Text = "lb" Then
                ' Multiplies by 2.205: 10 kg gives about 22.05.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 2.205
            End If

            '---tonne---
            'tonne:mg
            If First_Combo.Text = "tonne" And Second_Combo.Text = "mg" Then
                ' Multiplies by a billion: 1000000 tonnes gives 1E+15 in exponent form.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000000000
            End If
            'tonne:g
            If First_Combo.Text = "tonne" And Second_Combo.Text = "g" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000000
            End If
            'tonne:kg
            If First_Combo.Text = "tonne" And Second_Combo.Text = "kg" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 1000
            End If
            'tonne:tonne
            If First_Combo.Text = "tonne" And Second_Combo.Text = "tonne" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'tonne:ounce
            If First_Combo.Text = "tonne" And Second_Combo.Text = "ounce" Then
                ' Multiplies by 35270: 2 tonnes give 70540.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 35270
            End If
            'tonne:lb
            If First_Combo.Text = "tonne" And Second_Combo.Text = "lb" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 2205
            End If

            '---ounce---
            'ounce:mg
            If First_Combo.Text = "ounce" And Second_Combo.Text = "mg" Then
                ' Divides by 0.00003527: 1 ounce gives about 28352.7 mg.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.00003527
            End If
            'ounce:g
            If First_Combo.Text = "ounce" And Second_Combo.Text = "g" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.03527
            End If
            'ounce:kg
            If First_Combo.Text = "ounce" And Second_Combo.Text = "kg" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 35.27
            End If
            'ounce:tonne
            If First_Combo.Text = "ounce" And Second_Combo.Text = "tonne" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 35270
            End If
            'ounce:ounce
            If First_Combo.Text = "ounce" And Second_Combo.Text = "ounce" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If
            'ounce:lb
            If First_Combo.Text = "ounce" And Second_Combo.Text = "lb" Then
                ' Divides by 16: 32 ounces give 2.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 16
            End If

            '---pounds (lbs.)---
            'lb:mg
            If First_Combo.Text = "lb" And Second_Combo.Text = "mg" Then
                ' Divides by 0.000002205: 1 lb gives about 453514.7 mg.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.000002205
            End If
            'lb:g
            If First_Combo.Text = "lb" And Second_Combo.Text = "g" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 0.002205
            End If
            'lb:kg
            If First_Combo.Text = "lb" And Second_Combo.Text = "kg" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 2.205
            End If
            'lb:tonne
            If First_Combo.Text = "lb" And Second_Combo.Text = "tonne" Then
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) / 2205
            End If
            'lb:ounce
            If First_Combo.Text = "lb" And Second_Combo.Text = "ounce" Then
                ' Multiplies by 16: 2 lb give 32 ounces.
                Second_Txt_Value.Text = CDbl(First_Txt_Value.Text) * 16
            End If
            'lb:lb
            If First_Combo.Text = "lb" And Second_Combo.Text = "lb" Then
                Second_Txt_Value.Text = First_Txt_Value.Text
            End If

            '-----CHECK-----
            If Second_Txt_Value.Text = "0" Then
                'Nothing happens.
            Else
                ' Runs whenever the output text is anything other than exactly "0". This includes
                ' "Error", an output left unchanged from an earlier run because no pair matched,
                ' and "0.0" typed and copied through an identity pair. A computed zero, such as 0
                ' ml to litres, becomes the text "0", so the buttons stay as they were. They are
                ' not hidden either; only Clear hides them.
                Me.CopyBTN.Visible = True
                Me.ClearBTN.Visible = True
            End If
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Copies the output text to the clipboard. Clipboard.SetText throws on an empty string, and
    ''' the Catch swallows that, so copying an empty output does nothing.
    ''' </summary>
    Private Sub CopyBTN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyBTN.Click
        Try
            'Copies Second_Txt_Value.Text to the Clipboard.
            Clipboard.SetText(Second_Txt_Value.Text)
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: both values become "0", both combos go back to
    ''' category names, and Copy and Clear are hidden. Any unit lists built by the selection
    ''' handlers are dropped.
    ''' </summary>
    Private Sub ClearBTN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearBTN.Click
        Try
            ' Setting the output to "0" matters for the convert check, which treats "0" as the
            ' no-result value.
            First_Txt_Value.Text = "0"
            Second_Txt_Value.Text = "0"
            'Resetting First_Combo List Objects.
            First_Combo.Items.Clear()
            ' These are the category names that the selection handlers test. Both combos receive
            ' the same names in the same order.
            First_Combo.Items.Add("Capacity")
            First_Combo.Items.Add("Linear")
            First_Combo.Items.Add("Temp.")
            First_Combo.Items.Add("Weight")
            'Resetting Second_Combo List Objects.
            Second_Combo.Items.Clear()
            ' Second_Combo gets its own copy of the categories, so a category can be picked from
            ' either side.
            Second_Combo.Items.Add("Capacity")
            Second_Combo.Items.Add("Linear")
            Second_Combo.Items.Add("Temp.")
            Second_Combo.Items.Add("Weight")
            'Hiding the CopyBTN and ClearBTN buttons.
            Me.ClearBTN.Visible = False
            Me.CopyBTN.Visible = False
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Opens a fixed web page in the default browser when a network connection is reported;
    ''' otherwise it shows an error dialog.
    ''' </summary>
    Private Sub InformationLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InformationLabel.Click
        Try
            'Functions to open http://wikimediafoundation.org/wiki/Special:Landingcheck?landing_page=WMFJA085&language=en&utm_source=donate&utm_medium=sidebar&utm_campaign=20101204SB002 in the user's default web browser.
            If My.Computer.Network.IsAvailable = True Then
                ' Process.Start with a web address hands it to the shell, which opens it with the
                ' default browser. A failure to launch is swallowed by the Catch, with no message
                ' to the user.
                Process.Start("http://wikimediafoundation.org/wiki/Special:Landingcheck?landing_page=WMFJA085&language=en&utm_source=donate&utm_medium=sidebar&utm_campaign=20101204SB002")
                'Functions that display warning to the user if they don't have internet connectivity.
            ElseIf My.Computer.Network.IsAvailable = False Then
                ' The ElseIf tests the exact opposite of the If, so it acts as a plain Else.
                ' IsAvailable only reports whether a network connection exists, so this dialog
                ' appears when the machine has no network at all, not when a network exists
                ' without internet access.
                MessageBox.Show("You need to be connected to the Internet.", "Internet Access Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Works like the information label: it opens a fixed request page when a network is reported
    ''' and shows the same error dialog otherwise.
    ''' </summary>
    Private Sub RequestLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RequestLabel.Click
        Try
            'Functions to open http://pelronor.com/windows_software/unit_converter/request.php in the user's default web browser.
            If My.Computer.Network.IsAvailable = True Then
                ' As with the other label, a failed launch is swallowed silently.
                Process.Start("http://pelronor.com/windows_software/unit_converter/request.php")
                'Functions that display warning to the user if they don't have internet connectivity.
            ElseIf My.Computer.Network.IsAvailable = False Then
                MessageBox.Show("You need to be connected to the Internet.", "Internet Access Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Together with MouseLeave, gives the label a hover highlight. MouseHover fires only after the
    ''' pointer has rested on the label for a moment, so the colour change comes with a short delay.
    ''' </summary>
    Private Sub RequestLabel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles RequestLabel.MouseHover
        Try
            ' Dark gray marks the hovered state; the MouseLeave handler restores silver.
            RequestLabel.ForeColor = Color.DarkGray
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Restores the resting colour. If the designer's colour for this label is not silver, the
    ''' label will look different after its first hover.
    ''' </summary>
    Private Sub RequestLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RequestLabel.MouseLeave
        Try
            ' Silver is the resting colour this handler restores.
            RequestLabel.ForeColor = Color.Silver
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Shows Copy and Clear whatever the output holds, bypassing the "0" check in the convert
    ''' click. The button itself is visible only when the form was loaded with the caption "Debug".
    ''' </summary>
    Private Sub DebugBTN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugBTN.Click
        Try
            ' Clear then works as usual and hides both buttons again.
            Me.ClearBTN.Visible = True
            Me.CopyBTN.Visible = True
        Catch ex As Exception
            'Do nothing.
        End Try
    End Sub
End Class
