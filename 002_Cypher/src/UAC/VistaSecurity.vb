' Helpers for Windows UAC elevation. They detect OS major version 6 or later, test for the
' Administrators role, mark buttons with the shield icon through BCM_SETSHIELD, and start programs
' with the "runas" verb. RestartElevated relaunches the current executable and exits only if that
' start succeeds. Run_Elevated and Launcher_Admin read executable locations from
' HKEY_LOCAL_MACHINE registry values, and both silently drop any error. GetUACShieldImage renders
' the shield on an off-screen button, crops it, and caches the result.
Imports System.Security.Principal, System.Runtime.InteropServices, Microsoft.Win32

Namespace UAC
Public NotInheritable Class VistaSecurity

    ' elevation 
    Public Const BCM_FIRST As Int32 = &H1600 'BCM_FIRST
    ''' <summary>
    ''' 0x1600 + 0xC = 0x160C.
    ''' </summary>
    Public Const BCM_SETSHIELD As Int32 = (BCM_FIRST + &HC) 'Elevated button

    ''' <summary>
    ''' Parameters are declared as UInteger so that an all-bits-set lParam can be passed without
    ''' overflow.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32")> _
   Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal msg As UInteger, ByVal wParam As UInteger, ByVal lParam As UInteger) As UInteger

    End Function

    Public Shared Function IsVistaOrHigher() As Boolean
        ' Any version with major 6 or above passes, e.g. 6.1 or 10.0; 5.x fails.
        Return (Environment.OSVersion.Version.Major >= 6)
    End Function

    Public Shared Function IsAdmin() As Boolean
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent
        Dim principal As New WindowsPrincipal(identity)
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function


    Public Shared Sub AddShieldToButton(ByVal b As Button)

        ' The button must use the System flat style, or the native control does not draw the
        ' shield.
        b.FlatStyle = System.Windows.Forms.FlatStyle.System
        ' A nonzero lParam turns the shield on.
        SendMessage(b.Handle, BCM_SETSHIELD, 0, &HFFFFFFFFUI)


    End Sub


    Public Shared Sub RestartElevated()
        Dim Info As New System.Diagnostics.ProcessStartInfo
        Info.UseShellExecute = True
        Info.WorkingDirectory = System.Environment.CurrentDirectory
        Info.FileName = System.Windows.Forms.Application.ExecutablePath
        Info.Verb = "runas" ' indicates to elevate

        Try
            ' Win32Exception is raised when the elevated start is declined. The method then
            ' returns without exiting, so the current instance keeps running.
            Process.Start(Info)
        Catch ex As System.ComponentModel.Win32Exception
            ' did probably not accept the UAC dialog. 
            Exit Sub
        End Try
        System.Windows.Forms.Application.Exit() ' quit self
    End Sub

    Public Shared Sub Run_Elevated(ByVal Application As String)
        On Error GoTo GenErr
        ' HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor 
        Dim ExePath As Object = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor", "InstallSTR", Nothing) & Application
        If Application = "Unit Converter" Then Application = "Converter"
        If Application = "vFlash Card" Then Application = "vFlashCard"
        ExePath = ExePath & "\" & Application & ".exe"
        Dim Info As New System.Diagnostics.ProcessStartInfo
        Info.UseShellExecute = True
        Info.FileName = ExePath
        Info.Verb = "runas" ' indicates to elevate
        Process.Start(Info)
GenErr:
    End Sub

    Public Shared Sub Launcher_Admin(ByVal ApplicationSTR As String, Optional ByVal Pelronor_Application As Boolean = True)

        Dim ExePath As String
        On Error GoTo GenErr
        If Pelronor_Application = True Then
            ' Here the registry value named ApplicationSTR, under the Launcher subkey, is expected
            ' to hold the full executable path.
            ExePath = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Pelronor\Launcher", ApplicationSTR, Nothing)
        Else
            ExePath = ApplicationSTR
        End If

        ' Nothing is started if the path is missing or the file does not exist.
        If FileIO.FileSystem.FileExists(ExePath) = False Then Exit Sub

        Dim Info As New System.Diagnostics.ProcessStartInfo
        With Info
            .UseShellExecute = True
            .FileName = ExePath

            .Verb = "runas" ' indicates to elevate
        End With

        Process.Start(Info)
GenErr:
    End Sub

    Public Shared Sub AddUACShield(ByVal BTN As System.Windows.Forms.Button)
        If Environment.OSVersion.Version.Major < 6 Then Exit Sub

        ' A non-admin's disabled button is left unchanged.
        If (IsAdmin() = False And BTN.Enabled = True) Then
            BTN.FlatStyle = System.Windows.Forms.FlatStyle.System
            SendMessage(BTN.Handle, BCM_SETSHIELD, 0, &HFFFFFFFFUI)
        ElseIf IsAdmin() = True Then
            ' Message 0 is WM_NULL, so an admin's button receives no change.
            SendMessage(BTN.Handle, 0, 0, 0)
        End If
    End Sub

    Public Shared Function GetUACShieldImage() As System.Drawing.Bitmap
        ' Static keeps the cropped bitmap across calls, so only the first successful call does the
        ' rendering.
        Static MyBitmap As System.Drawing.Bitmap
        Dim MyBitmapNoSpace As System.Drawing.Bitmap
        Try
            If MyBitmap Is Nothing Then
                Dim b As New System.Windows.Forms.Button
                ' A single space gives the button content to lay out beside the shield at 50x50.
                b.Text = " "
                b.Size = New Size(50, 50)
                AddShieldToButton(b)
                MyBitmapNoSpace = New System.Drawing.Bitmap(50, 50)
                b.Refresh()
                b.DrawToBitmap(MyBitmapNoSpace, New System.Drawing.Rectangle(0, 0, 50, 50))
                'Remove Space Image

                Dim x As Integer
                Dim y As Integer
                Dim Xmin As Integer = 50
                Dim Xmax As Integer = 0
                Dim Ymin As Integer = 50
                Dim Ymax As Integer = 0

                ' Only the interior 4..45 is scanned, which skips the button border. Each row's
                ' reference colour is its pixel at x=4. Matching pixels become transparent; any
                ' other pixel widens the bounding box.
                For y = 4 To 45

                    'Get Pixel Image Empty Transparent Image.False
                    Dim testSpace As Color = MyBitmapNoSpace.GetPixel(4, y)
                    For x = 4 To 45
                        If MyBitmapNoSpace.GetPixel(x, y).Equals(testSpace) Then
                            MyBitmapNoSpace.SetPixel(x, y, System.Drawing.Color.Transparent)
                        Else
                            If Ymin > y Then Ymin = y
                            If Xmin > x Then Xmin = x
                            If Ymax < y Then Ymax = y
                            If Xmax < x Then Xmax = x
                        End If
                    Next

                Next
                'Image found.Make A new Image
                Dim NewImageWidth As Integer = Xmax - Xmin + 1
                ' E.g. shield pixels spanning x 17..32 give width 16. If no pixel differs, the
                ' width is 0 - 50 + 1 = -49, the Bitmap constructor throws, and Nothing is
                ' returned.
                Dim NewImageHeight As Integer = Ymax - Ymin + 1


                MyBitmap = New System.Drawing.Bitmap(NewImageWidth, NewImageHeight)
                Dim g As Graphics
                g = Graphics.FromImage(MyBitmap)
                ' Copies only the bounding box, placing it at the new bitmap's origin.
                g.DrawImage(MyBitmapNoSpace, 0, 0, New Rectangle(Xmin, Ymin, NewImageWidth, NewImageHeight), GraphicsUnit.Pixel)
                g.Dispose()
                MyBitmapNoSpace.Dispose()
                b.Dispose()

            End If
            Return MyBitmap
        Catch ex As Exception
            ' MyBitmap stays Nothing after a failure, so the next call retries.
            Return Nothing
        End Try

    End Function

End Class
End Namespace
