' Shared helpers for the partial Cypher class. One shared Dialog instance is reconfigured and
' shown modally by WDialog_Show, PresetMode_Text and PresetMode, and the two preset functions
' return early while Dialog.OpenBool is set. Other helpers fill link strings for callers and write
' an advert address to the registry. They also count or thin out processes by name, fade images
' and convert them to and from PNG bytes, and load icons from an install folder or a resources
' assembly. The advert loader reads a pipe-delimited list from the web, or from an embedded
' fallback, into Dialog.AdvertOne_URL.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Net
Imports Microsoft.VisualBasic.FileIO
Imports System.Reflection

Partial Public Class Cypher

#Region "Codebase Extensions"
    ''' <summary>
    ''' Every caller reuses this one Dialog, so each show method overwrites the icon and text before
    ''' showing it, and anything it does not set keeps the value from the previous call.
    ''' </summary>
    Public Shared WDialog As New Dialog
    ''' <summary>
    ''' Mode 0 gives the warning icon and any other value gives the error icon. WDialog_Show leaves
    ''' Dialog.ModeSTR as the last call set it and returns whatever ShowDialog returns.
    ''' </summary>
    Public Shared Function WDialog_Show(ByVal Mode As Integer, ByVal Text As String) As DialogResult
        If Mode = 0 Then
            WDialog.MsgIconPIC.Image = SystemIcons.Warning.ToBitmap
        Else
            WDialog.MsgIconPIC.Image = SystemIcons.Error.ToBitmap
        End If
        WDialog.MsgLB.Text = Text
        Return WDialog.ShowDialog()
    End Function
    ''' <summary>
    ''' A string is filled only when the caller passes a non-Nothing variable ByRef, so omitting an
    ''' argument opts out of it. The product link is the website base plus the lower-cased product
    ''' name with dots removed plus ".htm", so a product named "My.App" gives "myapp.htm". Building
    ''' it also updates the shared product-link field.
    ''' </summary>
    Public Sub PelronorBTN_Variables(Optional ByRef WebsiteSTR As String = Nothing, Optional ByRef ProductSTR As String = Nothing, Optional ByRef TwitterSTR As String = Nothing, Optional ByRef FaceBkSTR As String = Nothing)
        On Error Resume Next
        If WebsiteSTR IsNot Nothing Then
            WebsiteSTR = PelronorBTN_Website
        End If
        If ProductSTR IsNot Nothing Then
            Dim ModProduct As String = Application.ProductName.ToLower
            If ModProduct.Contains(".") Then
                ModProduct = ModProduct.Replace(".", "")
            End If
            PelronorBTN_Product = PelronorBTN_Website & ModProduct & ".htm"
            ProductSTR = PelronorBTN_Product
        End If
        If TwitterSTR IsNot Nothing Then
            TwitterSTR = PelronorBTN_Twitter
        End If
        If FaceBkSTR IsNot Nothing Then
            FaceBkSTR = PelronorBTN_FaceBk
        End If
    End Sub
#Region "Dialogs"
    ''' <summary>
    ''' Mode chooses the wording. Modes 0 and 2 show Code unchanged, 1 shows "Deleting : " plus
    ''' Code, 3 shows "Error Code: #" plus Code, 4 asks about exiting, 5 asks to reset Code, and 14
    ''' shows the missing-documentation notice with its own icon and caption.
    ''' </summary>
    Public Shared Function PresetMode_Text(ByVal Code As String, ByVal Mode As Integer, Optional ByVal TextCode As String = Nothing) As DialogResult
        On Error Resume Next
        ' While OpenBool is set nothing is changed and the result is Nothing, which as a
        ' DialogResult is 0 (DialogResult.None).
        If Dialog.OpenBool Then Return Nothing
        ' Modes 0, 1, 4 and 5 share the warning icon and the "Confirmation" caption. For mode 3, a
        ' Code ending in "F" picks the "Fatal Error" caption instead of "Error".
        If Mode = 0 Or Mode = 1 Or Mode = 4 Or Mode = 5 Then
            WDialog.MsgIconPIC.Image = SystemIcons.Warning.ToBitmap
            Dialog.ModeSTR = "Confirmation"
        ElseIf Mode = 2 Then
            WDialog.MsgIconPIC.Image = SystemIcons.Information.ToBitmap
            Dialog.ModeSTR = "Dialog"
        ElseIf Mode = 3 And Not Code.EndsWith("F") Then
            WDialog.MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            Dialog.ModeSTR = "Error"
        ElseIf Mode = 3 And Code.EndsWith("F") Then
            WDialog.MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            Dialog.ModeSTR = "Fatal Error"
        End If
        
        If Mode = 0 Then
            WDialog.MsgLB.Text = Code
        ElseIf Mode = 4 Then
            WDialog.MsgLB.Text = "Are you sure you want to exit?"
        ElseIf Mode = 1 Then
            ' Code is widened before display, so mode 1 with "Config" shows "Deleting : Config
            ' Background" and with "ClockText" shows "Deleting : ClockText Color".
            If Code = "Full" Or Code = "Compact" Or Code = "Config" Then
                Code = Code & " Background"
            ElseIf Code.EndsWith("Description") Or Code.EndsWith("Exit") Or Code.EndsWith("NDates") Or Code.EndsWith("Text") Then
                Code = Code & " Color"
            End If
            WDialog.MsgLB.Text = "Deleting : " & Code
        ElseIf Mode = 2 Then
            WDialog.MsgLB.Text = Code
        ElseIf Mode = 3 Then
            WDialog.MsgLB.Text = "Error Code: #" & Code
            If TextCode <> Nothing Then
                WDialog.MsgLB.Text &= " - " & TextCode
            End If
        ElseIf Mode = 3 And Code.EndsWith("F") Then
            WDialog.MsgLB.Text = "Error Code: #" & Code
        ElseIf Mode = 5 Then
            WDialog.MsgLB.Text = "Are you sure you wish to reset " & Code & "?"
        ElseIf Mode = 14 Then
            With WDialog
                Dialog.ModeSTR = "Missing Documentation"
                .MsgIconPIC.Image = SystemIcons.Error.ToBitmap
                .MsgLB.Text = "Required Documentation Not Found." & vbNewLine & "Please Connect to the Internet to Install.        "
            End With
        End If
        ' OpenBool is checked again just before ShowDialog, so if it became set meanwhile the
        ' prepared text stays in place but is not shown.
        If Dialog.OpenBool Then Return Nothing
        Return WDialog.ShowDialog
    End Function


    ''' <summary>
    ''' Fixed-text variant keyed only by Mode, whose numbers match the Result enum. Modes 1, 4 and 8
    ''' get the warning icon, 2, 6, 7 and 9 the information icon, and 11 and 12 the error icon. Mode
    ''' 13 sets its own icon and caption, and mode 10 keeps whatever icon and caption are already
    ''' set.
    ''' </summary>
    Public Shared Function PresetMode(ByVal Mode As Integer) As DialogResult
        On Error Resume Next
        If Dialog.OpenBool Then Return Nothing
        If Mode = 1 Or Mode = 4 Or Mode = 8 Then
            WDialog.MsgIconPIC.Image = SystemIcons.Warning.ToBitmap
            Dialog.ModeSTR = "Confirmation"
        ElseIf Mode = 2 Or Mode = 6 Or Mode = 7 Or Mode = 9 Then
            WDialog.MsgIconPIC.Image = SystemIcons.Information.ToBitmap
            Dialog.ModeSTR = "Dialog"
        ElseIf Mode = 11 Or Mode = 12 Then
            WDialog.MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            Dialog.ModeSTR = "Error"
        End If
        ' Revert_Dialog runs for every mode except 13, before the mode-specific text, so button
        ' changes made below by mode 10 come after it. Mode 13 adds 15 pixels to OK_Button's
        ' current width without calling it first.
        If Mode <> 13 Then WDialog.Revert_Dialog()
        If Mode = 4 Then
            WDialog.MsgLB.Text = "Are you sure you want to exit?"
        ElseIf Mode = 10 Then
            WDialog.MsgLB.Text = "Would you like to minimize " & Application.ProductName & " to the tray or exit?"
            ' For mode 10 the OK button is relabelled "Minimize" and the Cancel button "Exit".
            WDialog.OK_Button.Text = "Minimize"
            WDialog.Cancel_Button.Text = "Exit"
        ElseIf Mode = 6 Then
            WDialog.MsgLB.Text = "Would you like to set the time?"
        ElseIf Mode = 7 Then
            Dim TimeServer As String = "time.nist.gov"
            WDialog.MsgLB.Text = "Synchronize local time with '" & TimeServer & "'?"
        ElseIf Mode = 8 Then
            WDialog.MsgLB.Text = "Restart required to activate."
        ElseIf Mode = 9 Then
            ' The shield overlay is added to the OK button only when UAC.VistaSecurity.IsAdmin is
            ' False.
            If Not UAC.VistaSecurity.IsAdmin Then
                UAC.VistaSecurity.AddShieldToButton(WDialog.OK_Button)
            End If
            WDialog.MsgLB.Text = "Do you wish to synchronize clock with time server?"
        ElseIf Mode = 11 Then
            WDialog.MsgLB.Text = "An Internet connection is required to access " & vbNewLine & "this feature."
        ElseIf Mode = 12 Then
            WDialog.MsgLB.Text = Application.ProductName & " is already running."
        ElseIf Mode = 13 Then
            Dialog.ModeSTR = "Documentation Error"
            WDialog.MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            WDialog.MsgLB.Text = "Required Documentation Not Found."
            WDialog.OK_Button.Text = "Install"
            WDialog.OK_Button.Width += 15
            UAC.VistaSecurity.AddUACShield(WDialog.OK_Button)
        End If

        Return WDialog.ShowDialog
    End Function
#End Region
#Region "Registry"
    ''' <summary>
    ''' Only "ClockED" has an address. It is stored as UTF-16 bytes, so Registry.SetValue writes a
    ''' binary value in that program's subkey under HKEY_CURRENT_USER. Any other name writes
    ''' nothing, and the function always returns Nothing.
    ''' </summary>
    Public Shared Function AdURL(ByVal Program As String)
        Dim AdURL_BS() As Byte = Nothing

        If Program = "ClockED" Then AdURL_BS = System.Text.Encoding.Unicode.GetBytes("http://www.vendor.example/wh/clocked.exml")
        If AdURL_BS IsNot Nothing Then Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Pelronor\" & Program, "AdURL", AdURL_BS)

        Return Nothing
    End Function

#End Region
    Public Const PelronorBTN_OffLNK_CL As String = "http://www.vendor.example/clocked.htm"
    Public Const PelronorBTN_OffLNK_LA As String = "http://www.vendor.example/launcher.htm"
    Public Const PelronorBTN_OffLNK_MA As String = "http://www.vendor.example/milestone_archiver.htm"
    Public Const PelronorBTN_OffLNK_SI As String = "http://www.vendor.example/sight.htm"
    Public Const PelronorBTN_OffLNK_UC As String = "http://www.vendor.example/unit_converter.htm"
    Public Const PelronorBTN_OffLNK_VC As String = "http://www.vendor.example/vflash_card.htm"
    Public Const PelronorBTN_OffLNK_WS As String = "http://www.vendor.example/wallpaper_switcher.htm"
    Public Const PelronorBTN_OffLNK_Starter As String = "http://www.vendor.example/vendor_starter.htm"
    Public Const PelronorBTN_OffLNK As String = "http://www.vendor.example/"
    Public Const PelronorBTN_FacLNK As String = "http://www.facebook.com/pages/Vendor/100000000000000"
    Public Const PelronorBTN_TwiLNK As String = "http://www.twitter.com/vendor_online"
#End Region

    ''' <summary>
    ''' GetUpperBound(0) + 1 is the number of matching processes, and the implicit conversion to
    ''' Boolean turns 0 into False and any other count into True. An exception from the lookup also
    ''' gives False.
    ''' </summary>
    Public Shared Function ProcessesRunning(ByVal ProcessName As String) As Boolean
        Try

            Return (System.Diagnostics.Process.GetProcessesByName(ProcessName).GetUpperBound(0) + 1)

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stays Nothing until PelronorBTN_Variables is asked for a product link.
    ''' </summary>
    Public Shared PelronorBTN_Product As String = Nothing
    Public Shared ReadOnly PelronorBTN_Website As String = "http://www.vendor.example/"
    Public Shared ReadOnly PelronorBTN_Twitter As String = "http://www.twitter.com/vendor_online"
    Public Shared ReadOnly PelronorBTN_FaceBk As String = "http://www.facebook.com/pages/Vendor/100000000000000"

#Region "Help Functions"
    ''' <summary>
    ''' Matrix33 is the alpha scale of an otherwise identity colour matrix, so only transparency
    ''' changes. For example, imgOpac 0.5 turns a pixel with alpha 255 into about 128. The result is
    ''' a new bitmap of the same size, and the source image is left as it was.
    ''' </summary>
    Public Shared Function SetImageOpacity(ByVal imgPic As Image, ByVal imgOpac As Double) As Image
        Dim bmp As New Bitmap(imgPic.Width, imgPic.Height) 'Initialize a new instance of the bitmap
        Dim imgGraphics As Graphics = Graphics.FromImage(bmp) 'Initialize a new instance of the graphics class from the bitmap

        Dim colormatrix As New System.Drawing.Imaging.ColorMatrix 'Initialize a new instance of the color matrix
        Dim imgAttribute As New System.Drawing.Imaging.ImageAttributes 'Initialize a new instance of the image attributes

        colormatrix.Matrix33 = imgOpac 'Apply the given opacity to the color matrix
        imgAttribute.SetColorMatrix(colormatrix, Imaging.ColorMatrixFlag.[Default], Imaging.ColorAdjustType.Bitmap) 'Set the given color matrix

        imgGraphics.DrawImage(imgPic, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, imgPic.Width, imgPic.Height, GraphicsUnit.Pixel, imgAttribute) 'Set the image opacity of the image using the given color matrix
        imgGraphics.Dispose() 'Dispose the instance of the graphics class
        imgAttribute.Dispose() 'Dispose the instance of the image attributes
        Return bmp 'Return the changed bitmap and image
    End Function

    ''' <summary>
    ''' The image is encoded as PNG in memory, then the stream is rewound and copied whole. The
    ''' array bound Length - 1 is a VB upper bound, so the array holds exactly Length bytes.
    ''' </summary>
    Public Shared Function GetByteArrayFromImage(ByVal img As Bitmap) As Byte()
        Dim mstream As New MemoryStream
        img.Save(mstream, Imaging.ImageFormat.Png)
        Dim arrImage(mstream.Length - 1) As Byte
        mstream.Seek(0, SeekOrigin.Begin)
        mstream.Read(arrImage, 0, mstream.Length)
        Return arrImage
    End Function
    ''' <summary>
    ''' The MemoryStream is not closed because Image.FromStream needs its stream for as long as the
    ''' image is used. The returned Image is converted to Bitmap implicitly.
    ''' </summary>
    Public Shared Function GetImageFromByteArray(ByVal bytes As Byte()) As Bitmap
        Dim tstream As New MemoryStream(bytes)
        Return Image.FromStream(tstream)
    End Function
#End Region

#Region "Collect Adverts"
    ''' <summary>
    ''' When a network is reported available, the advert list is downloaded. Otherwise, or when any
    ''' download step throws, it is read from a resource embedded in the running executable.
    ''' Dialog.DI_Delegate is started asynchronously both before and after loading.
    ''' </summary>
    Public Shared Function Fetch_AdvertOne(Optional ByVal ApplicationSTR As String = "gen") As String
        'Fetch Advert
        On Error Resume Next
        Dialog.DI_Delegate.BeginInvoke(Nothing, Nothing)
        Dim strReturnVal As String = Nothing

        Dim AdvertStream As Stream = Nothing

        If My.Computer.Network.IsAvailable Then
            ' From here on any error jumps into the offline branch, so a failed download still
            ' ends with a stream from the embedded resource.
            On Error GoTo Offline_Service
            Dim strFileName As String = Application.ProductName.ToLower & "_" & Application.ProductVersion.Replace(".", "") & "_en_gen.adr"
            Dim strLocale As String = System.Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName.ToLower
            Dim strCountry As String = System.Globalization.RegionInfo.CurrentRegion.ThreeLetterWindowsRegionName.ToLower
            Dim strApplication As String = Application.ProductName.ToLower.Replace(".", "")
            Dim strVersion As String = 1000

            Dim strDownloadPayloadUri As String = PelronorBTN_Website & "wh/" & strApplication & "/" & strVersion & "/" & strFileName
            Dim clWebClientControl As New WebClient
            ' The whole response is read into memory, so the parsing below works the same way on
            ' both branches.
            AdvertStream = New MemoryStream(clWebClientControl.DownloadData(strDownloadPayloadUri))

            clWebClientControl.Dispose()

        Else
Offline_Service:
            Dim asm As Assembly = System.Reflection.Assembly.LoadFrom(Application.ExecutablePath)
            ' GetManifestResourceStream returns Nothing when no resource has this name.
            AdvertStream = asm.GetManifestResourceStream(Application.ProductName & ".offline_adverts.txt")

        End If

        Dim AdvertReader As New StreamReader(AdvertStream)

        Dim currentRow As String()
        Dim delim As String = "|"

        ' TextFieldParser splits each line on "|". Each row overwrites Dialog.AdvertOne_URL, so
        ' after the loop it holds the fields of the last row read.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(AdvertReader)
            MyReader.SetDelimiters(delim)

            While Not MyReader.EndOfData

                currentRow = MyReader.ReadFields()
                Dialog.AdvertOne_URL = currentRow
            End While
        End Using

        Dialog.DI_Delegate.BeginInvoke(Nothing, Nothing)
    End Function
#End Region

    ''' <summary>
    ''' Processes are counted in the order GetProcessesByName lists them, and only the first one is
    ''' left alone. Every later one is asked to close its main window when Kill is False, or
    ''' terminated otherwise. An error on one process skips only that step.
    ''' </summary>
    Public Shared Sub SingleInstance(ByVal ProcName As String, Optional ByVal Kill As Boolean = True)
        On Error Resume Next
        ' Nothing for an Integer is 0, so the count starts at zero.
        Dim intInstance As Integer = Nothing
        For Each cProc As Process In Process.GetProcessesByName(ProcName)
            intInstance += 1
            If intInstance > 1 Then
                If Kill = False Then
                    cProc.CloseMainWindow()
                Else
                    cProc.Kill()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The core folder path comes from the local-machine registry, with a default used when the
    ''' value is missing. The icon is loaded from Icon + ".ico" in that folder's Resources directory
    ''' when the file exists. Otherwise it is read by reflection as a property named Icon of the
    ''' resources class in that folder's Cypher.dll. Any failure returns the named DefaultIco from
    ''' this assembly's resources, or Nothing when DefaultIco is not given.
    ''' </summary>
    Public Shared Function GetIcon(ByVal Icon As String, Optional ByVal DefaultIco As String = Nothing) As System.Drawing.Icon
        On Error GoTo MF_ICON_FAILED
        Dim MfInstallSTR As String = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "InstallSTR", "C:\Program Files\Pelronor\")
        Dim MfAppSTR As String = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "CoreSTR", "C:\Program Files\Pelronor\Launcher\")
        Dim retValue As System.Drawing.Icon = Nothing
        If FileIO.FileSystem.FileExists(MfAppSTR & "\Resources\" & Icon & ".ico") Then
            retValue = System.Drawing.Icon.ExtractAssociatedIcon(MfAppSTR & "Resources\" & Icon & ".ico")
        Else
            Dim ThisAsm As Assembly = [Assembly].LoadFrom(MfAppSTR & "Cypher.dll")
            Dim MF_Type As Type = ThisAsm.GetType("Cypher.My.Resources.Resources")
            ' For a Shared property the empty-string target is ignored. A property name that does
            ' not exist throws, which jumps to MF_ICON_FAILED.
            retValue = MF_Type.InvokeMember(Icon, Reflection.BindingFlags.GetProperty, Nothing, "", Nothing)
        End If
        Return retValue
MF_ICON_FAILED:
        ' ResourceManager.GetObject returns Nothing for an unknown name, and any object it finds
        ' is converted to Icon implicitly.
        Return If(DefaultIco Is Nothing, Nothing, My.Resources.ResourceManager.GetObject(DefaultIco))

    End Function

End Class
