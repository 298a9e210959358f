' Stand-in for the Launcher, another program of the Pelronor family that is not in this
' repository. It holds only what the Unit Converter calls: the program itself (started as
' Launcher.exe), and the shared Launch_HC and Launch_Config that the Converter calls by reflection.
' Each shows a plain window that says what was opened and for which program.
Public Class main
    Inherits Form

    Public Sub New(ByVal Caption As String)
        Text = Caption
        Size = New Size(320, 120)
        Controls.Add(New Label With {.Text = Caption, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    Public Shared Sub Main()
        Console.WriteLine("Launcher started")
        Application.Run(New main("Launcher"))
    End Sub

    ''' <summary>Opens the Help Centre window for App and hands it back.</summary>
    Public Shared Function Launch_HC(ByVal App As String) As Form
        Dim HC As New main("Help Centre - " & App)
        HC.Show()
        Return HC
    End Function

    ''' <summary>Shows the Config Utility for App until it is closed, and hands it back.</summary>
    Public Shared Function Launch_Config(ByVal App As String) As CommonDialog
        Dim Config As New Config_Dialog With {.Tag = App}
        Config.ShowDialog()
        Return Config
    End Function

    Public Class Config_Dialog
        Inherits CommonDialog

        Public Overrides Sub Reset()
        End Sub

        Protected Overrides Function RunDialog(ByVal hwndOwner As IntPtr) As Boolean
            Return New main("Config Utility - " & CStr(Tag)).ShowDialog() = DialogResult.OK
        End Function
    End Class
End Class
