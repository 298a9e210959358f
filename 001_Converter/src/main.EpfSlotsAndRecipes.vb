Imports Microsoft.Win32

Partial Public Class main
    Inherits Form

#Region "Protected Global Variables"
    ''' <summary>
    ''' Both constants are shared by every export and by Read_EPF's decrypt, so changing either
    ''' makes files written earlier unreadable.
    ''' </summary>
    Const EPF_EncryptPASS_1000 As String = "EPF_PASSWORD_PLACEHOLDER"
    Const EPF_EncryptSALT_1000 As String = "EPF_SALT_PLACEHOLDER"

#End Region

    ''' <summary>
    ''' Shared, so form state comes through My.Forms.main. For each id in QCS_Id it writes one
    ''' Spec_i, numbered by position in the array rather than by slot id. Each Spec_i holds the
    ''' slot's values, found by enumerating the registry names that end in "_&lt;id&gt;", with Thumb
    ''' Base64-encoded. The document is encrypted and saved with a "_1000" suffix, and any exception
    ''' reports code 52.
    ''' </summary>
    Public Shared Sub Export_QCS(ByVal QCS_Id() As Integer, ByVal MinVersion_Val As String)
        On Error GoTo OnError
        Dim SaveDia As SaveFileDialog
        ' Spec is not cleared between slots, so after the loop each entry holds the value from the
        ' latest slot that had that name. The check after the loop and the file name both read
        ' these.
        Dim Spec(7) As String
        Dim Export_XML As XDocument
        Dim i As Integer
        Dim xElm_QCS As XElement
        Dim valK As String
        Dim valV As Object
        Dim xDoc_QCS As XDocument
        Dim xElm_R As XElement
        Dim xElm_1 As XElement
        Dim xElm_2 As XElement
        Dim z As Integer
        Dim aryV() As String
        Dim SaveName As String
        Dim SpecDIA As SaveFileDialog
        Dim xRoot As System.Xml.Linq.XName = "Root"
        Dim xMeta As System.Xml.Linq.XName = "Meta"
        Dim xApp As System.Xml.Linq.XName = "App"
        Dim xVer As System.Xml.Linq.XName = "Ver"
        Dim xMin_Ver As System.Xml.Linq.XName = "Min_Ver"
        Dim xType As System.Xml.Linq.XName = "Type"
        Dim xType_Ver As System.Xml.Linq.XName = "Type_Ver"
        Dim xCon_Unit As System.Xml.Linq.XName = "Con_Unit"
        Dim xCon_UnitSTR As System.Xml.Linq.XName = "Con_UnitSTR"
        Dim xConversion_Group As System.Xml.Linq.XName = "Conversion_Group"
        Dim xDen_Unit As System.Xml.Linq.XName = "Den_Unit"
        Dim xInt_Unit As System.Xml.Linq.XName = "Int_Unit"
        Dim xInt_UnitSTR As System.Xml.Linq.XName = "Int_UnitSTR"
        Dim xIntr_Convert As System.Xml.Linq.XName = "Intr_Convert"
        Dim xThumb As System.Xml.Linq.XName = "Thumb"

        '#2..Create XML declaration
        xDoc_QCS = New XDocument( _
            New XDeclaration("1.0", "utf-8", Nothing))

        '#3..'Populate XML structure
        With xDoc_QCS
            'Create Root Element
            xElm_R = New XElement(xRoot)
            xElm_1 = New XElement(xMeta)
            xElm_2 = New XElement(xApp, My.Forms.main.ProductName)
            xElm_1.Add(xElm_2)
            xElm_2 = New XElement(xVer, My.Forms.main.ProductVersion)
            xElm_1.Add(xElm_2)
            xElm_2 = New XElement(xMin_Ver, MinVersion_Val)
            xElm_1.Add(xElm_2)
            xElm_2 = New XElement(xType, "QCS")
            xElm_1.Add(xElm_2)
            ' Type_Ver is fixed at 1000, the same number appended to the saved file.
            xElm_2 = New XElement(xType_Ver, "1000")
            xElm_1.Add(xElm_2)
            xElm_R.Add(xElm_1)
            .Add(xElm_R)
        End With
        Export_XML = xDoc_QCS

        'Parse Quick-Conversion Slots
        For i = 0 To QCS_Id.Count - 1
            ' Spec_0, Spec_1 and so on are the names Read_EPF walks and passes on to Import_QCS.
            xElm_2 = New XElement("Spec_" & i)
            xElm_2.Add("")
            xElm_QCS = xElm_2
            valV = Nothing
            'Add Intr Val Key
            If Registry.GetValue(My.Forms.main.QC_SlotSTR, "Intr_Convert_" & QCS_Id(i), Nothing) = Nothing Then
                Registry.SetValue(My.Forms.main.QC_SlotSTR, "Intr_Convert_" & QCS_Id(i), My.Forms.main.IsIntrConvert(Registry.GetValue(My.Forms.main.QC_SlotSTR, "Int_Unit_" & QCS_Id(i), "oz"), Registry.GetValue(My.Forms.main.QC_SlotSTR, "Con_Unit_" & QCS_Id(i), "mg")), RegistryValueKind.DWord)
            End If
            ' QC_SlotCUSTR is opened under HKCU to list names, while values are read through
            ' QC_SlotSTR, so both must refer to the same key. A missing key makes OpenSubKey
            ' return Nothing, and the call throws into OnError.
            aryV = Registry.CurrentUser.OpenSubKey(My.Forms.main.QC_SlotCUSTR, False).GetValueNames
            For z = 0 To aryV.Length - 1
                valK = aryV(z)

                'Only Add Keys for Current QCS slot
                If valK.EndsWith("_" & QCS_Id(i)) Then

                    Select Case valK
                        Case "Con_Unit_" & QCS_Id(i)
                            Spec(0) = Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing)
                            xElm_2 = New XElement(xCon_Unit)
                            xElm_2.Add(Spec(0))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                        Case "Con_UnitSTR_" & QCS_Id(i)
                            Spec(1) = Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing)
                            xElm_2 = New XElement(xCon_UnitSTR)
                            xElm_2.Add(Spec(1))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                        Case "Conversion_Group_" & QCS_Id(i)
                            Spec(2) = Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing)
                            xElm_2 = New XElement(xConversion_Group)
                            xElm_2.Add(Spec(2))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                        Case "Den_Unit_" & QCS_Id(i)
                            Spec(3) = Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing)
                            xElm_2 = New XElement(xDen_Unit)
                            xElm_2.Add(Spec(3))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                        Case "Int_Unit_" & QCS_Id(i)
                            Spec(4) = Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing)
                            xElm_2 = New XElement(xInt_Unit)
                            xElm_2.Add(Spec(4))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                        Case "Int_UnitSTR_" & QCS_Id(i)
                            Spec(5) = Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing)
                            xElm_2 = New XElement(xInt_UnitSTR)
                            xElm_2.Add(Spec(5))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                        Case "Intr_Convert_" & QCS_Id(i)
                            Spec(6) = Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing)
                            xElm_2 = New XElement(xIntr_Convert)
                            xElm_2.Add(Spec(6))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                        Case "Thumb_" & QCS_Id(i)
                            ' Thumb is binary in the registry; Base64 keeps it as XML text, and
                            ' Save_ImportQCS decodes it back.
                            Spec(7) = System.Convert.ToBase64String(Registry.GetValue(My.Forms.main.QC_SlotSTR, valK, Nothing))
                            xElm_2 = New XElement(xThumb)
                            xElm_2.Add(Spec(7))
                            valV = xElm_2
                            xElm_QCS.Add(valV)

                    End Select
                End If
            Next
            Export_XML.Root.Add(xElm_QCS)
        Next

        'Validate Specs
        For Each Val As String In Spec
            ' In VB an empty string also equals Nothing, so a blank value fails here too; nothing
            ' is saved and code 50 is reported.
            If Val = Nothing Then
                PresetMode_Text("50", 3, "Invalid Quick-Conversion Slot")
                Exit Sub
            End If
        Next

        'Configure SaveDialog
        SpecDIA = New SaveFileDialog
        With SpecDIA
            .Title = "Select Save Location"
            .Filter = "Pelronor Preference Format|*.epf"
        End With

        'Populate Filename
        SaveName = Nothing
        ' Several slots get a generic name, while a single slot is named from its Int_UnitSTR and
        ' Con_UnitSTR.
        If QCS_Id.Count > 1 Then
            SaveName = "UC_Quick_Conversion"
        Else
            SaveName = "UC_QCS_" & Spec(5) & "_" & Spec(1)
        End If


        SpecDIA.FileName = SaveName

        SaveDia = SpecDIA

        'Prompt User for QCS Save Location
        If SaveDia.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            'Save EPF File
            System.IO.File.WriteAllText(SaveDia.FileName, EF_Encrypt_1000(Export_XML.ToString, EPF_EncryptPASS_1000, EPF_EncryptSALT_1000, 128) & "_1000")

        End If
        Exit Sub
OnError:
        PresetMode_Text("52", 3, "Quick-Conversion Slot Not Saved")
        Exit Sub
    End Sub

    ''' <summary>
    ''' QCS_Contents must be decrypted XML, as Read_EPF passes it, and Spec names the chosen Spec_
    ''' element. The App and Min_Ver checks repeat here. The eight values are read in the order
    ''' Save_ImportQCS stores them, and any exception, such as a missing element, leaves silently.
    ''' </summary>
    Protected Friend Sub Import_QCS(ByVal QCS_Contents As String, ByVal Spec As String)

        On Error GoTo onerror
        Dim Import_XML As XDocument
        Dim Spec_Element As XElement
        Dim Spec_Val(7) As String
        Dim xLoad As System.IO.TextReader


        xLoad = New System.IO.StringReader(QCS_Contents)
        Import_XML = XDocument.Load(xLoad)

        'Parse Import_Xml
        With Import_XML.Root
            'Validate ProductName and Verison
            If Me.ProductName = .Element("Meta").Element("App").Value And New Version(Me.ProductVersion) >= New Version(.Element("Meta").Element("Min_Ver").Value) Then
                'Group Spec Selected by User
                Spec_Element = .Element(Spec)
                ' This index order is the contract with Save_ImportQCS: 0 Con_Unit through 7
                ' Thumb.
                Spec_Val(0) = Spec_Element.Element("Con_Unit").Value
                Spec_Val(1) = Spec_Element.Element("Con_UnitSTR").Value
                Spec_Val(2) = Spec_Element.Element("Conversion_Group").Value
                Spec_Val(3) = Spec_Element.Element("Den_Unit").Value
                Spec_Val(4) = Spec_Element.Element("Int_Unit").Value
                Spec_Val(5) = Spec_Element.Element("Int_UnitSTR").Value
                Spec_Val(6) = Spec_Element.Element("Intr_Convert").Value
                Spec_Val(7) = Spec_Element.Element("Thumb").Value
                Spec_Element = Nothing
                'Validate Specs
                For Each Val As String In Spec_Val
                    ' Empty text equals Nothing in VB string comparison, so blank values count as
                    ' missing, and code 51 stops the import before anything is written.
                    If Val = Nothing Then
                        PresetMode_Text("51", 3, "Invalid Quick-Conversion Slot")
                        Exit Sub
                    End If
                Next

                Save_ImportQCS(Spec_Val)

            Else
                ' Reached both for a different App and for a build older than Min_Ver.
                PresetMode_Text("53", 3, "Unsupported Version")
            End If
        End With
        Exit Sub
onerror:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes the current recipe state to SaveLocation, with no dialog of its own. Spec_0 holds
    ''' name, description and servings, then one Ingred_Name_/Ingred_Qty_/Ingred_Unit_ triple per
    ''' ingredient with a nonzero quantity. Any exception reports code 60.
    ''' </summary>
    Private Sub Export_RCP(ByVal SaveLocation As String, ByVal MinVersion_Val As String)
        On Error GoTo OnError
        Dim RCP_XDoc As XDocument
        Dim RCP_Desc As String
        Dim EPF_Version_INT As Integer
        Dim Header_XElm As XElement
        Dim Meta_XElm As XElement
        Dim Data_XElm As XElement
        Dim i As Integer

        'Protected XName
        Dim xRoot As System.Xml.Linq.XName = "Root"
        Dim xMeta As System.Xml.Linq.XName = "Meta"
        Dim xApp As System.Xml.Linq.XName = "App"
        Dim xVer As System.Xml.Linq.XName = "Ver"
        Dim xMin_Ver As System.Xml.Linq.XName = "Min_Ver"
        Dim xType As System.Xml.Linq.XName = "Type"
        Dim xType_Ver As System.Xml.Linq.XName = "Type_Ver"
        Dim xSpec_0 As System.Xml.Linq.XName = "Spec_0"
        Dim xRCP_Name As System.Xml.Linq.XName = "RCP_Name"
        Dim xRCP_Desc As System.Xml.Linq.XName = "RCP_Desc"
        Dim xRCP_Serve As System.Xml.Linq.XName = "RCP_Serve"


        'Define EPF Version
        EPF_Version_INT = 1000

        ' The UI placeholder "Enter Recipe Description", which Import_RCP sets for an empty
        ' description, is matched case-insensitively and exported as "No description..." instead.
        If SPC_Cooking_Recipe_Desc.ToLower = "enter recipe description" Or SPC_Cooking_Recipe_Desc = Nothing Then
            RCP_Desc = "No description..."
        Else
            RCP_Desc = SPC_Cooking_Recipe_Desc
        End If

        RCP_XDoc = New XDocument( _
            New XDeclaration("1.0", "utf-8", Nothing))
        With RCP_XDoc
            'Create Root Element
            .Add(New XElement(xRoot))
            Meta_XElm = New XElement(xMeta)
            Header_XElm = New XElement(xApp, Me.ProductName)
            Meta_XElm.Add(Header_XElm)
            Header_XElm = New XElement(xVer, Me.ProductVersion)
            Meta_XElm.Add(Header_XElm)
            Header_XElm = New XElement(xMin_Ver, MinVersion_Val)
            Meta_XElm.Add(Header_XElm)
            Header_XElm = New XElement(xType, "RCP")
            Meta_XElm.Add(Header_XElm)
            ' EPF_Version_INT is also the file suffix, so Read_EPF's "1000" check must change with
            ' it.
            Header_XElm = New XElement(xType_Ver, EPF_Version_INT)
            Meta_XElm.Add(Header_XElm)
            .Root.Add(Meta_XElm)
            'Add Spec 0
            Meta_XElm = New XElement(xSpec_0)
            Header_XElm = New XElement(xRCP_Name, SPC_Cooking_Recipe_NameSTR)
            Meta_XElm.Add(Header_XElm)
            Header_XElm = New XElement(xRCP_Desc, RCP_Desc)
            Meta_XElm.Add(Header_XElm)
            Header_XElm = New XElement(xRCP_Serve, SPC_Cooking_Recipe_ServeINT)
            Meta_XElm.Add(Header_XElm)
            .Root.Add(Meta_XElm)
            'Parse Ingredient List
            Dim z As Integer = 0
            ' Zero-quantity entries are skipped, and z renumbers the rest densely. Example:
            ' quantities 2, 0, 5 give triple _0 from index 0 and triple _1 from index 2. Each
            ' triple is added as name, quantity, unit, the order Import_RCP needs.
            For i = 0 To SPC_Cooking_IngredQuan.Count - 1
                If SPC_Cooking_IngredQuan(i) <> 0 Then
                    Data_XElm = New XElement("Ingred_Name_" & z)
                    Data_XElm.Add(SPC_Cooking_IngredName(i))

                    Dim Data_XElm2 As XElement
                    Data_XElm2 = New XElement("Ingred_Qty_" & z)
                    Data_XElm2.Add(SPC_Cooking_IngredQuan(i))

                    Dim Data_XElm3 As XElement
                    Data_XElm3 = New XElement("Ingred_Unit_" & z)
                    Data_XElm3.Add(SPC_Cooking_IngredUnit(i))

                    RCP_XDoc.Root.Element("Spec_0").Add(Data_XElm)
                    RCP_XDoc.Root.Element("Spec_0").Add(Data_XElm2)
                    RCP_XDoc.Root.Element("Spec_0").Add(Data_XElm3)
                    z += 1
                End If
            Next
        End With

        'Save EPF File
        System.IO.File.WriteAllText(SaveLocation, EF_Encrypt_1000(RCP_XDoc.ToString, EPF_EncryptPASS_1000, EPF_EncryptSALT_1000, 128) & "_" & EPF_Version_INT.ToString)

        Exit Sub
OnError:
        PresetMode_Text("60", 3, "Recipe Not Saved")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Contents must be decrypted recipe XML. The current cooking session is closed and a new one
    ''' started before Spec_0 is read, so earlier UI state is reset first. A missing name,
    ''' description or serving count gets a default. With PrintRecipe_BOO set, it then advances to
    ''' the next stage and prints. Any exception reports code 61.
    ''' </summary>
    Friend Sub Import_RCP(ByVal Contents As String, Optional ByVal PrintRecipe_BOO As Boolean = False)
        On Error GoTo OnError
        Dim Import_XML As XDocument
        Dim xLoad As System.IO.TextReader
        Dim IngredIndx_INT As Integer
        Dim Spec_Element As XElement

        xLoad = New System.IO.StringReader(Contents)
        Import_XML = XDocument.Load(xLoad)

        'Exit Cooking Stage
        Exit_SPC_Cooking(False)

        'Adjust Minimum Size
        If Visible = False Then
            ' Applied only when the form is hidden, sizing the client area before the cooking
            ' stage is set up.
            ClientSize = New Size(265, 192)
        End If

        Initiate_Cooking(New Object, New EventArgs)

        With Import_XML.Root.Element("Spec_0")
            'Parse Recipe Details        
            SPC_Cooking_Recipe_NameSTR = Nothing
            SPC_Cooking_Recipe_NameSTR = .Element("RCP_Name").Value
            If SPC_Cooking_Recipe_NameSTR = Nothing Then SPC_Cooking_Recipe_NameSTR = "Untitled Recipe"
            SPC_Cooking_Recipe_NameTXT.Text = SPC_Cooking_Recipe_NameSTR

            'Display Recipe Description
            SPC_Cooking_Recipe_Desc = Nothing
            SPC_Cooking_Recipe_Desc = .Element("RCP_Desc").Value
            If SPC_Cooking_Recipe_Desc = Nothing Then SPC_Cooking_Recipe_Desc = "Enter Recipe Description"
            SPC_Cooking_Recipe_DescTXT.Text = SPC_Cooking_Recipe_Desc

            'Display Recipe Serving
            SPC_Cooking_Recipe_ServeINT = 0
            ' A non-numeric RCP_Serve throws into OnError, and zero becomes 1 serving.
            SPC_Cooking_Recipe_ServeINT = .Element("RCP_Serve").Value
            If SPC_Cooking_Recipe_ServeINT = 0 Then SPC_Cooking_Recipe_ServeINT = 1
            SPC_Cooking_Recipe_ServeNUD.Value = SPC_Cooking_Recipe_ServeINT

            'Parse Ingredient List
            IngredIndx_INT = 0
            ' The numeric suffixes in element names are not read. IngredIndx_INT moves on once
            ' name, quantity and unit at the current index are all set, so each ingredient's three
            ' elements must appear together, as Export_RCP writes them. Example: Name_0, Qty_0,
            ' Unit_0 fill index 0 and move on to 1.
            For Each Spec_Element In .Elements
                If Spec_Element.Name.LocalName.StartsWith("Ingred_Name_") Then
                    SPC_Cooking_IngredName(IngredIndx_INT) = Spec_Element.Value
                    SPC_Cooking_IngredientTXT.Items.Add(SPC_Cooking_IngredName(IngredIndx_INT))

                ElseIf Spec_Element.Name.LocalName.StartsWith("Ingred_Qty_") Then
                    SPC_Cooking_IngredQuan(IngredIndx_INT) = Spec_Element.Value

                ElseIf Spec_Element.Name.LocalName.StartsWith("Ingred_Unit_") Then
                    SPC_Cooking_IngredUnit(IngredIndx_INT) = Spec_Element.Value

                End If

                ' A zero quantity equals Nothing, so an entry with quantity 0 never completes, and
                ' the next elements overwrite the same index.
                If SPC_Cooking_IngredName(IngredIndx_INT) IsNot Nothing And _
                   SPC_Cooking_IngredQuan(IngredIndx_INT) <> Nothing And _
                   SPC_Cooking_IngredUnit(IngredIndx_INT) IsNot Nothing Then
                    ' Ends as the index of the last complete ingredient.
                    SPC_Cooking_IngredIndx = IngredIndx_INT 'Current Ingred Base Index
                    IngredIndx_INT += 1
                End If
            Next Spec_Element

            'Display Drop Down Unit
            Int_Unit = Registry.GetValue(RegSTR, "Mass_Int", "g")
            ' The image resource is looked up as "cu_" plus the mass unit, e.g. "cu_g" for the
            ' default.
            SPC_Cooking_InitialUnit.BackgroundImage = My.Resources.ResourceManager.GetObject("cu_" & Int_Unit)

            ' Array order is menu order: disabled headers and "-" separators group the metric and
            ' imperial mass units, then the volume units.
            Conversion_Menu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() { _
                New MenuItem With {.Text = "Mass / Weight", .Enabled = False}, _
                New MenuItem With {.Text = " Metric", .Enabled = False}, _
                New MenuItem With {.Text = "-"}, _
                Me.mg_menuitem, Me.g_menuitem, Me.kg_menuitem, Me.tonne_menuitem, _
                New MenuItem With {.Text = " Imperial", .Enabled = False}, _
                New MenuItem With {.Text = "-"}, _
                Me.oz_menuitem, Me.lb_menuitem, Me.st_menuitem, Me.long_ton_menuitem, Me.short_ton_menuitem, _
                New MenuItem With {.Text = "", .Enabled = False}, _
                New MenuItem With {.Text = "Volume / Capacity", .Enabled = False}, _
                New MenuItem With {.Text = " Metric", .Enabled = False}, _
                New MenuItem With {.Text = "-"}, _
                Me.ml_menuitem, Me.l_menuitem, _
                New MenuItem With {.Text = " Imperial", .Enabled = False}, _
                New MenuItem With {.Text = "-"}, _
                Me.tsp_menuitem, Me.tbsp_menuitem, Me.cup_menuitem, Me.fl_oz_uk_menuitem, Me.fl_oz_us_menuitem, Me.pt_uk_menuitem, Me.pt_us_menuitem, Me.qt_uk_menuitem, Me.qt_us_menuitem, Me.gal_uk_menuitem, Me.gal_us_menuitem})


            ' Order matters here: the stage must be 1 before the simulated left click on the
            ' next-stage button, and the simulated mouse leave follows the click before
            ' PrintRecipe runs.
            If PrintRecipe_BOO = True Then
                SPC_Cooking_Stage = 1

                'Move to Next Stage
                Control_MouseClick(SPC_Cooking_NextStageBTN, EMU_MouseClick_LFT)

                'Add leave to tidy designer
                Control_MouseLeave(SPC_Cooking_NextStageBTN, New EventArgs)

                PrintRecipe()
            End If
        End With
        Exit Sub
OnError:
        PresetMode_Text("61", 3, "Invalid Recipe")
        Exit Sub
    End Sub

End Class
