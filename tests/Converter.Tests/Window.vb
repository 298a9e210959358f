''' <summary>
''' The Unit Converter's window as the program makes it: My.Forms.main, the default instance that
''' My.MyApplication shows and that UC20_Module reads, built with the install folder registered.
''' The tests share it, one at a time.
''' </summary>
Public Module Window
    Public Function Main() As Converter.main
        Assert.NotNull(Installed.CoreSTR)
        Dim Form As Converter.main = Converter.My.MyProject.Forms.main
        If Not Form.Visible Then Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Lets the window's timers run for the given time.</summary>
    Public Sub Pump(Optional ByVal Milliseconds As Integer = 600)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A left click on a control of the window, through the window's own handler.</summary>
    Public Sub Click(ByVal Form As Converter.main, ByVal Target As Object)
        Form.Control_MouseClick(Target, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Application.DoEvents()
    End Sub

    '''<summary>
    ''' Before the program is started as a process: a Converter that was killed leaves its
    ''' single-instance pipe behind, and Mono's VB runtime then fails the next start.
    '''</summary>
    Public Sub NoStalePipe()
        Dim Running = IO.Directory.GetDirectories("/proc").Any(Function(P)
                                                                   Try
                                                                       Return IO.File.ReadAllText(P & "/cmdline").Contains("Converter.exe")
                                                                   Catch ex As Exception
                                                                       Return False
                                                                   End Try
                                                               End Function)
        If Running Then Exit Sub
        For Each Pipe In IO.Directory.GetFiles("/tmp", "CoreFxPipe_" & Environment.UserName & "*")
            IO.File.Delete(Pipe)
        Next
    End Sub

    '''<summary>Drops every setting the program or a test wrote, keeping the key and its subkeys.</summary>
    Public Sub ClearSettings()
        Using Key = Registry.CurrentUser.CreateSubKey("Software\Pelronor\Unit Converter")
            For Each Name In Key.GetValueNames
                Key.DeleteValue(Name)
            Next
        End Using
    End Sub

    '''<summary>The tooltip the window shows for a control.</summary>
    Public Function Tip(ByVal Form As Converter.main, ByVal Target As Control) As String
        Dim Tips = GetType(Converter.main).GetProperty("GlobalToolTip", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return DirectCast(Tips.GetValue(Form), ToolTip).GetToolTip(Target)
    End Function

    Public Function Find(ByVal Form As Converter.main, ByVal Name As String) As Control
        Return Form.Controls.Find(Name, True)(0)
    End Function
End Module

''' <summary>What a user does on the window: type into a number box, pick from the unit menu.</summary>
Public Module User
    ''' <summary>Runs xdotool, which drives the X display as a user's mouse and keys do.</summary>
    Public Function Xdotool(ByVal Args As String) As String
        Dim Run = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Output = Run.StandardOutput.ReadToEnd()
        Run.WaitForExit()
        Return Output.Trim()
    End Function

    ''' <summary>Types Text into a number box's own text box, as the keyboard does.</summary>
    Public Sub Type(ByVal Box As NumericUpDown, ByVal Text As String)
        Box.Focus()
        Box.Controls.OfType(Of TextBox).Single().Text = Text
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Closes the menu that the next click pops up (Mono waits in it until then) by a click beside
    ''' it, from a thread of its own; join the thread after that click.
    ''' </summary>
    Public Function ClickBesideMenu() As Threading.Thread
        Dim Closer As New Threading.Thread(Sub()
                                               Threading.Thread.Sleep(400)
                                               Xdotool("mousemove 0 0 click 1")
                                           End Sub)
        Closer.Start()
        Return Closer
    End Function

    ''' <summary>
    ''' Clicks a unit label, which pops Conversion_Menu up at it and waits in the menu, then
    ''' closes the menu by a click beside it (xdotool) and picks the item of that unit.
    ''' </summary>
    Public Sub PickUnit(ByVal Form As Converter.main, ByVal UnitLabel As String, ByVal Unit As String)
        Dim Closer = ClickBesideMenu()
        Window.Click(Form, Window.Find(Form, UnitLabel))
        Closer.Join()
        Dim Item As MenuItem = Form.Conversion_Menu.MenuItems(Unit & "_menuitem")
        Assert.True(Item.Enabled, Unit)
        Item.PerformClick()
        Application.DoEvents()
    End Sub
End Module

''' <summary>Answers the modal dialog that the next step opens.</summary>
Public Module Dialogs
    ''' <summary>
    ''' Clicks the named button (OK_Button, Cancel_Button) of the next window that opens over the
    ''' main window, from inside its modal loop; the text it showed is kept in Shown.
    ''' </summary>
    Public Sub Answer(ByVal Form As Converter.main, ByVal Button As String, Optional ByVal FileName As String = Nothing, Optional ByVal After As Integer = 0)
        Poll(Form, Function() Press(Button, FileName), After)
    End Sub

    ''' <summary>
    ''' From a thread of its own, waits After milliseconds (for a window that opens once an earlier
    ''' one closes), then tries Attempt on the window's thread every 100 ms until it succeeds.
    ''' </summary>
    Private Sub Poll(ByVal Form As Converter.main, ByVal Attempt As Func(Of Boolean), ByVal After As Integer)
        Dim Helper As New Threading.Thread(
            Sub()
                Threading.Thread.Sleep(After)
                For Try_ As Integer = 1 To 100
                    Threading.Thread.Sleep(100)
                    Dim Done As Boolean = Form.Invoke(Attempt)
                    If Done Then Exit Sub
                Next
            End Sub)
        Helper.IsBackground = True
        Helper.Start()
    End Sub

    Public Shown As String

    ''' <summary>Closes the next window titled Title that opens, from inside its modal loop.</summary>
    Public Sub CloseWindow(ByVal Form As Converter.main, ByVal Title As String)
        Poll(Form, Function()
                       Dim Found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Visible AndAlso F.Text = Title)
                       If Found IsNot Nothing Then Found.Close()
                       Return Found IsNot Nothing
                   End Function, 0)
    End Sub

    ''' <summary>Finds the button by name or text; a file dialog gets FileName typed first.</summary>
    Private Function Press(ByVal Button As String, ByVal FileName As String) As Boolean
        For Each Open As Form In Application.OpenForms
            If Not Open.Visible OrElse Not Open.Modal Then Continue For
            Dim Found = All(Open).OfType(Of Button).FirstOrDefault(Function(B) B.Name = Button OrElse B.Text.Replace("&", "") = Button)
            If Found Is Nothing Then Continue For
            Shown = String.Join(" | ", Open.Controls.OfType(Of Control).Select(Function(C) C.Text))
            If FileName IsNot Nothing Then All(Open).OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
            ' Some windows answer the button's MouseClick, others its Click.
            Dim MouseClick = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            MouseClick.Invoke(Found, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            If Open.Visible Then Found.PerformClick()
            Return True
        Next
        Return False
    End Function

    Private Function All(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(All(C)))
    End Function
End Module
