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

    Public Function Find(ByVal Form As Converter.main, ByVal Name As String) As Control
        Return Form.Controls.Find(Name, True)(0)
    End Function
End Module
