' Shows a modal message box whose icon, caption suffix, message and button captions are set from a
' DialogMode value before ShowDialog, and it rotates advert images in a picture box beside the
' message. The preset methods store the caption suffix in ModeSTR, and the Load handler later
' reads it to build the caption, so a preset method must run before the form loads. Load then
' sizes the form to the message text. One advert path uses the instance AdCycle timer, which reads
' image bytes and URLs from an Adverts dataset. The other uses shared one-second timers that cycle
' slots 1 to 10 through shared image dictionaries, which Webware11_DownloadImages_Task fills from
' the network or from embedded resources. FormClosed undoes the per-show changes so that the same
' instance can be shown again.
Option Explicit On

Imports Cypher.UAC
Imports Cypher.Cypher
Imports Cypher_Module
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Reflection

Partial Public Class dialog
    ''' <summary>
    ''' Error code that ErrorMD places in front of its fixed fatal-error message. Callers set it
    ''' before they use Error_Mode through Webware.
    ''' </summary>
    Public Shared ErrorCD As String = Nothing
    ''' <summary>
    ''' Read once from the per-user shell folders key when the type initialises. AdCycle_Enable
    ''' builds its advert file paths from it. Registry.GetValue returns Nothing if the key is
    ''' absent.
    ''' </summary>
    Public Shared AppDataSTR As Object = Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "AppData", Nothing)
    ''' <summary>
    ''' Per-instance AppData path from the volatile environment key. The advert tick handlers use it
    ''' to locate the XML file they reload into the dataset.
    ''' </summary>
    Public AppData As Object = Registry.GetValue("HKEY_CURRENT_USER\Volatile Environment", "APPDATA", Nothing)
    Public Shared RegSTR As Object = "HKEY_CURRENT_USER\Software\Pelronor\" & Application.ProductName
    ''' <summary>
    ''' Load sets this to the running product name. It becomes the form caption and part of the
    ''' advert folder path used by AdCycle_Enable.
    ''' </summary>
    Public Shared Program As Object = Nothing
    ''' <summary>
    ''' Caption suffix. Load appends it after " - ", so it must be set before ShowDialog runs Load.
    ''' </summary>
    Public Shared ModeSTR As String = Nothing
    Public Shared CustObject As String = Nothing
    Public Shared DelCustCD As String = Nothing
    Public Shared MsgTXT As String = Nothing
    ''' <summary>
    ''' Point size chosen by DelCust_SubMD and SynchTimeMD: 8.5 for long text, otherwise 9.
    ''' </summary>
    Public FTSize As Single = 10
    Public Shared LearnMoreURL As Object = "http://www.vendor.example/webwarehybrid.htm"

    Public Shared WithEvents xCypher_Label As New Cypher_Label, xCypher_Image As New Cypher_Image
    ''' <summary>
    ''' Set True at the start of Load and False in FormClosed. A second Load while the dialog is
    ''' already open exits at once, so the sizing and advert setup run only once per show.
    ''' </summary>
    Public Shared OpenBool As Boolean = False
    Public Sight(15, 3) As Image
    ''' <summary>
    ''' Picks the advert number 1 to 15 that AdCycle_Enable loads from disk.
    ''' </summary>
    Public AdSpace As New Random
    ''' <summary>
    ''' AdInterval counts AdCycle ticks. AdCycle_Tick swaps the image only when the count reaches
    ''' 10, then resets it to 0.
    ''' </summary>
    Public AdSpaceValue As Integer = 0, AdInterval As Integer = 1
    ''' <summary>
    ''' One reusable buffer for GetByteArrayFromImage. It is truncated before each use rather than
    ''' reallocated.
    ''' </summary>
    Private ms As New IO.MemoryStream
    Private Adurl As String = Nothing, co As Imaging.ImageFormat
    ''' <summary>
    ''' xDS holds the WBinary advert rows read by AdCycle_Tick. generator picks the first advert
    ''' slot.
    ''' </summary>
    Private xDS As New Adverts, generator As New Random
    ''' <summary>
    ''' Current advert slot 1 to 15 for AdCycle_Tick. A value of 0 means no slot has been chosen
    ''' yet, so the next swap starts at a random slot.
    ''' </summary>
    Private AdVal As Integer = 0

#Region "EHF - Custom Synchronized procedure between Installer and Cypher"
    ''' <summary>
    ''' Image caches keyed by slot number 1 to 10. WebwareAd and WH11_1 both read Advert_One, so a
    ''' slot shows the same image in both. WH11_2 reads Advert_Spec_1.
    ''' </summary>
    Public Shared Advert_One As New Dictionary(Of Integer, Image)
    Public Shared Advert_Two As New Dictionary(Of Integer, Image)
    Public Shared Advert_Spec_1 As New Dictionary(Of Integer, Image)
    Public Shared Advert_OneR As New Random
    Public Shared Advert_TwoR As New Random
    Public Shared WH11_1_R As New Random
    Public Shared wh11_2_R As New Random
    ''' <summary>
    ''' Advert_OneTMR and the WH11 timers tick every 1000 ms. Each of them changes its image once
    ''' every 10 ticks, so a new image appears every 10 seconds.
    ''' </summary>
    Public Shared WithEvents Advert_OneTMR As New Timer With {.Interval = 1000}
    Public Shared WithEvents Advert_TwoTMR As New Timer
    Public Shared WithEvents WH11_1_TMR As New Timer With {.Interval = 1000}
    Public Shared WithEvents WH11_2_TMR As New Timer With {.Interval = 1000}
    ''' <summary>
    ''' Tick counters that run from 1 to 10. The tick handlers prefetch the next slot when the
    ''' counter is 3 and show it when the counter is 10.
    ''' </summary>
    Public Shared Advert_OneTIC As Integer = 0
    Public Shared Advert_TwoTIC As Integer = 0
    Public Shared WH11_1_TIC As Integer = 0
    Public Shared WH11_2_TIC As Integer = 0
    ''' <summary>
    ''' The slot being shown by each rotation.
    ''' </summary>
    Public Shared Advert_OneVal As Integer = 0
    Public Shared Advert_TwoVal As Integer = 0
    Public Shared WH11_1_Val As Integer = 0
    Public Shared WH11_2_Val As Integer = 0
    ''' <summary>
    ''' The slot that each rotation will show next. The tick at counter 3 sets it to the current
    ''' slot plus 1, wrapping from 10 to 1.
    ''' </summary>
    Public Shared Advert_OneVal_Next As Integer = 0
    Public Shared WH11_1_Val_Next As Integer = 0
    Public Shared WH11_2_Val_Next As Integer = 0
    ''' <summary>
    ''' Click targets for the rotating adverts. Slot n uses index n - 1, so slots 1 to 10 map to
    ''' indices 0 to 9.
    ''' </summary>
    Public Shared AdvertOne_URL(10) As String
    Public Shared AdvertTwo_URL(10) As String
    ''' <summary>
    ''' Call counter for Advert_OneTMR_TickDEF. Its inner block runs only on the call where the
    ''' counter equals 5.
    ''' </summary>
    Public Shared Advert_OneEL As Integer = 0
    Public Shared Advert_TwoEl As Integer = 0
    ''' <summary>
    ''' Delegates for the download routines. Calling BeginInvoke on them runs the download on a
    ''' thread-pool thread, so the timer tick does not wait for the network.
    ''' </summary>
    Public Shared DI_Delegate As New Webware11_DownloadImages_Delegate(AddressOf Webware11_DownloadImages_Task)
    Public Shared WH11_1_DI_Delegate As New WH11_1_DownloadImages_Delegate(AddressOf WH11_1_DownloadImages_Task)
    ''' <summary>
    ''' Both start disabled. WH11_1_Settings and WH11_2_Settings enable them, and the download
    ''' fallback checks Enabled before it loads a slot from resources.
    ''' </summary>
    Public Shared WithEvents WH11_1 As New Cypher_Image With {.Enabled = False}
    Public Shared WithEvents WH11_2 As New Cypher_Image With {.Enabled = False}
#End Region

    ''' <summary>
    ''' Webware handles only modes 0 to 3. PresetMode and PresetMode_Text each handle their own
    ''' subset, and a mode outside a method's branches only gets a caption and ShowDialog.
    ''' </summary>
    Public Enum DialogMode
        Confirm_Mode = 0
        Del_Custom_Mode = 1
        Dialog_Mode = 2
        Error_Mode = 3
        Exit_Mode = 4
        Reset_Mode = 5
        SetTime_Mode = 6
        SyncTime_Mode = 7
        Theme_Mode = 8
        UAC_ConfirmSync_mode = 9
        MinExit_Mode = 10
        Internet_Connection_Mode = 11
        SingleInstance_Mode = 12
        Install_EHF_Mode = 13
        No_Internet_EHF_Mode = 14
    End Enum

    ''' <summary>
    ''' Encodes a bitmap into a new byte array in the format co, using the shared ms buffer.
    ''' </summary>
    Public Function GetByteArrayFromImage(
                                          ByVal img As Bitmap) As Byte()
        ' Truncating the buffer drops the bytes of the previous image, so a shorter image does not
        ' leave old trailing data behind.
        ms.SetLength(0)
        img.Save(ms, co)
        ' VB array bounds are upper indices, so Length - 1 gives exactly Length elements. For
        ' example, a 1234-byte encoding gives indices 0 to 1233.
        Dim ImageBytes(CInt(ms.Length - 1)) As Byte
        ' Save leaves the stream position at the end. Without rewinding, Read would copy zero
        ' bytes.
        ms.Seek(0, IO.SeekOrigin.Begin)
        ms.Read(ImageBytes, 0, CInt(ms.Length))
        Return ImageBytes
    End Function

    ''' <summary>
    ''' Sets the caption suffix to Caption, applies the icon and text helper for the mode, then
    ''' shows the form modally and returns the button result. Text is shown only in Confirm and
    ''' Dialog modes. Delete uses the shared CustObject and Error uses ErrorCD.
    ''' </summary>
    Public Overloads Function Webware(ByVal Text As String, ByVal Caption As String, _
                         ByVal Mode As DialogMode) As DialogResult
        ModeSTR = Caption
        If Mode = DialogMode.Confirm_Mode Then
            ConfirmationMD()
            MsgLB.Text = Text
        ElseIf Mode = DialogMode.Del_Custom_Mode Then
            DelCust_SubMD()
        ElseIf Mode = DialogMode.Dialog_Mode Then
            ' DialogMD runs before the message is assigned, so its two-space prefix goes onto the
            ' old label text, which the next line then replaces.
            DialogMD()
            MsgLB.Text = Text
        ElseIf Mode = DialogMode.Error_Mode Then
            ErrorMD()
        End If
        Return ShowDialog()
    End Function

    ''' <summary>
    ''' Maps a mode with a built-in message to an icon and caption suffix, then to a fixed message
    ''' and button captions. On Error Resume Next means a failing step is skipped and the dialog is
    ''' still shown.
    ''' </summary>
    Public Overloads Function PresetMode(ByVal Mode As DialogMode) As DialogResult
        On Error Resume Next
        ' In VB the Or operands here are separate equality tests, so any one of the listed modes
        ' selects the warning icon and the "Confirmation" suffix.
        If Mode = DialogMode.Del_Custom_Mode Or _
            Mode = DialogMode.Exit_Mode Or _
            Mode = DialogMode.MinExit_Mode Or _
                    Mode = DialogMode.Theme_Mode Then
            MsgIconPIC.Image = SystemIcons.Warning.ToBitmap
            ModeSTR = "Confirmation"
        ElseIf Mode = DialogMode.Dialog_Mode Or _
                     Mode = DialogMode.SetTime_Mode Or _
                     Mode = DialogMode.SyncTime_Mode Or _
                     Mode = DialogMode.UAC_ConfirmSync_mode Then
            MsgIconPIC.Image = SystemIcons.Information.ToBitmap
            ModeSTR = "Dialog"
        ElseIf Mode = DialogMode.Internet_Connection_Mode Or _
                Mode = DialogMode.SingleInstance_Mode Then
            MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            ModeSTR = "Error"
        End If
        If Mode = DialogMode.Exit_Mode Then
            MsgLB.Text = "Are you sure you want to exit?"
        ElseIf Mode = DialogMode.MinExit_Mode Then
            MsgLB.Text = "Would you like to minimize " & Application.ProductName & " to the tray or exit?"
            OK_Button.Text = "Minimize"
            Cancel_Button.Text = "Exit"
        ElseIf Mode = DialogMode.SetTime_Mode Then
            MsgLB.Text = "Would you like to set the time?"
        ElseIf Mode = DialogMode.UAC_ConfirmSync_mode Then
            ' The shield goes on OK only when the process lacks admin rights. Install_EHF_Mode
            ' below adds a shield with no such check.
            If VistaSecurity.IsAdmin = False Then
                VistaSecurity.AddShieldToButton(OK_Button)
            End If
            MsgLB.Text = "Do you wish to synchronize clock with time server?"
        ElseIf Mode = DialogMode.SyncTime_Mode Then
            Dim TimeServer As String = "time.nist.gov"
            MsgLB.Text = "Synchronize local time with '" & TimeServer & "'?"
        ElseIf Mode = DialogMode.Theme_Mode Then
            MsgLB.Text = "Restart required to activate."
        ElseIf Mode = DialogMode.Internet_Connection_Mode Then
            MsgLB.Text = "Internet connection required."
        ElseIf Mode = DialogMode.SingleInstance_Mode Then
            MsgLB.Text = Application.ProductName & " is already running."
        ElseIf Mode = DialogMode.Install_EHF_Mode Then
            ' This mode is in none of the grouping branches above, so its suffix and icon are set
            ' here.
            ModeSTR = "Documentation Error"
            MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            MsgLB.Text = "Required Documentation Not Found."
            OK_Button.Text = "Install"
            VistaSecurity.AddUACShield(OK_Button)
        End If
        Return ShowDialog()
    End Function

    ''' <summary>
    ''' Like PresetMode, but Code supplies the variable part of the message: the message itself, an
    ''' error code, a custom item name or a reset target. TextCode is an optional detail appended to
    ''' error messages.
    ''' </summary>
    Public Overloads Function PresetMode_Text(ByVal Code As String, _
                                              ByVal Mode As DialogMode, _
                                              Optional ByVal TextCode As String = Nothing) As DialogResult
        On Error Resume Next
        If Mode = DialogMode.Confirm_Mode Or _
            Mode = DialogMode.Del_Custom_Mode Or _
            Mode = DialogMode.Exit_Mode Or _
            Mode = DialogMode.Reset_Mode Then
            MsgIconPIC.Image = SystemIcons.Warning.ToBitmap
            ModeSTR = "Confirmation"
        ElseIf Mode = DialogMode.Dialog_Mode Then
            MsgIconPIC.Image = SystemIcons.Information.ToBitmap
            ModeSTR = "Dialog"
        ElseIf Mode = DialogMode.Error_Mode And Not Code.EndsWith("F") Then
            MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            ModeSTR = "Error"
        ElseIf Mode = DialogMode.Error_Mode And Code.EndsWith("F") Then
            MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            ModeSTR = "Fatal Error"
        End If

        If Mode = DialogMode.Confirm_Mode Then
            MsgLB.Text = Code
        ElseIf Mode = DialogMode.Exit_Mode Then
            MsgLB.Text = "Are you sure you want to exit?"
        ElseIf Mode = DialogMode.Del_Custom_Mode Then
            ' The ElseIf adds at most one suffix. For example, "Full" becomes "Full Background",
            ' "NDates" becomes "NDates Color", and any other name is shown unchanged.
            If Code = "Full" Or Code = "Compact" Or Code = "Config" Then
                Code = Code & " Background"
            ElseIf Code.EndsWith("Description") Or Code.EndsWith("Exit") Or _
                    Code.EndsWith("NDates") Or Code.EndsWith("Text") Then
                Code = Code & " Color"
            End If
            MsgLB.Text = "Deleting : " & Code
        ElseIf Mode = DialogMode.Dialog_Mode Then
            MsgLB.Text = Code
        ElseIf Mode = DialogMode.Error_Mode Then
            MsgLB.Text = "Error Code: #" & Code
            ' VB string comparison treats Nothing as an empty string, so an empty TextCode is also
            ' left out. Code "104F" with TextCode "Disk" shows "Error Code: #104F - Disk".
            If TextCode <> Nothing Then
                MsgLB.Text &= " - " & TextCode
            End If
        ElseIf Mode = DialogMode.Error_Mode And Code.EndsWith("F") Then
            MsgLB.Text = "Error Code: #" & Code
        ElseIf Mode = DialogMode.Reset_Mode Then
            MsgLB.Text = "Are you sure you wish to reset " & Code & "?"
        ElseIf Mode = DialogMode.No_Internet_EHF_Mode Then
            ' No_Internet_EHF_Mode is not matched in the first chain, so its suffix and icon are
            ' set here along with the two-line message.
            ModeSTR = "Missing Documentation"
            MsgIconPIC.Image = SystemIcons.Error.ToBitmap
            MsgLB.Text = "Required Documentation for " & Code & " Cannot be Found." & vbNewLine & _
                            "An Internet Connection is Required for the Download."
        End If

        Return ShowDialog()
    End Function

    ''' <summary>
    ''' Appends " - Error" to the form text and shows the shared ErrorCD inside a fixed fatal-error
    ''' prompt.
    ''' </summary>
    Public Sub ErrorMD()
        Text &= " - Error"
        MsgIconPIC.Image = SystemIcons.Error.ToBitmap
        MsgLB.Text = "Error Code: " & ErrorCD & " A fatal error occurred. Send bug report?"
    End Sub

    ''' <summary>
    ''' Builds the delete message from the shared CustObject and changes that field in place.
    ''' "Config" becomes "Config Background" and "Text" becomes "Text Color".
    ''' </summary>
    Public Sub DelCust_SubMD()
        If CustObject = "Full" Or CustObject = "Compact" Or CustObject = "Config" Then
            CustObject &= " Background"
        End If
        If CustObject.EndsWith("Description") Or CustObject.EndsWith("Exit") Or CustObject.EndsWith("NDates") Or CustObject.EndsWith("Text") Then
            CustObject &= " Color"
        End If
        DelCustCD = "Deleting : " & CustObject
        ' The length tested is the label's current text, since DelCustCD is assigned only
        ' afterwards. Forty or more characters selects 8.5 pt.
        If MsgLB.Text.Length >= 40 Then
            FTSize = 8.5
        Else
            FTSize = 9
        End If
        ' A new Font is needed because Font size cannot be changed in place. It keeps the label's
        ' family name and sets size and style.
        Dim f As New Font(MsgLB.Font.Name, FTSize, FontStyle.Regular, GraphicsUnit.Point)
        With MsgLB
            .Font = f
            .Text = DelCustCD
        End With
    End Sub

    Public Sub DialogMD()
        Text &= " - Dialog"
        MsgIconPIC.Image = SystemIcons.Information.ToBitmap
        MsgLB.Text = "  " & MsgLB.Text
    End Sub

    ''' <summary>
    ''' Uses the Dialog setup, then shows a sync prompt naming the fixed time server.
    ''' </summary>
    Public Sub SynchTimeMD()
        DialogMD()
        Dim TimeServer As String = "time.nist.gov"
        ' The server name has 13 characters, so the 20-character test always picks 9 pt here.
        If TimeServer.Length >= 20 Then
            FTSize = 8.5
        Else
            FTSize = 9
        End If
        Dim f As New Font(MsgLB.Font.Name, FTSize, FontStyle.Regular, GraphicsUnit.Point)
        With MsgLB
            .Font = f
            .Text = "   Synchronize with '" & TimeServer & "'?"
        End With
    End Sub

    Public Sub ConfirmationMD()
        MsgIconPIC.Image = SystemIcons.Warning.ToBitmap
    End Sub

    Public Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Resets both buttons to the default captions and the same 63x23 and 62x23 sizes that
    ''' FormClosed uses. Any error is shown in a message box instead of being thrown.
    ''' </summary>
    Protected Friend Sub Revert_Dialog()
        Try
            OK_Button.FlatStyle = FlatStyle.Flat
            OK_Button.FlatStyle = FlatStyle.System
            OK_Button.Text = "OK"
            OK_Button.Size = New Size(63, 23)
            Cancel_Button.Text = "Cancel"
            Cancel_Button.Size = New Size(62, 23)
        Catch ex As Exception
            MsgBox(ErrorToString)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes the per-show changes so the instance can be shown again. Clearing OpenBool lets the
    ''' next Load run its setup.
    ''' </summary>
    Private Sub dialog_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        OpenBool = False
        SetVisibleCore(False)
        MsgTXT = Nothing

        With MsgIconPIC
            .Image = Nothing
            ' Moves the icon and label back to their starting positions, since Load only resizes
            ' them.
            .Location = New Point(-1, 0)
        End With

        With MsgLB
            .Location = New Point(93, 0)
            .Text = Nothing
            .TextAlign = ContentAlignment.MiddleLeft
        End With

        ' Stops both advert paths and clears the current slot and click URL. Among the shared
        ' timers only Advert_OneTMR is stopped, so the WH11 rotations keep running.
        AdInterval = 0
        AdVal = 0
        Adurl = Nothing
        AdCycle.Enabled = False
        WebwareAd.Enabled = False
        WebwareAd.Visible = False

        OK_Button.Text = "OK"
        OK_Button.Size = New Size(63, 23)
        Cancel_Button.Text = "Cancel"
        Cancel_Button.Size = New Size(62, 23)
        Advert_OneTMR.Stop()
    End Sub

    ''' <summary>
    ''' Runs when ShowDialog first shows the form. It picks an advert path from the product name and
    ''' version, sets the caption from the product and ModeSTR, and sizes the form around the
    ''' message label.
    ''' </summary>
    Private Sub dialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        On Error Resume Next
#Region "EHF"
        If OpenBool = True Then
            Exit Sub
        End If
        OpenBool = True
        ' The form stays hidden while it is resized and is made visible at the end, so it first
        ' appears at its final size.
        Visible = False
        MsgIconPIC.Size = New Size(95, 68)
        MsgLB.Size = New Size(246, 70)
        MsgLB.MinimumSize = New Size(246, 70)
        ClientSize = New Size(339, 104)
#End Region

        If Application.ProductName = "Launcher" And Application.ProductVersion > "1.0.0.0" Or _
            Application.ProductName = "Wallpaper Switcher" And Application.ProductVersion > "1.1.0.0" Or _
                 Application.ProductName = "Unit Converter" And Application.ProductVersion > "1.0.0.0" Then
            AdCycle.Enabled = False
            WebwareAd.Visible = False
            WebwareAd.Enabled = False
        ElseIf Application.ProductName = "Sight" Then
            WebwareAd.Visible = True
            WebwareAd.Enabled = True
            Advert_OneTMR.Enabled = False
            ' Next(1, 11) returns 1 to 10. With the tick counter set to 10, the direct tick call
            ' shows that slot at once and wraps the counter to 1. Next is then advanced, so a
            ' start at 7 shows slot 7 and queues slot 8.
            Advert_OneVal = Advert_OneR.Next(1, 11)
            Advert_OneVal_Next = Advert_OneVal
            Fetch_AdvertOne("gen")
            Advert_OneTIC = 10
            Advert_OneTMR_Tick(Advert_OneTMR, New EventArgs())
            If Advert_OneVal_Next = 10 Then
                Advert_OneVal_Next = 1
            Else
                Advert_OneVal_Next += 1
            End If
            Advert_OneTMR.Enabled = True
            ' Replaces the dataset-driven MouseUp handler with the rotation click handler.
            ' Removing before adding prevents a second subscription when the form is shown again.
            RemoveHandler WebwareAd.MouseUp, AddressOf WebwareAd_MouseUp
            RemoveHandler WebwareAd.MouseClick, AddressOf Webware11_MouseClick
            AddHandler WebwareAd.MouseClick, AddressOf Webware11_MouseClick
        Else
            WebwareAd.Enabled = True
            WebwareAd.Visible = True
            ' Setting the counter to 10 and calling the tick handler directly makes the first
            ' advert appear immediately instead of after the timer's first cycle.
            AdInterval = 10
            AdCycle_Tick(sender, e)
            AdCycle.Enabled = True
        End If

#Region "Program Detection"
        ' Borrows the icon of the application's first open form.
        Icon = Application.OpenForms(0).Icon
        Program = Application.ProductName
        If Application.ProductName = "Wallpaper Switcher" Then
            If Application.ProductVersion > "1.1.0.0" Then
                If Registry.GetValue("HKEY_CURRENT_USER\Software\Pelronor\Wallpaper Switcher\Config", "Retro", 0) = 0 Then
                    Text = "WS " & Application.ProductVersion.Substring(0, 3)
                Else
                    Text = Application.ProductName
                End If
            End If
        Else
            Text = CStr(Program)
        End If
        Text &= " - " & ModeSTR
        ' A maximum width of 0 means no width limit, so PreferredSize wraps the text to at most
        ' 246 pixels high. The icon box is then matched to the label height.
        MsgLB.MaximumSize = New Size(0, 246)
        MsgLB.Size = MsgLB.PreferredSize
        MsgIconPIC.MaximumSize = New Size(95, 246)
        MsgIconPIC.Height = MsgLB.Height
        MaximumSize = New Size(339, 246)
        ' Labels taller than 68 pixels get 10 extra pixels. For example, a 90-pixel label becomes
        ' 100, and the icon follows it.
        If MsgLB.Height > 68 Then
            MsgLB.Height += 10
            MsgIconPIC.Height = MsgLB.Height
        End If
        ' Width is icon plus label. Height is label plus 4 plus the button layout panel, so a
        ' 50-pixel label gives 54 plus the panel height.
        ClientSize = New Size(MsgIconPIC.Width + MsgLB.Width, MsgLB.Height + 4 + WDialog_TabLayout.Height)
        MsgLB.MinimumSize = New Size(ClientSize.Width - MsgIconPIC.Width, MsgLB.Height)
#End Region
        Visible = True
    End Sub

#Region "Ad Displayer"
    ''' <summary>
    ''' Starts AdCycle with a random advert 1 to 15 loaded from the product's advert folder, trying
    ''' the PNG first and then the GIF. If neither file exists, the current image stays. Setting the
    ''' counter to 1 leaves a full cycle before AdCycle_Tick swaps the image. Errors are ignored.
    ''' </summary>
    Public Sub AdCycle_Enable()
        Try
            AdCycle.Enabled = True
            AdSpaceValue = AdSpace.Next(1, 16)
            If FileIO.FileSystem.FileExists(AppDataSTR & "\Pelronor\" & Program & "\Webware_Adverts\Ad_" & AdSpaceValue & ".png") Then
                WebwareAd.Image = Image.FromFile(AppDataSTR & "\Pelronor\" & Program & "\Webware_Adverts\Ad_" & AdSpaceValue & ".png")
            ElseIf FileIO.FileSystem.FileExists(AppDataSTR & "\Pelronor\" & Program & "\Webware_Adverts\Ad_" & AdSpaceValue & ".gif") Then
                WebwareAd.Image = Image.FromFile(AppDataSTR & "\Pelronor\" & Program & "\Webware_Adverts\Ad_" & AdSpaceValue & ".gif")
            End If
            AdInterval = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared click router for the picture boxes. A left click opens URL only when it is an
    ''' absolute http or https address, and a right click opens LearnMoreURL. CallerType is
    ''' late-bound, and its cursor shows AppStarting while the process launches.
    ''' </summary>
    Public Sub WebwareHybrid_GoTo_URL(ByVal CallerType As Object, ByVal URL As String, ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                If URL <> Nothing AndAlso IsWebUrl(URL) Then
                    CallerType.Cursor = Cursors.AppStarting
                    Process.Start(URL)
                    CallerType.Cursor = Cursors.Hand
                End If
            Catch ex As Exception

            End Try
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Try
                ' This parses as (LearnMoreURL = Nothing) = False, so the link opens only when
                ' LearnMoreURL is not empty.
                If LearnMoreURL = Nothing = False Then
                    CallerType.Cursor = Cursors.AppStarting
                    Process.Start(LearnMoreURL)
                    CallerType.Cursor = Cursors.Hand
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Counts ticks and swaps the advert on the tick that finds the counter at 10. After a swap the
    ''' counter restarts at 0, so the image changes every 11th tick.
    ''' </summary>
    Private Sub AdCycle_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AdCycle.Tick
        Try
            ' The first swap starts at a random slot, then slots advance in order and wrap from 15
            ' to 1. For example, 7 goes to 8 and 15 goes to 1.
            If AdInterval = 10 Then
                If AdVal = 0 Then
                    AdVal = generator.Next(1, 16)
                ElseIf AdVal = 15 Then
                    AdVal = 1
                Else
                    AdVal += 1
                End If
                Dim ImageBts As Byte() = Nothing
                ' For one product, the dataset is first reloaded from an XML file in the user's
                ' AppData folder.
                If Application.ProductName = "ClockED" Then
                    WDialog.xDS.ReadXml(AppData & "\Pelronor\ClockED\~052312ewwc", XmlReadMode.IgnoreSchema)
                End If
                If xDS.WBinary.Rows.Count > 0 Then
                    ' Slot n reads row n - 1 and column n, so the table needs at least AdVal rows.
                    ' If the lookup throws, the Catch leaves the counter at 10, and the next tick
                    ' tries the following slot.
                    Dim WB_Row As Adverts.WBinaryRow = CType(xDS.WBinary.Rows(AdVal - 1), Adverts.WBinaryRow)
                    ' A slot is used only when both its image and its URL are present. Otherwise
                    ' ImageBts stays Nothing, the picture is cleared, and Adurl keeps its previous
                    ' value.
                    If AdVal = 1 And WB_Row.Is_01AdvertNull = False And WB_Row.Is_01AdvertURLNull = False Then
                        ImageBts = WB_Row._01Advert
                        Adurl = WB_Row._01AdvertURL
                    ElseIf AdVal = 2 And WB_Row.Is_02AdvertNull = False And WB_Row.Is_02AdvertURLNull = False Then
                        ImageBts = WB_Row._02Advert
                        Adurl = WB_Row._02AdvertURL
                    ElseIf AdVal = 3 And WB_Row.Is_03AdvertNull = False And WB_Row.Is_03AdvertURLNull = False Then
                        ImageBts = WB_Row._03Advert
                        Adurl = WB_Row._03AdvertURL
                    ElseIf AdVal = 4 And WB_Row.Is_04AdvertNull = False And WB_Row.Is_04AdvertURLNull = False Then
                        ImageBts = WB_Row._04Advert
                        Adurl = WB_Row._04AdvertURL
                    ElseIf AdVal = 5 And WB_Row.Is_05AdvertNull = False And WB_Row.Is_05AdvertURLNull = False Then
                        ImageBts = WB_Row._05Advert
                        Adurl = WB_Row._05AdvertURL
                    ElseIf AdVal = 6 And WB_Row.Is_06AdvertNull = False And WB_Row.Is_06AdvertURLNull = False Then
                        ImageBts = WB_Row._06Advert
                        Adurl = WB_Row._06AdvertURL
                    ElseIf AdVal = 7 And WB_Row.Is_07AdvertNull = False And WB_Row.Is_07AdvertURLNull = False Then
                        ImageBts = WB_Row._07Advert
                        Adurl = WB_Row._07AdvertURL
                    ElseIf AdVal = 8 And WB_Row.Is_08AdvertNull = False And WB_Row.Is_08AdvertURLNull = False Then
                        ImageBts = WB_Row._08Advert
                        Adurl = WB_Row._08AdvertURL
                    ElseIf AdVal = 9 And WB_Row.Is_09AdvertNull = False And WB_Row.Is_09AdvertURLNull = False Then
                        ImageBts = WB_Row._09Advert
                        Adurl = WB_Row._09AdvertURL
                    ElseIf AdVal = 10 And WB_Row.Is_10AdvertNull = False And WB_Row.Is_10AdvertURLNull = False Then
                        ImageBts = WB_Row._10Advert
                        Adurl = WB_Row._10AdvertURL
                    ElseIf AdVal = 11 And WB_Row.Is_11AdvertNull = False And WB_Row.Is_11AdvertURLNull = False Then
                        ImageBts = WB_Row._11Advert
                        Adurl = WB_Row._11AdvertURL
                    ElseIf AdVal = 12 And WB_Row.Is_12AdvertNull = False And WB_Row.Is_12AdvertURLNull = False Then
                        ImageBts = WB_Row._12Advert
                        Adurl = WB_Row._12AdvertURL
                    ElseIf AdVal = 13 And WB_Row.Is_13AdvertNull = False And WB_Row.Is_13AdvertURLNull = False Then
                        ImageBts = WB_Row._13Advert
                        Adurl = WB_Row._13AdvertURL
                    ElseIf AdVal = 14 And WB_Row.Is_14AdvertNull = False And WB_Row.Is_14AdvertURLNull = False Then
                        ImageBts = WB_Row._14Advert
                        Adurl = WB_Row._14AdvertURL
                    ElseIf AdVal = 15 And WB_Row.Is_15AdvertNull = False And WB_Row.Is_15AdvertURLNull = False Then
                        ImageBts = WB_Row._15Advert
                        Adurl = WB_Row._15AdvertURL
                    End If
                End If
                WebwareAd.Image = GetImageFromByteArray(ImageBts)
                WebwareAd.SizeMode = PictureBoxSizeMode.CenterImage
                ImageBts = Nothing
                AdInterval = 0
            Else
                AdInterval += 1
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends clicks on the advert to the URL of the image currently shown.
    ''' </summary>
    Private Sub WebwareAd_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles WebwareAd.MouseUp
        WebwareHybrid_GoTo_URL(WebwareAd, Adurl, sender, e)
    End Sub

    ''' <summary>
    ''' Shared state for a second, dataset-driven advert picture. It follows the same counting
    ''' scheme as AdCycle but reads the WBinary1 table of WDialog's dataset.
    ''' </summary>
    Public Shared WithEvents NDate_WebwarePic As New Cypher_Image
    Public Shared WithEvents NDates_AdTimer As New Timer
    Public Shared Spec_AdSpace As New Random
    Public Shared Spec_AdSpaceValue As Integer = 0, Spec_AdInterval As Integer = 1
    Public Shared Spec_AdVal As Integer = 0
    Public Shared Spec_AdURL As String = Nothing
    Public Shared XDS2 As New Adverts
    ''' <summary>
    ''' Works like AdCycle_Tick with the shared Spec_ fields and the columns that end in 1. Slot n
    ''' reads row n - 1, the counter must reach 10 before a swap, and a missing image or URL clears
    ''' the picture while keeping the old Spec_AdURL.
    ''' </summary>
    Private Shared Sub Spec_AdCycle_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles NDates_AdTimer.Tick
        Try
            If Spec_AdInterval = 10 Then
                If Spec_AdVal = 0 Then
                    Spec_AdVal = Spec_AdSpace.Next(1, 16)
                ElseIf Spec_AdVal = 15 Then
                    Spec_AdVal = 1
                Else
                    Spec_AdVal += 1
                End If
                Dim ImageBts As Byte() = Nothing
                If Application.ProductName = "ClockED" Then
                    WDialog.xDS.ReadXml(WDialog.AppData & "\Pelronor\ClockED\~052312ewwc", XmlReadMode.IgnoreSchema)
                End If
                If WDialog.xDS.WBinary1.Rows.Count > 0 Then
                    Dim WB_Row As Adverts.WBinary1Row = CType(WDialog.xDS.WBinary1.Rows(Spec_AdVal - 1), Adverts.WBinary1Row)
                    If Spec_AdVal = 1 And WB_Row.Is_01AdvertURL1Null = False And WB_Row.Is_01Advert1Null = False Then
                        ImageBts = WB_Row._01Advert1
                        Spec_AdURL = WB_Row._01AdvertURL1
                    ElseIf Spec_AdVal = 2 And WB_Row.Is_02Advert1Null = False And WB_Row.Is_02AdvertURL1Null = False Then
                        ImageBts = WB_Row._02Advert1
                        Spec_AdURL = WB_Row._02AdvertURL1
                    ElseIf Spec_AdVal = 3 And WB_Row.Is_03Advert1Null = False And WB_Row.Is_03AdvertURL1Null = False Then
                        ImageBts = WB_Row._03Advert1
                        Spec_AdURL = WB_Row._03AdvertURL1
                    ElseIf Spec_AdVal = 4 And WB_Row.Is_04Advert1Null = False And WB_Row.Is_04AdvertURL1Null = False Then
                        ImageBts = WB_Row._04Advert1
                        Spec_AdURL = WB_Row._04AdvertURL1
                    ElseIf Spec_AdVal = 5 And WB_Row.Is_05Advert1Null = False And WB_Row.Is_05AdvertURL1Null = False Then
                        ImageBts = WB_Row._05Advert1
                        Spec_AdURL = WB_Row._05AdvertURL1
                    ElseIf Spec_AdVal = 6 And WB_Row.Is_06Advert1Null = False And WB_Row.Is_06AdvertURL1Null = False Then
                        ImageBts = WB_Row._06Advert1
                        Spec_AdURL = WB_Row._06AdvertURL1
                    ElseIf Spec_AdVal = 7 And WB_Row.Is_07Advert1Null = False And WB_Row.Is_07AdvertURL1Null = False Then
                        ImageBts = WB_Row._07Advert1
                        Spec_AdURL = WB_Row._07AdvertURL1
                    ElseIf Spec_AdVal = 8 And WB_Row.Is_08Advert1Null = False And WB_Row.Is_08AdvertURL1Null = False Then
                        ImageBts = WB_Row._08Advert1
                        Spec_AdURL = WB_Row._08AdvertURL1
                    ElseIf Spec_AdVal = 9 And WB_Row.Is_09Advert1Null = False And WB_Row.Is_09AdvertURL1Null = False Then
                        ImageBts = WB_Row._09Advert1
                        Spec_AdURL = WB_Row._09AdvertURL1
                    ElseIf Spec_AdVal = 10 And WB_Row.Is_10Advert1Null = False And WB_Row.Is_10AdvertURL1Null = False Then
                        ImageBts = WB_Row._10Advert1
                        Spec_AdURL = WB_Row._10AdvertURL1
                    ElseIf Spec_AdVal = 11 And WB_Row.Is_11Advert1Null = False And WB_Row.Is_11AdvertURL1Null = False Then
                        ImageBts = WB_Row._11Advert1
                        Spec_AdURL = WB_Row._11AdvertURL1
                    ElseIf Spec_AdVal = 12 And WB_Row.Is_12Advert1Null = False And WB_Row.Is_12AdvertURL1Null = False Then
                        ImageBts = WB_Row._12Advert1
                        Spec_AdURL = WB_Row._12AdvertURL1
                    ElseIf Spec_AdVal = 13 And WB_Row.Is_13Advert1Null = False And WB_Row.Is_13AdvertURL1Null = False Then
                        ImageBts = WB_Row._13Advert1
                        Spec_AdURL = WB_Row._13AdvertURL1
                    ElseIf Spec_AdVal = 14 And WB_Row.Is_14Advert1Null = False And WB_Row.Is_14AdvertURL1Null = False Then
                        ImageBts = WB_Row._14Advert1
                        Spec_AdURL = WB_Row._14AdvertURL1
                    ElseIf Spec_AdVal = 15 And WB_Row.Is_15Advert1Null = False And WB_Row.Is_15AdvertURL1Null = False Then
                        ImageBts = WB_Row._15Advert1
                        Spec_AdURL = WB_Row._15AdvertURL1
                    End If
                End If
                NDate_WebwarePic.Image = WDialog.GetImageFromByteArray(ImageBts)
                ImageBts = Nothing
                Spec_AdInterval = 0
            Else
                Spec_AdInterval += 1
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Places the shared picture, starts its 1000 ms timer and shows the first advert at once
    ''' through a direct tick with the counter forced to 10. Later images change about every 11
    ''' seconds.
    ''' </summary>
    Public Shared Sub NDate_Webware()
        With NDate_WebwarePic
            .BackColor = Color.Transparent
            .Cursor = Cursors.Hand
            .Location = New Point(12, 14)
            .Size = New Size(552, 53)
            Cypher.WDialog.Spec_AdCycle.Enabled = True
        End With
        With NDates_AdTimer
            .Interval = 1000
            .Enabled = True
            .Start()
        End With
        Spec_AdInterval = 10
        Spec_AdCycle_Tick(Nothing, Nothing)
        ' The tick resets the counter itself after a successful swap. This line also resets it
        ' when the tick threw before that point.
        Spec_AdInterval = 0
    End Sub

    Public Shared Sub NDate_WebwarePic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                         Handles NDate_WebwarePic.MouseUp
        WDialog.WebwareHybrid_GoTo_URL(NDate_WebwarePic, Spec_AdURL, sender, e)
    End Sub

    Private Shared Function IsWebUrl(ByVal URL As String) As Boolean
        Dim Target As Uri = Nothing
        Return Uri.TryCreate(URL, UriKind.Absolute, Target) AndAlso _
            (Target.Scheme = Uri.UriSchemeHttp OrElse Target.Scheme = Uri.UriSchemeHttps)
    End Function

    ''' <summary>
    ''' Nothing in gives Nothing out, which clears a picture box. The MemoryStream is left open
    ''' because GDI+ needs the source stream for the lifetime of an image loaded from it.
    ''' </summary>
    Public Function GetImageFromByteArray(ByVal bytes As Byte()) As Bitmap
        If bytes IsNot Nothing Then
            Dim ms As New MemoryStream(bytes)
            Dim bmp As Bitmap = DirectCast(Image.FromStream(ms), Bitmap)
            Return bmp
        End If
        Return Nothing
    End Function
#End Region
    Public Delegate Sub WH11_1_DownloadImages_Delegate()
    Public Delegate Sub Webware11_DownloadImages_Delegate()
    Public Delegate Sub Webware11_MouseClick_Delegate(ByVal sender As Object, ByVal e As MouseEventArgs)
    ''' <summary>
    ''' Runs once a second. At count 3 it sets the next slot (current plus 1, wrapping from 10 to 1)
    ''' and starts a background fetch if that slot is not cached. At count 10 it makes that slot
    ''' current, fetches it synchronously if still missing, and shows it. For example, current slot
    ''' 4 prefetches 5 and shows 5 seven ticks later.
    ''' </summary>
    Public Shared Sub Advert_OneTMR_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Advert_OneTMR.Tick
        On Error Resume Next
        If Advert_OneTIC = 10 Then
            Advert_OneVal = Advert_OneVal_Next
            If Not Advert_One.ContainsKey(Advert_OneVal_Next) Then
                Webware11_DownloadImages_Task()
            End If
            ' If the slot is still missing, the dictionary indexer throws and On Error Resume Next
            ' skips the line, so the previous image stays.
            WDialog.WebwareAd.Image = Advert_One(Advert_OneVal_Next)
        ElseIf Advert_OneTIC = 3 Then
            Advert_OneVal_Next = Advert_OneVal
            If Advert_OneVal_Next = 10 Then
                Advert_OneVal_Next = 1
            Else
                Advert_OneVal_Next += 1
            End If
            If Advert_One.ContainsKey(Advert_OneVal_Next) = False Then
                DI_Delegate.BeginInvoke(Nothing, Nothing)
            End If
        End If

        ' Counts 1 to 10 and wraps, so the show step at 10 repeats every 10 ticks.
        If Advert_OneTIC < 10 Then
            Advert_OneTIC += 1
        Else
            Advert_OneTIC = 1
        End If
    End Sub

    ''' <summary>
    ''' Same cycle as Advert_OneTMR_Tick for the WH11_1 picture. It uses the Advert_One cache that
    ''' WebwareAd also uses, so a slot downloaded for one is reused by the other.
    ''' </summary>
    Public Shared Sub WH11_1_TMR_TICK(ByVal sender As Object, ByVal e As EventArgs) Handles WH11_1_TMR.Tick
        On Error Resume Next
        If WH11_1_TIC = 10 Then
            WH11_1_Val = WH11_1_Val_Next
            If Not Advert_One.ContainsKey(WH11_1_Val_Next) Then
                Webware11_DownloadImages_Task()
            End If
            WH11_1.Image = Advert_One(WH11_1_Val_Next)
        ElseIf WH11_1_TIC = 3 Then
            WH11_1_Val_Next = WH11_1_Val
            If WH11_1_Val_Next = 10 Then
                WH11_1_Val_Next = 1
            Else
                WH11_1_Val_Next += 1
            End If
            If Advert_One.ContainsKey(WH11_1_Val_Next) = False Then
                DI_Delegate.BeginInvoke(Nothing, Nothing)
            End If
        End If

        If WH11_1_TIC < 10 Then
            WH11_1_TIC += 1
        Else
            WH11_1_TIC = 1
        End If
    End Sub

    ''' <summary>
    ''' Same cycle for WH11_2, using the Advert_Spec_1 cache. Its images are fetched under the "_1_"
    ''' file names built in Webware11_DownloadImages_Task.
    ''' </summary>
    Public Shared Sub WH11_2_TMR_TICK(ByVal sender As Object, ByVal e As EventArgs) Handles WH11_2_TMR.Tick
        On Error Resume Next
        If WH11_2_TIC = 10 Then
            WH11_2_Val = WH11_2_Val_Next
            If Not Advert_Spec_1.ContainsKey(WH11_2_Val_Next) Then
                Webware11_DownloadImages_Task()
            End If
            WH11_2.Image = Advert_Spec_1(WH11_2_Val_Next)
        ElseIf WH11_2_TIC = 3 Then
            WH11_2_Val_Next = WH11_2_Val
            If WH11_2_Val_Next = 10 Then
                WH11_2_Val_Next = 1
            Else
                WH11_2_Val_Next += 1
            End If
            If Advert_Spec_1.ContainsKey(WH11_2_Val_Next) = False Then
                DI_Delegate.BeginInvoke(Nothing, Nothing)
            End If
        End If

        If WH11_2_TIC < 10 Then
            WH11_2_TIC += 1
        Else
            WH11_2_TIC = 1
        End If
    End Sub


    ''' <summary>
    ''' Has no Handles clause. Because Advert_OneEL increases on every call, the inner block runs
    ''' only on the call where it equals 5, advancing the counter and starting a background fetch if
    ''' that slot's image is Nothing.
    ''' </summary>
    Public Shared Sub Advert_OneTMR_TickDEF(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        If Not Advert_OneEL = 10 Then
            If Advert_OneEL = 5 Then
                If Advert_OneTIC < 10 Then
                    Advert_OneTIC += 1
                Else
                    Advert_OneTIC = 1
                End If
                If IsNothing(Advert_One(Advert_OneTIC)) = True Then
                    Dim DI_Delegate As New Webware11_DownloadImages_Delegate(AddressOf Webware11_DownloadImages_Task)
                    DI_Delegate.BeginInvoke(Nothing, Nothing)
                End If
            End If
        End If
        Advert_OneEL += 1
    End Sub

    ''' <summary>
    ''' Runs the click handling on a thread-pool thread, so launching a browser does not block the
    ''' UI thread.
    ''' </summary>
    Public Shared Sub Webware11_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        Dim FC_Delegate As New Webware11_MouseClick_Delegate(AddressOf Webware11_MouseClick_Task)
        FC_Delegate.BeginInvoke(sender, e, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Fills missing cache slots for the three rotations. Each slot is downloaded only if its
    ''' display is active and the slot is not cached. If the network is unavailable or a download
    ''' fails, the image comes from an embedded resource instead.
    ''' </summary>
    Public Shared Sub Webware11_DownloadImages_Task()
        On Error Resume Next
        Dim Advert_OneGIF As String = Nothing, _
            Advert_OneCT As String = Nothing, _
            WH11_1CT As String = Nothing, _
            WH11_2CT As String = Nothing
        Dim ProductSTR As String = Application.ProductName.ToLower
        Dim VersionSTR As String = Application.ProductVersion.Replace(".", "")
        Advert_OneGIF = ProductSTR & "_" & VersionSTR & "_en_gen_" & CStr(Advert_OneVal_Next) & ".gif"
        WH11_1CT = ProductSTR & "_" & VersionSTR & "_en_gen_" & CStr(WH11_1_Val_Next) & ".gif"
        WH11_2CT = ProductSTR & "_" & VersionSTR & "_en_gen_1_" & CStr(WH11_2_Val_Next) & ".gif"
        If My.Computer.Network.IsAvailable = True Then
            ' Each download sets its own error target, so a failure jumps to the resource fallback
            ' for that slot. Control then continues through the later labels, so the remaining
            ' slots in that call are loaded from resources, not the network.
            On Error GoTo L0
            Advert_OneCT = PelronorBTN_Website & "/wh/" & ProductSTR & "/" & VersionSTR & "/"
            If WDialog.WebwareAd.Enabled = True And Advert_One.ContainsKey(Advert_OneVal_Next) = False Then
                On Error GoTo L2
                If Advert_One.ContainsKey(Advert_OneVal_Next) = False Then
                    Dim Client As New WebClient
                    Dim ImageStream As Stream = New IO.MemoryStream(Client.DownloadData(Advert_OneCT & Advert_OneGIF))
                    If ImageStream Is Stream.Null = True Then
                        GoTo L2
                    Else
                        Advert_One.Add(Advert_OneVal_Next, New Bitmap(ImageStream))
                        ImageStream.Close()
                    End If
                End If
            End If
            If WH11_1_TMR.Enabled = True And Advert_One.ContainsKey(WH11_1_Val_Next) = False Then
                On Error GoTo L6
                If Advert_One.ContainsKey(WH11_1_Val_Next) = False Then
                    Dim Client As New WebClient
                    Dim ImageStream As Stream = New IO.MemoryStream(Client.DownloadData(Advert_OneCT & WH11_1CT))
                    If ImageStream Is Stream.Null = True Then
                        GoTo L6
                    Else
                        Advert_One.Add(WH11_1_Val_Next, New Bitmap(ImageStream))
                        ImageStream.Close()
                    End If
                End If
            End If
            If WH11_2_TMR.Enabled = True And Advert_Spec_1.ContainsKey(WH11_2_Val_Next) = False Then
                On Error GoTo L10
                If Advert_Spec_1.ContainsKey(WH11_2_Val_Next) = False Then
                    Dim Client As New WebClient
                    Dim ImageStream As Stream = New IO.MemoryStream(Client.DownloadData(Advert_OneCT & WH11_2CT))
                    If ImageStream Is Stream.Null = True Then
                        GoTo L10
                    Else
                        Advert_Spec_1.Add(WH11_2_Val_Next, New Bitmap(ImageStream))
                        ImageStream.Close()
                    End If
                End If
            End If
            ' When every needed download succeeds, the resource fallbacks are skipped.
            Exit Sub
        End If
' Reached directly when the network is unavailable. It continues with the WebwareAd fallback only
' if that slot is needed, and otherwise goes on to WH11_1.
L0:
        On Error Resume Next
        If WDialog.WebwareAd.Enabled = True And Advert_One.ContainsKey(Advert_OneVal_Next) = False Then
        Else
            GoTo L4
        End If
L2:
        ' Embedded resources are named with the product name, a dot and the file name, and are
        ' read from the running executable.
        Dim ExeAsm As Assembly = Assembly.LoadFrom(Application.ExecutablePath)
        Dim ResourceStream As IO.Stream = ExeAsm.GetManifestResourceStream(Application.ProductName & "." & Advert_OneGIF)
        If ResourceStream Is Stream.Null = True Then
            GoTo L2
        Else
            If Advert_One.ContainsKey(Advert_OneVal_Next) = False Then
                Advert_One.Add(Advert_OneVal_Next, New Bitmap(ResourceStream))
            End If
            ResourceStream.Close()
            ResourceStream.Dispose()
        End If
L4:

        ' The fallback checks WH11_1.Enabled, while the download branch checks WH11_1_TMR.Enabled.
        If WH11_1.Enabled = True And Advert_One.ContainsKey(WH11_1_Val_Next) = False Then
        Else
            GoTo L8
        End If
L6:
        Dim WH11_1ASMB As Assembly = Assembly.LoadFrom(Application.ExecutablePath)
        Dim WH11_1_STR As IO.Stream = WH11_1ASMB.GetManifestResourceStream(Application.ProductName & "." & WH11_1CT)
        If WH11_1_STR Is Stream.Null = True Then
            GoTo L6
        Else
            If Advert_One.ContainsKey(WH11_1_Val_Next) = False Then
                Advert_One.Add(WH11_1_Val_Next, New Bitmap(WH11_1_STR))
            End If
            WH11_1_STR.Close()
            WH11_1_STR.Dispose()
        End If
L8:
        ' WH11_2 is the last slot, so when it is not needed the routine ends here.
        If WH11_2.Enabled = True And Advert_Spec_1.ContainsKey(WH11_2_Val_Next) = False Then
        Else
            Exit Sub
        End If
L10:
        Dim WH11_2ASMB As Assembly = Assembly.LoadFrom(Application.ExecutablePath)
        Dim WH11_2_STR As IO.Stream = WH11_2ASMB.GetManifestResourceStream(Application.ProductName & "." & WH11_2CT)
        If WH11_2_STR Is Stream.Null = True Then
            Exit Sub
        Else
            If Advert_Spec_1.ContainsKey(WH11_2_Val_Next) = False Then
                Advert_Spec_1.Add(WH11_2_Val_Next, New Bitmap(WH11_2_STR))
            End If
            WH11_2_STR.Close()
            WH11_2_STR.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the current WH11_1 slot. If the ping succeeds it stores a single fixed image from the
    ''' network, whatever the slot number. Otherwise it loads the slot's GIF from the executable's
    ''' resources. If the slot is already cached, Dictionary.Add throws and On Error Resume Next
    ''' skips it.
    ''' </summary>
    Public Shared Sub WH11_1_DownloadImages_Task()
        On Error Resume Next
        Dim Advert_OneGIF As String = "sight_1000_en_gen_" & CStr(WH11_1_Val_Next) & ".gif"
        If My.Computer.Network.IsAvailable = True Then
            If My.Computer.Network.Ping("http://www.vendor.example/") = True Then
                Advert_One.Add(WH11_1_Val_Next, New Bitmap(New IO.MemoryStream(New WebClient().DownloadData("http://www.vendor.example/wh/sight/tw_ft.png"))))
                Exit Sub
            End If
        End If
        If WH11_1.Enabled = True And Advert_One.ContainsKey(WH11_1_Val_Next) = False Then
            Dim ExeAsm As Assembly = Assembly.LoadFrom(Application.ExecutablePath)
            Dim ResourceStream As IO.Stream = ExeAsm.GetManifestResourceStream("Sight." & Advert_OneGIF)
            Advert_One.Add(WH11_1_Val_Next, New Bitmap(ResourceStream))
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. A left click finds the URL for whichever picture raised it,
    ''' using the slot being shown (slot n uses index n - 1), and opens it only if it is a web URL.
    ''' A right click opens LearnMoreURL.
    ''' </summary>
    Public Shared Sub Webware11_MouseClick_Task(ByVal sender As Object, ByVal e As MouseEventArgs)
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim Target As String = Nothing
            If sender Is WDialog.WebwareAd Then
                Target = AdvertOne_URL(Advert_OneVal - 1)
                If IsWebUrl(Target) Then Process.Start(Target)
                Exit Sub
            ElseIf sender Is WH11_1 Then
                Target = AdvertOne_URL(WH11_1_Val - 1)
                If IsWebUrl(Target) Then Process.Start(Target)
                Exit Sub
            ElseIf sender Is WH11_2 Then
                Target = AdvertOne_URL(WH11_2_Val - 1)
                If IsWebUrl(Target) Then Process.Start(Target)
                Exit Sub
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Process.Start(LearnMoreURL)
        End If
    End Sub

    ''' <summary>
    ''' Places and enables the WH11_1 picture (199x29 at the origin, anchored top left by default)
    ''' and attaches the click handler once. It picks a random start slot from 1 to 10, shows it at
    ''' once through a direct tick with the counter at 10, then queues the next slot, wrapping from
    ''' 10 to 1.
    ''' </summary>
    Public Shared Sub WH11_1_Settings(Optional ByVal WH_Anchor As AnchorStyles = AnchorStyles.Left Or AnchorStyles.Top, _
                                      Optional ByVal WH_LocationX As Integer = 0, Optional ByVal WH_LocationY As Integer = 0, _
                                      Optional ByVal WH_SizeW As Integer = 199, Optional ByVal WH_SizeH As Integer = 29)
        On Error Resume Next
        With WH11_1
            .Anchor = WH_Anchor
            .BackColor = Color.Transparent
            .BorderStyle = BorderStyle.FixedSingle
            .Enabled = True
            .Location = New Point(WH_LocationX, WH_LocationY)
            .Size = New Size(WH_SizeW, WH_SizeH)
            .SizeMode = PictureBoxSizeMode.CenterImage
            RemoveHandler .MouseClick, AddressOf Webware11_MouseClick
            AddHandler .MouseClick, AddressOf Webware11_MouseClick
        End With
        WH11_1_Val = WH11_1_R.Next(1, 11)
        WH11_1_Val_Next = WH11_1_Val
        Fetch_AdvertOne("gen")
        WH11_1_TIC = 10
        WH11_1_TMR.Start()
        WH11_1_TMR_TICK(WH11_1_TMR, New EventArgs())
        If WH11_1_Val_Next = 10 Then
            WH11_1_Val_Next = 1
        Else
            WH11_1_Val_Next += 1
        End If
    End Sub

    ''' <summary>
    ''' Same setup as WH11_1_Settings for the WH11_2 picture, which rotates through the
    ''' Advert_Spec_1 cache with its own random start slot.
    ''' </summary>
    Public Shared Sub WH11_2_Settings(Optional ByVal WH_Anchor As AnchorStyles = AnchorStyles.Left Or AnchorStyles.Top, _
                                      Optional ByVal WH_LocationX As Integer = 0, Optional ByVal WH_LocationY As Integer = 0, _
                                      Optional ByVal WH_SizeW As Integer = 199, Optional ByVal WH_SizeH As Integer = 29)
        On Error Resume Next
        With WH11_2
            .Anchor = WH_Anchor
            .BackColor = Color.Transparent
            .BorderStyle = BorderStyle.FixedSingle
            .Enabled = True
            .Location = New Point(WH_LocationX, WH_LocationY)
            .Size = New Size(WH_SizeW, WH_SizeH)
            .SizeMode = PictureBoxSizeMode.CenterImage
            RemoveHandler .MouseClick, AddressOf Webware11_MouseClick
            AddHandler .MouseClick, AddressOf Webware11_MouseClick
        End With
        WH11_2_Val = wh11_2_R.Next(1, 11)
        WH11_2_Val_Next = WH11_2_Val
        Fetch_AdvertOne("gen")
        WH11_2_TIC = 10
        WH11_2_TMR.Start()
        WH11_2_TMR_TICK(WH11_2_TMR, New EventArgs())
        If WH11_2_Val_Next = 10 Then
            WH11_2_Val_Next = 1
        Else
            WH11_2_Val_Next += 1
        End If
    End Sub
End Class
