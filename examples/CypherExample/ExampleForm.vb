Imports Cypher.Pelronor.Controls
Imports Cypher.Pelronor.Functions

''' <summary>
''' Calls Cypher.dll as a caller does: its dialogs, its controls on this form, and its helpers on
''' input made here, and shows or prints what comes back.
''' </summary>
Public Class ExampleForm
    Inherits Form

    ''' <summary>
    ''' Print appends every line here and to the console, so the results of Helpers and of each demo
    ''' button can be read in the window or in the console.
    ''' </summary>
    Private ReadOnly Output As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Bottom, .Height = 190}
    ''' <summary>
    ''' The handler added in the constructor reads IsTriggerActive on every mouse click, so the
    ''' printed value shows how this button's state moves between clicks.
    ''' </summary>
    Private ReadOnly Trigger As New TriggerBTN With {.Trigger = True, .Text = "Trigger", .Size = New Size(100, 23)}

    Public Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub

    Public Sub New()
        Text = "Cypher Example"
        ClientSize = New Size(520, 400)
        Dim Panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        ' Panel comes first in Controls, so it docks last and fills only the space that the
        ' bottom-docked Output leaves.
        Controls.AddRange(New Control() {Panel, Output})
        ' Dialogs: each button shows one and prints the DialogResult it returns.
        Panel.Controls.Add(Demo("PresetMode: Exit", Function() Cypher.Cypher.PresetMode(Cypher.Cypher.Result.Exit_Mode)))
        Panel.Controls.Add(Demo("PresetMode_Text: Error", Function() Cypher.Cypher.PresetMode_Text("12", Cypher.Cypher.Result.Error_Mode, "Timeout")))
        Panel.Controls.Add(Demo("PresetMode_Text: Del_Custom", Function() Cypher.Cypher.PresetMode_Text("Full", Cypher.Cypher.Result.Del_Custom_Mode)))
        ' Mode 0 picks the warning icon; because WDialog is shared, the icon and text set here
        ' stay on the dialog for later calls that don't overwrite them.
        Panel.Controls.Add(Demo("WDialog_Show", Function() Cypher.Cypher.WDialog_Show(0, "A warning through WDialog_Show")))
        Panel.Controls.Add(Demo("dialog.Webware", Function() Cypher.Cypher.WDialog.Webware("Shown through Webware", "Example", Cypher.dialog.DialogMode.Dialog_Mode)))
        ' Controls.
        Dim Picture = SystemIcons.Information.ToBitmap
        Panel.Controls.Add(New CypherBTN With {.BaseIMG = Picture, .NormIMG = Picture, .HoveIMG = SystemIcons.Question.ToBitmap, .PresIMG = SystemIcons.Warning.ToBitmap, .Image = Picture, .Size = Picture.Size})
        ' Each NavBTN is refreshed after its Direction is set, before it goes on the panel.
        For Each Direction In {NavBTN.DirectionEnum.Left, NavBTN.DirectionEnum.Right}
            Dim Nav As New NavBTN With {.Direction = Direction}
            Nav.Refresh()
            Panel.Controls.Add(Nav)
        Next
        AddHandler Trigger.MouseClick, Sub() Print("TriggerBTN active: " & Trigger.IsTriggerActive)
        Panel.Controls.Add(Trigger)
        Panel.Controls.Add(New Cypher.Cypher_Module.Cypher_Label With {.Text = "Cypher_Label", .AutoSize = True})
        Panel.Controls.Add(New Cypher.Cypher_Module.Cypher_Image With {.Image = Picture, .Size = Picture.Size})
        Panel.Controls.Add(New Label With {.Text = "Garuda through ApplyFont", .Font = Cypher.Cypher_Module.ApplyFont(11, FontStyle.Regular), .AutoSize = True})
        Helpers()
    End Sub

    ''' <summary>
    ''' The dialog call is wrapped in a Func, so nothing opens while the form is built; it runs only
    ''' on a click. A call that returns Nothing prints as "returned None", because Nothing as a
    ''' DialogResult is None.
    ''' </summary>
    Private Function Demo(ByVal Caption As String, ByVal Show As Func(Of DialogResult)) As Button
        Dim Shown As New Button With {.Text = Caption, .AutoSize = True}
        AddHandler Shown.Click, Sub() Print(Caption & " returned " & Show().ToString)
        Return Shown
    End Function

    Private Sub Print(ByVal Line As String)
        Output.AppendText(Line & Environment.NewLine)
        Console.WriteLine(Line)
    End Sub

    ''' <summary>The helpers on input made here.</summary>
    Private Sub Helpers()
        ' The collection behind the label's font: another ApplyFont would replace it and free that font.
        Print("ApplyFont: " & Cypher.Cypher_Module.PelronorFonts.Families(0).Name)
        ' The original text comes back only if AESDecrypt undoes AESEncrypt with the same password
        ' and salt.
        Print("AES round trip: " & Encryption.AESDecrypt(Encryption.AESEncrypt("Hello, Cypher", "password", "saltsalt"), "password", "saltsalt"))
        Print("EF_1000 round trip: " & Encryption.EF_Decrypt_1000(Encryption.EF_Encrypt_1000("<Root/>", "password", "saltsalt"), "password", "saltsalt"))
        ' GetTempFileName creates an empty file, which is then filled with 4096 'x' characters, so
        ' the first and last lengths printed should both be 4096.
        Dim Plain = IO.Path.GetTempFileName()
        IO.File.WriteAllText(Plain, New String("x"c, 4096))
        Compression.GZip_CompressFile(Plain, Plain & ".gz")
        Compression.GZip_DecompressFile(Plain & ".gz", Plain & ".out")
        Print("GZip: " & New IO.FileInfo(Plain).Length & " bytes, " & New IO.FileInfo(Plain & ".gz").Length & " compressed, " & New IO.FileInfo(Plain & ".out").Length & " back")
        ' CreateSubKey also opens an existing key, so repeated runs find the same key and value.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Pelronor\Cypher Example").SetValue("Shown", 1)
        ' KeyExists takes the parent path and the key name; ValueExists takes the full key path
        ' and the value name.
        Print("Registry: KeyExists " & Windows_Registry.KeyExists("Software\Pelronor", "Cypher Example") & ", ValueExists " & Windows_Registry.ValueExists("Software\Pelronor\Cypher Example", "Shown"))
        Print("GetEHF for Unit Converter 2.5: " & Cypher.Pelronor.Nexus.EHF.GetEHF("Unit Converter", "2.5", True))
        ' No Missing.ico exists, so GetIcon falls to its failure path and returns Ico1 from
        ' Cypher's resources; reading Size needs that resource to exist.
        Print("GetIcon: " & Cypher.Cypher.GetIcon("Missing", "Ico1").Size.ToString)
        ' No such process exists, so the empty array gives -1 + 1 = 0 and the line prints False.
        Print("ProcessesRunning(""no-such-program""): " & Cypher.Cypher.ProcessesRunning("no-such-program"))
        ' With Kill False, any later copy only gets a request to close its main window; this
        ' window can be the one asked.
        Cypher.Cypher.SingleInstance("CypherExample", False)
        ' Only pixel (0, 0) is painted, opaque red with alpha 255; the other pixels stay
        ' transparent.
        Dim Solid As New Bitmap(4, 4)
        Solid.SetPixel(0, 0, Color.Red)
        ' At opacity 0.5 the printed alpha is about half of 255.
        Print("SetImageOpacity 0.5: alpha " & DirectCast(Cypher.Cypher.SetImageOpacity(Solid, 0.5), Bitmap).GetPixel(0, 0).A)
        ' The PNG round trip keeps the size, so this prints {Width=4, Height=4}.
        Print("Image to bytes and back: " & Cypher.Cypher.GetImageFromByteArray(Cypher.Cypher.GetByteArrayFromImage(Solid)).Size.ToString)
    End Sub
End Class
