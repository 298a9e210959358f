' Supplies a custom font loaded from an embedded resource, plus two controls that show the hand
' cursor. ApplyFont calls LoadFont on every read, so each Font comes from a newly built
' PrivateFontCollection stored in the shared PelronorFonts field. The Label and PictureBox
' subclasses handle WM_SETCURSOR themselves instead of letting the base class choose the cursor.
Imports System.Drawing.Text, System.Runtime.InteropServices

Public Module Cypher_Module
    Public PelronorFonts As PrivateFontCollection = Nothing  'Put this globally first

    ''' <summary>
    ''' Size is in points. The font uses the first family in the collection, so LoadFont must have
    ''' added at least one family, or Families(0) throws.
    ''' </summary>
    Public ReadOnly Property ApplyFont(ByVal Size As Single, ByVal style As Drawing.FontStyle) As Drawing.Font
        Get
            LoadFont()
            Return (New Font(PelronorFonts.Families(0), Size, style, GraphicsUnit.Point))
        End Get
    End Property


    Public Sub LoadFont()
        ' Any exception is discarded without a signal to the caller. PelronorFonts is then left as
        ' the failed attempt left it, possibly a new, empty collection.
        Try
            PelronorFonts = New PrivateFontCollection
            ' The resource bytes are copied into unmanaged memory because AddMemoryFont takes a
            ' pointer and a length, not a managed array.
            Dim mem_font As IntPtr = Marshal.AllocCoTaskMem(My.Resources.Garuda.Length)
            Marshal.Copy(My.Resources.Garuda, 0, mem_font, My.Resources.Garuda.Length)
            PelronorFonts.AddMemoryFont(mem_font, My.Resources.Garuda.Length)
            Marshal.FreeCoTaskMem(mem_font)
        Catch ex As Exception
        End Try
    End Sub

    Public Class Cypher_Label
        Inherits Label

        ' Use sample: When mouse Enter, point to "Hand" shape
        Private Const WM_SETCURSOR = &H20
        ''' <summary>
        ''' With an instance handle of 0, LoadCursor returns this predefined system cursor rather
        ''' than one from a module.
        ''' </summary>
        Private Const IDC_HAND As Long = 32649 ' = &H7F89
        Private Declare Function LoadCursor Lib "user32.dll" _
        Alias "LoadCursorA" _
        (ByVal instance As Integer, _
        ByVal nCursorNum As Integer) As Integer

        Private Declare Function SetCursor Lib "user32.dll" _
        Alias "SetCursor" _
        (ByVal nCursorNum As Integer) As Integer

        ''' <summary>
        ''' WM_SETCURSOR is not passed to the base, so Windows does not restore the default arrow
        ''' while the pointer is over the control.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            If (m.Msg = WM_SETCURSOR) Then
                SetCursor(LoadCursor(0, IDC_HAND))
            Else
                MyBase.WndProc(m)
            End If
        End Sub
    End Class
    ''' <summary>
    ''' Same hand-cursor handling as Cypher_Label, applied to a PictureBox.
    ''' </summary>
    Public Class Cypher_Image
        Inherits PictureBox

        ' Use sample: When mouse Enter, point to "Hand" shape
        Private Const WM_SETCURSOR = &H20
        Private Const IDC_HAND As Long = 32649 ' = &H7F89
        Private Declare Function LoadCursor Lib "user32.dll" _
        Alias "LoadCursorA" _
        (ByVal instance As Integer, _
        ByVal nCursorNum As Integer) As Integer

        Private Declare Function SetCursor Lib "user32.dll" _
        Alias "SetCursor" _
        (ByVal nCursorNum As Integer) As Integer

        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            If (m.Msg = WM_SETCURSOR) Then
                SetCursor(LoadCursor(0, IDC_HAND))
            Else
                MyBase.WndProc(m)
            End If
        End Sub
    End Class
End Module
