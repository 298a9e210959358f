Imports Microsoft.Win32
Imports System.Xml
Imports System.IO
Partial Public Class main
    Inherits System.Windows.Forms.Form
#Region "Global"
#End Region
#Region "Import / Export"

#Region "IMP: PRO"
    ''' <summary>
    ''' Contents must be the decrypted profile XML, as Read_EPF passes it. Values are copied from
    ''' Spec_0 into RegSTR one at a time. If an element is missing, its .Value throws and the jump
    ''' to EndSub reports code 71, but any values already written stay written. ReInitiate runs only
    ''' on the success path.
    ''' </summary>
    Private Sub Import_PRO(ByVal Contents As String)
        On Error GoTo EndSub
        Dim REG_ProConfig As XDocument
        Dim xTextReader As TextReader = New StringReader(Contents)
        ' DTD processing is prohibited, so a profile that carries a DTD fails to load and lands in
        ' the error path.
        REG_ProConfig = XDocument.Load(XmlReader.Create(xTextReader, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit}))

        Dim Sub_Node As XElement = REG_ProConfig.Root.Element("Spec_0")
        ' DP and DS are written as DWords only when their text is numeric. A non-numeric value is
        ' skipped and the old registry value is kept; for example, DP "abc" leaves the existing DP
        ' untouched.
        If IsNumeric(Sub_Node.Element("DP").Value) Then Registry.SetValue(RegSTR, "DP", Sub_Node.Element("DP").Value, RegistryValueKind.DWord)
        If IsNumeric(Sub_Node.Element("DS").Value) Then Registry.SetValue(RegSTR, "DS", Sub_Node.Element("DS").Value, RegistryValueKind.DWord)
        ' IN is written without a value kind, so the registry API picks the kind from the .NET
        ' type of the value, which is a String here.
        Registry.SetValue(RegSTR, "IN", Sub_Node.Element("IN").Value)
        Registry.SetValue(RegSTR, "Area_Int", Sub_Node.Element("Area_Int").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Area_Con", Sub_Node.Element("Area_Con").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Den_Int", Sub_Node.Element("Den_Int").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Length_Int", Sub_Node.Element("Length_Int").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Length_Con", Sub_Node.Element("Length_Con").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Mass_Int", Sub_Node.Element("Mass_Int").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Mass_Con", Sub_Node.Element("Mass_Con").Value, RegistryValueKind.String)
        ' The file elements are Temp_Int/Temp_Con but the registry names are
        ' Temperature_Int/Temperature_Con. Export_PRO applies the same mapping in reverse, so both
        ' places must change together.
        Registry.SetValue(RegSTR, "Temperature_Int", Sub_Node.Element("Temp_Int").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Temperature_Con", Sub_Node.Element("Temp_Con").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Volume_Int", Sub_Node.Element("Volume_Int").Value, RegistryValueKind.String)
        Registry.SetValue(RegSTR, "Volume_Con", Sub_Node.Element("Volume_Con").Value, RegistryValueKind.String)

        Sub_Node = Nothing
ExitSub:
        ' Reached only when every write above succeeded; the error path skips this call.
        ReInitiate(Nothing)
        Exit Sub
EndSub:
        ' Any failure while loading or copying ends here with code 71 and level 3.
        PresetMode_Text("71", 3, "Invalid Profile")
    End Sub

    ''' <summary>
    ''' Being Shared, this reaches form state through Main (ProductName, ProductVersion, RegSTR). It
    ''' builds a Root with Meta and Spec_0 that hold exactly the elements Import_PRO reads. It then
    ''' encrypts the text and writes it as ciphertext followed by "_1000", the layout Read_EPF
    ''' splits on. Cancelling the save dialog returns without any message.
    ''' </summary>
    Public Shared Sub Export_PRO(ByVal MinVersion_Val As String)
        ' The empty namespace keeps every element name unqualified, matching the plain names that
        ' Import_PRO and Read_EPF look up.
        Dim xNS As XNamespace = XNamespace.Get("")
        Dim xEle_Base, xEle_Branch0, xEle_Ele As XElement
        Dim xDoc As XDocument
        Dim Element_Root As XName = xNS.GetName("Root")
        Dim Element_Meta As XName = xNS.GetName("Meta")
        Dim Element_Meta_App As XName = xNS.GetName("App")
        Dim Element_Meta_Ver As XName = xNS.GetName("Ver")
        Dim Element_Meta_MinVer As XName = xNS.GetName("Min_Ver")
        Dim Element_Meta_Type As XName = xNS.GetName("Type")
        Dim Element_Meta_Type_Ver As XName = xNS.GetName("Type_Ver")
        Dim Element_Spec As XName = xNS.GetName("Spec_0")
        Dim Element_DP As XName = xNS.GetName("DP")
        Dim Element_DS As XName = xNS.GetName("DS")
        Dim Element_IN As XName = xNS.GetName("IN")
        Dim Element_Area_Con As XName = xNS.GetName("Area_Con")
        Dim Element_Area_Int As XName = xNS.GetName("Area_Int")
        Dim Element_Den_Int As XName = xNS.GetName("Den_Int")
        Dim Element_Length_Con As XName = xNS.GetName("Length_Con")
        Dim Element_Length_Int As XName = xNS.GetName("Length_Int")
        Dim Element_Mass_Con As XName = xNS.GetName("Mass_Con")
        Dim Element_Mass_Int As XName = xNS.GetName("Mass_Int")
        Dim Element_Temp_Con As XName = xNS.GetName("Temp_Con")
        Dim Element_Temp_Int As XName = xNS.GetName("Temp_Int")
        Dim Element_Volume_Con As XName = xNS.GetName("Volume_Con")
        Dim Element_Volume_Int As XName = xNS.GetName("Volume_Int")

        ' From here on, any exception, including a failed file write, reports code 70.
        On Error GoTo EndSub
        ' Registry.GetValue returns Nothing when a key is missing, and returns the supplied
        ' default only when the key exists but the value does not. This call creates or opens the
        ' Config subkey under HKCU.
        Registry.CurrentUser.CreateSubKey("Software\Pelronor\Unit Converter\Config")

        'Data
        Dim TypeVersion_Val As Integer = 1000
        ' XDocument.ToString omits the declaration, so the encrypted text below contains only the
        ' element tree.
        xDoc = New XDocument(New XDeclaration("1.0", "utf-8", Nothing), Nothing)
        With xDoc
            xEle_Base = New XElement(Element_Root)
            With xEle_Base
                'Meta
                xEle_Branch0 = New XElement(Element_Meta)
                With xEle_Branch0
                    xEle_Ele = New XElement(Element_Meta_App) : xEle_Ele.Add(Main.ProductName) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Meta_Ver) : xEle_Ele.Add(Main.ProductVersion) : .Add(xEle_Ele)
                    ' Min_Ver must be parseable by System.Version, because Read_EPF compares it
                    ' with the reading build's ProductVersion, and an unparseable value makes that
                    ' import end silently.
                    xEle_Ele = New XElement(Element_Meta_MinVer) : xEle_Ele.Add(MinVersion_Val) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Meta_Type) : xEle_Ele.Add("PRO") : .Add(xEle_Ele)
                    ' TypeVersion_Val is written both here and as the file suffix, and Read_EPF
                    ' accepts only the suffix "1000".
                    xEle_Ele = New XElement(Element_Meta_Type_Ver) : xEle_Ele.Add(TypeVersion_Val) : .Add(xEle_Ele)
                End With
                .Add(xEle_Branch0)

                'Spec
                xEle_Branch0 = New XElement(Element_Spec)
                With xEle_Branch0
                    ' Each value falls back to a default when the registry has none, so an empty
                    ' Config key still exports a complete profile, e.g. DP 3, DS 1, IN 1.
                    xEle_Ele = New XElement(Element_DP) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "DP", 3)) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_DS) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "DS", 1)) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_IN) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "IN", 1)) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Area_Con) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Area_Con", "ac")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Area_Int) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Area_Int", "ha")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Den_Int) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Den_Int", "g")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Length_Con) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Length_Con", "in")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Length_Int) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Length_Int", "cm")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Mass_Con) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Mass_Con", "oz")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Mass_Int) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Mass_Int", "g")) : .Add(xEle_Ele)
                    ' Read from Temperature_* in the registry but written as Temp_* elements,
                    ' matching the names Import_PRO expects.
                    xEle_Ele = New XElement(Element_Temp_Con) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Temperature_Con", "deg_f")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Temp_Int) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Temperature_Int", "deg_c")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Volume_Con) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Volume_Con", "gal_uk")) : .Add(xEle_Ele)
                    xEle_Ele = New XElement(Element_Volume_Int) : xEle_Ele.Add(Registry.GetValue(Main.RegSTR, "Volume_Int", "l")) : .Add(xEle_Ele)
                End With
                .Add(xEle_Branch0)
            End With
            .Add(xEle_Base)
        End With

        'Save Data
        Dim FileDialog As New SaveFileDialog
        ' The suggested name is UC_Profile_ followed by the Windows user name; the dialog filter
        ' supplies the .epf extension.
        Dim FileName As String = "UC_Profile_" & Environment.UserName
        With FileDialog
            .Title = "Select Save Location"
            .Filter = "Pelronor Preference Format|*.epf"
            .FileName = FileName
        End With
        ' Cancel or close leaves without writing and without an error message.
        If Not FileDialog.ShowDialog() = DialogResult.OK Then Exit Sub
        ' Read_EPF splits on LastIndexOf("_"), so underscores inside the ciphertext do not disturb
        ' the split as long as the version suffix comes last.
        File.WriteAllText(FileDialog.FileName, EF_Encrypt_1000(xDoc.ToString, EPF_EncryptPASS_1000, EPF_EncryptSALT_1000, 128) & "_" & TypeVersion_Val.ToString)
        Exit Sub

ExitSub:

EndSub:
        ' Reached from any exception after the handler was set, such as a failed registry read or
        ' file write.
        PresetMode_Text("70", 3, "Profile Not Saved")
    End Sub
#End Region
#End Region

#Region "Read EPF: All"
    ''' <summary>
    ''' Entry point for any .epf file. It reads the file, strips and checks the version suffix, and
    ''' decrypts. It then checks that Meta/App matches this product and that this build meets
    ''' Meta/Min_Ver. Finally it dispatches on Meta/Type to a Migration_Dialog and, on OK, to
    ''' Import_QCS, Import_RCP or Import_PRO with the decrypted XML. A non-empty SupressType
    ''' restricts imports to that one type, and every failure ends silently at EndSub.
    ''' </summary>
    Protected Friend Sub Read_EPF(ByVal FileSTR As String, Optional ByVal SupressType As String = "")
        REM SupressType = "qcs", "rcp", "pro"
        Dim File_Contents As String
        Dim xDoc As XDocument
        On Error GoTo EndSub

        ' A missing path returns quietly, without a message.
        If Not File.Exists(FileSTR) Then Exit Sub
        File_Contents = File.ReadAllText(FileSTR)

        Dim xTextReader As TextReader = New StringReader(File_Contents)
        ' Everything after the last underscore is the version, e.g. "XYZ_1000" gives "1000". A
        ' file with no underscore gives LastIndexOf -1, so the whole text is taken and the check
        ' below rejects it.
        Dim EPF_Version As String = File_Contents.Substring(File_Contents.LastIndexOf("_") + 1)

        REM V1000: EFencrypt Added
        If EPF_Version = "1000" Then
            ' Strips the "_1000" suffix and decrypts with the same constants and size the exports
            ' use. From here on, File_Contents holds plain XML, and that is what the import
            ' methods receive.
            File_Contents = EF_Decrypt_1000(File_Contents.Remove(File_Contents.LastIndexOf("_")), EPF_EncryptPASS_1000, EPF_EncryptSALT_1000, 128)
            xTextReader = New StringReader(File_Contents)
        Else
            ' Any other suffix is ignored silently.
            Exit Sub
        End If

        xDoc = XDocument.Load(XmlReader.Create(xTextReader, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit}))
        With xDoc.Root
            REM This Pelronor App Check
            If Me.ProductName = .Element("Meta").Element("App").Value Then
                REM Version Check (Forward Preference Support)
                If Not New Version(Me.ProductVersion) >= New Version(.Element("Meta").Element("Min_Ver").Value) Then
                    Select Case .Element("Meta").Element("Type").Value.ToLower
                        Case "qcs" : PresetMode_Text("53", 3, "Unsupported Version")
                        Case "rcp" : PresetMode_Text("63", 3, "Unsupported Version")
                        Case "pro" : PresetMode_Text("73", 3, "Unsupported Version")
                    End Select
                    ' Skips the import entirely.
                    GoTo ExitSub
                End If

                REM Suppress Import
                If Not SupressType = "" And Not .Element("Meta").Element("Type").Value.ToLower = SupressType Then Exit Sub
                ' Type is lower-cased before matching, so "QCS" from Export_QCS matches "qcs".
                ' SupressType is compared against this lower-cased text, so callers must pass it
                ' in lower case. A type not listed here does nothing.
                Select Case .Element("Meta").Element("Type").Value.ToLower
                    ' One dialog instance is reused for every Spec_ element, so a file with
                    ' several slots prompts once per slot. Each slot whose unit triple
                    ' Import_IsQCS already finds is skipped with a notice instead.
                    Case "qcs" : Dim Import_QCSDialog As New Migration_Dialog
                        With Import_QCSDialog
                            .Utility = Migration_Dialog.UtilityType.Import : .Category = Migration_Dialog.UtilityCategory.QCS
                            ' Meta and any other child whose name lacks the Spec_ prefix are
                            ' passed over.
                            For Each xEle As XElement In xDoc.Root.Elements
                                If xEle.Name.ToString.StartsWith("Spec_") Then
                                    REM QCS Spec
                                    Dim qcs_IntUnit_STR, qcs_ConUnit_STR, qcs_DenUnit_STR As String
                                    ' Looks the spec up again by name. Root.Element returns the
                                    ' first child with that name, which is xEle itself when names
                                    ' are unique, as Export_QCS makes them.
                                    .qcs_ThumbP = xDoc.Root.Element(xEle.Name.ToString).Element("Thumb").Value
                                    .qcs_IntSTR = xDoc.Root.Element(xEle.Name.ToString).Element("Int_UnitSTR").Value
                                    .qcs_ConSTR = xDoc.Root.Element(xEle.Name.ToString).Element("Con_UnitSTR").Value
                                    .qcs_IntCon = xDoc.Root.Element(xEle.Name.ToString).Element("Intr_Convert").Value
                                    .qcs_DenSTR = xDoc.Root.Element(xEle.Name.ToString).Element("Den_Unit").Value
                                    .MinVer = xDoc.Root.Element("Meta").Element("Min_Ver").Value
                                    qcs_IntUnit_STR = xDoc.Root.Element(xEle.Name.ToString).Element("Int_Unit").Value
                                    qcs_ConUnit_STR = xDoc.Root.Element(xEle.Name.ToString).Element("Con_Unit").Value
                                    ' Den_Unit feeds both qcs_DenSTR for the dialog and the
                                    ' duplicate check below.
                                    qcs_DenUnit_STR = xDoc.Root.Element(xEle.Name.ToString).Element("Den_Unit").Value

                                    REM Unique
                                    If Import_IsQCS(qcs_IntUnit_STR, qcs_ConUnit_STR, qcs_DenUnit_STR) Then
                                        PresetMode_Text("Quick-Conversion Slot Already Present", 0, Nothing)
                                    ' Import_QCS is given the whole decrypted document plus this
                                    ' spec's name, and parses it again on its own.
                                    ElseIf .ShowDialog = DialogResult.OK Then
                                        REM Details
                                        Import_QCS(File_Contents, xEle.Name.ToString)
                                    End If
                                End If
                            Next
                        End With : Import_QCSDialog.Dispose()
                    ' Recipes carry a single Spec_0. The dialog also gets the decrypted contents,
                    ' and on OK Import_RCP runs without printing.
                    Case "rcp" : Dim Import_RCPDialog As New Migration_Dialog
                        With Import_RCPDialog
                            .Utility = Migration_Dialog.UtilityType.Import : .Category = Migration_Dialog.UtilityCategory.RCP
                            .rcp_Name = xDoc.Root.Element("Spec_0").Element("RCP_Name").Value
                            .rcp_Desc = xDoc.Root.Element("Spec_0").Element("RCP_Desc").Value
                            .rcp_Serve = xDoc.Root.Element("Spec_0").Element("RCP_Serve").Value
                            .rcp_Contents = File_Contents
                            .MinVer = xDoc.Root.Element("Meta").Element("Min_Ver").Value
                            If .ShowDialog() = DialogResult.OK Then Import_RCP(File_Contents, False)
                        End With : Import_RCPDialog.Dispose()
                    ' The dialog previews DP, DS and IN; on OK, Import_PRO copies the whole Spec_0
                    ' into the registry.
                    Case "pro" : Dim Import_PRODialog As New Migration_Dialog
                        With Import_PRODialog
                            .Utility = Migration_Dialog.UtilityType.Import : .Category = Migration_Dialog.UtilityCategory.PRO
                            .pro_DP = xDoc.Root.Element("Spec_0").Element("DP").Value
                            .pro_DS = xDoc.Root.Element("Spec_0").Element("DS").Value
                            .pro_IN = xDoc.Root.Element("Spec_0").Element("IN").Value
                            If .ShowDialog() = DialogResult.OK Then Import_PRO(File_Contents)
                        End With
                End Select
            End If
        End With

ExitSub:
EndSub:
    End Sub
#End Region

#Region "QCS Import"
    ''' <summary>
    ''' Import_Details must be in the order Import_QCS builds: Con_Unit, Con_UnitSTR,
    ''' Conversion_Group, Den_Unit, Int_Unit, Int_UnitSTR, Intr_Convert, Thumb (Base64). The slot
    ''' number used is the first free one, or one past the scanned range.
    ''' </summary>
    Private Sub Save_ImportQCS(ByVal Import_Details() As String)
        Try
            Dim iRCP As Object = 1

            Dim HighIndex As Object = FindHighest("Software\Pelronor\Unit Converter\Quick_Convert", "Con_Unit_1")
            Dim UC_QCSKey As Object = RegSTR & "\Quick_Convert"

            ' Scans slot numbers from 1 up to, but not including, HighIndex for a missing
            ' Con_Unit_n. Example: HighIndex 4 with slots 1 and 2 taken stops at 3; with slots 1
            ' to 3 taken, the loop ends at 4 and the next line moves to 5.
            Do While iRCP <> HighIndex
                ' A missing value comes back as Nothing, which marks the slot as free.
                If Registry.GetValue(UC_QCSKey, "Con_Unit_" & iRCP, Nothing) = Nothing Then Exit Do
                iRCP += 1
            Loop
            If iRCP = HighIndex Then iRCP += 1 'Increases register value. If process cannot find an empty register(s) within the existing list, creates a new one

            ' All eight values go under the same number, so the slot's names share one suffix,
            ' which Export_QCS relies on when it filters by "_n".
            Registry.SetValue(UC_QCSKey, "Con_Unit_" & iRCP, Import_Details(0), RegistryValueKind.String)
            Registry.SetValue(UC_QCSKey, "Con_UnitSTR_" & iRCP, Import_Details(1), RegistryValueKind.String)
            Registry.SetValue(UC_QCSKey, "Conversion_Group_" & iRCP, Import_Details(2), RegistryValueKind.String)
            Registry.SetValue(UC_QCSKey, "Den_Unit_" & iRCP, Import_Details(3), RegistryValueKind.String)
            Registry.SetValue(UC_QCSKey, "Int_Unit_" & iRCP, Import_Details(4), RegistryValueKind.String)
            Registry.SetValue(UC_QCSKey, "Int_UnitSTR_" & iRCP, Import_Details(5), RegistryValueKind.String)
            ' Intr_Convert is stored as a DWord; text that cannot become one throws into the
            ' Catch.
            Registry.SetValue(UC_QCSKey, "Intr_Convert_" & iRCP, Import_Details(6), RegistryValueKind.DWord)
            ' Thumb arrives as Base64 text and is stored as binary. Bad Base64 throws into the
            ' Catch after the earlier values for this slot are already written.
            Registry.SetValue(UC_QCSKey, "Thumb_" & iRCP, System.Convert.FromBase64String(Import_Details(7)), RegistryValueKind.Binary)
            ' Called only after all eight values are in place.
            Get_QCSlots(0)
        Catch ex As Exception
            PresetMode_Text("51", 3, "Invalid Quick-Conversion Slot")
        End Try

    End Sub

#End Region

#Region "SBF: Manual Scroll"
    ''' <summary>
    ''' Moves the control down 13 pixels per call until its top reaches 0. Example: Y -26 goes to
    ''' -13, then to 0; at Y 0, iY is -13, which meets the guard, so it stops.
    ''' </summary>
    Private Sub Scroll_Up(ByVal xControl As Control)
        On Error GoTo EndSub
        Dim iY As Integer
        With xControl
            iY = .Location.Y - 13
            If iY >= -13 Then GoTo EndSub
            .Location = New Point(.Location.X, .Location.Y + 13)
        End With
EndSub:
    End Sub

    ''' <summary>
    ''' Moves the control up 13 pixels while its bottom edge is below 25. Example: with height 60
    ''' and starting Y 0, it goes to -13, -26, -39; at -39 the bottom is 21, so it stops.
    ''' </summary>
    Private Sub Scroll_Dw(ByVal xControl As Control)
        On Error GoTo EndSub
        With xControl
            If .Location.Y + .Height <= 25 Then GoTo EndSub
            .Location = New Point(.Location.X, .Location.Y - 13)
        End With
EndSub:
    End Sub

    ''' <summary>
    ''' Each tick makes one 13-pixel step on the ingredient list. Nav_Dir 0 scrolls up, 1 scrolls
    ''' down, and any other value does nothing.
    ''' </summary>
    Private Sub Nav_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nav_Timer.Tick
        If Nav_Dir = 0 Then
            Scroll_Up(SPC_Cooking_IngredLST)
        ElseIf Nav_Dir = 1 Then
            Scroll_Dw(SPC_Cooking_IngredLST)
        End If
    End Sub

#End Region

#Region "SBF: Selection Bar"

    Private Sub SPC_Cooking_SelectionMenu_Popup() Handles SPC_Cooking_SelectionMenu.Popup
        Try
            With SPC_Cooking_BackMI
                ' Stage 0 leaves the back item's text as it was.
                Select Case SPC_Cooking_Stage
                    Case 0 'Just have no BackMI to choose from
                    Case 1 : .Text = "Recipe Details"
                    Case 2 : .Text = "Ingredient Selection"
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' With no Handles clause, this runs only for menu items attached to it with AddHandler. The
    ''' stage item leaves the cooking stage, and the back item calls SPC_Cooking_NextStage(True,
    ''' True). Resume Next ignores any errors.
    ''' </summary>
    Private Sub SPC_Cooking_SelectionMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If sender Is SPC_Cooking_StageMI Then
            Exit_SPC_Cooking(True)
        ElseIf sender Is SPC_Cooking_BackMI Then
            SPC_Cooking_NextStage(True, True)
        End If
    End Sub


#End Region
End Class
