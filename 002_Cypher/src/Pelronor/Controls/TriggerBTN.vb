' A Label that acts as a toggle button, with a regular look and an active look made of resource
' images and a text colour, plus a black or maroon one-pixel border. Mouse handlers swap the hover
' and pressed images for the current state. When Trigger is True, each left or right click flips
' TriggerActive; when Trigger is False, clicks always restore the regular look. Link shows the
' hand cursor by handling WM_SETCURSOR, and KillTrigger returns the control to the regular state
' from code.
Imports System.Runtime.InteropServices

Namespace Pelronor.Controls
Public Class TriggerBTN
    Inherits Label
    Implements System.Windows.Forms.IButtonControl


#Region "Variables"
    ''' <summary>
    ''' The regular look is a black text colour with base, normal, hover and pressed images. The
    ''' active set below uses a dark red text colour and reuses the regular pressed image.
    ''' </summary>
    Private Reg_Forecolor As Object = Color.Black
    Private Reg_Background_Base As Image = My.Resources.TriggerBTN_Regular_Background
    Private Reg_Background_Normal As Image = My.Resources.TriggerBTN_Regular_Normal
    Private Reg_Background_Hover As Image = My.Resources.TriggerBTN_Regular_Hover
    Private Reg_Background_Press As Image = My.Resources.TriggerBTN_Regular_Press3
    Private Tri_Forecolor As Color = Color.FromArgb(255, 91, 0, 0)
    Private Tri_Background_Base As Image = My.Resources.TriggerBTN_Active_Background
    Private Tri_Background_Normal As Image = My.Resources.TriggerBTN_Active_Normal
    Private Tri_Background_Hover As Image = My.Resources.TriggerBTN_Active_Hover
    ''' <summary>
    ''' Field initializers run in declaration order, so Reg_Background_Press is already loaded when
    ''' it is copied here.
    ''' </summary>
    Private Tri_Background_Press As Image = Reg_Background_Press

#End Region

#Region "Trigger"
    Property TriggerActive As Boolean = False
    Property AllowDoubleClick As Boolean = False
    Property Link As Boolean = False
    Property IgnoreRightClick As Boolean = False
    Property Trigger As Boolean = False
    ''' <summary>
    ''' True only when Trigger and TriggerActive are both True, so TriggerActive alone changes
    ''' neither the images, the border nor the click behaviour.
    ''' </summary>
    ReadOnly Property IsTriggerActive As Boolean
        Get
            If Trigger = True And TriggerActive = True Then Return True
            Return False
        End Get
    End Property
    <DllImport("user32.dll")> _
    Private Shared Function LoadCursor(ByVal instance As Integer, ByVal nCursorNum As Integer) As Integer
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SetCursor(ByVal nCursorNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' WM_SETCURSOR is sent when the pointer moves within the window. IDC_HAND is the system hand
    ''' cursor, which LoadCursor returns when given a null instance.
    ''' </summary>
    Const WM_SETCURSOR As Integer = &H20
    Const IDC_Default As Long = &H0
    Const IDC_HAND As Long = &H7F89

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        On Error Resume Next

        ' Returning without calling the base handler keeps Windows from setting the default cursor
        ' for this message, so the hand stays for as long as Link is True.
        If m.Msg = WM_SETCURSOR AndAlso Link = True Then
            SetCursor(LoadCursor(&H0, IDC_HAND))
            Return
        End If

        MyBase.WndProc(m)
    End Sub
    Public Sub New()

        On Error Resume Next

        MyBase.BackgroundImage = Reg_Background_Base

        MyBase.ForeColor = Reg_Forecolor
        ' The normal image is scaled to the control size at construction time, and a later resize
        ' does not rescale it.
        Me.Image = New Bitmap(Reg_Background_Normal, Me.Size)

        MyBase.TextAlign = ContentAlignment.MiddleCenter

    End Sub
    Protected Overrides Sub OnMouseDown(ByVal mevent As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next

        ' Right-button presses are dropped before the base handler runs, so MouseDown subscribers
        ' do not see them either.
        If IgnoreRightClick = True And mevent.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

        If mevent.Button = Windows.Forms.MouseButtons.Left Or mevent.Button = Windows.Forms.MouseButtons.Right Then
            If IsTriggerActive Then
                Me.Image = Tri_Background_Press
            Else
                Me.Image = Reg_Background_Press
            End If
        End If


        MyBase.OnMouseDown(mevent)
    End Sub
    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        On Error Resume Next

        If IsTriggerActive Then
            Me.Image = Tri_Background_Hover
        Else
            Me.Image = Reg_Background_Hover
        End If

        MyBase.OnMouseHover(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        On Error Resume Next

        If IsTriggerActive Then
            Me.Image = Tri_Background_Normal
        Else
            Me.Image = Reg_Background_Normal
        End If

        MyBase.OnMouseLeave(e)
    End Sub
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next

        If IgnoreRightClick = True And e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

        ' With Trigger True, the first click makes an inactive control active and the next click,
        ' seeing IsTriggerActive, falls through to the regular look with TriggerActive False. A
        ' control with Trigger False always takes the regular path. OnMouseHover then sets the
        ' hover image for the new state.
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            If Not IsTriggerActive Then
                If Trigger = True Then
                    MyBase.BackgroundImage = Tri_Background_Base
                    MyBase.ForeColor = Tri_Forecolor
                    Me.Image = New Bitmap(Reg_Background_Hover, Me.Size)
                    TriggerActive = True

                    GoTo Cont
                End If
            End If
            MyBase.BackgroundImage = Reg_Background_Base
            MyBase.ForeColor = Reg_Forecolor
            Me.Image = New Bitmap(Reg_Background_Hover, Me.Size)
            TriggerActive = False
Cont:
            OnMouseHover(New System.EventArgs)
        End If

        MyBase.OnMouseClick(e)
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error Resume Next
        ' A double click always refreshes the hover image but raises the DoubleClick event only
        ' when AllowDoubleClick is True.
        OnMouseHover(e)
        If AllowDoubleClick Then MyBase.OnMouseDoubleClick(e)
    End Sub
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)

        If IsTriggerActive = False Then
            ' The rectangle is one pixel smaller than the control so that its right and bottom
            ' edges fall inside the drawable area.
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(New Point(0, 0), New Size(Me.Width - 1, Me.Height - 1)))
        Else
            e.Graphics.DrawRectangle(Pens.Maroon, New Rectangle(New Point(0, 0), New Size(Me.Width - 1, Me.Height - 1)))
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Restores the regular look and clears TriggerActive. incLink turns off the hand cursor and
    ''' incRightClick starts ignoring right clicks; passing False leaves either setting as it was.
    ''' </summary>
    Public Sub KillTrigger(Optional ByVal incLink As Boolean = False, Optional ByVal incRightClick As Boolean = False)
        On Error Resume Next
        If incLink = True Then Me.Link = False
        If incRightClick = True Then Me.IgnoreRightClick = True
        MyBase.BackgroundImage = Reg_Background_Base
        MyBase.ForeColor = Reg_Forecolor
        Me.Image = New Bitmap(Reg_Background_Hover, Me.Size)
        TriggerActive = False
    End Sub
#Region "Button Functions"
    Public Property DialogResult() As System.Windows.Forms.DialogResult Implements System.Windows.Forms.IButtonControl.DialogResult

    Public Sub NotifyDefault(ByVal value As Boolean) Implements System.Windows.Forms.IButtonControl.NotifyDefault

    End Sub

    Public Sub PerformClick() Implements System.Windows.Forms.IButtonControl.PerformClick

    End Sub
#End Region
End Class
End Namespace
