' A Label-based navigation arrow that swaps between normal, hover and pressed images from the
' project resources as the mouse moves over it and presses it. Refresh picks the image set for
' Direction, sets the background and normal images, and must run before the mouse handlers have
' any images to show.
Namespace Pelronor.Controls
Public Class NavBTN
    Inherits Label
    Implements System.Windows.Forms.IButtonControl

#Region "Variables"
    ''' <summary>
    ''' Filled only by Refresh; until then the mouse handlers set Image to Nothing.
    ''' </summary>
    Private Nav_Background As Image
    Private Nav_Normal As Image
    Private Nav_Hover As Image
    Private Nav_Press As Image
    Public Enum DirectionEnum
        Left = 0
        Right = 1
    End Enum
    Property Direction As DirectionEnum = DirectionEnum.Left
#End Region

    Public Sub New()

        On Error Resume Next

        ' Starts at 15 x 36 pixels with no images; the caller has to call Refresh to load them.
        Me.Size = New Size(15, 36)
    End Sub
    ''' <summary>
    ''' Direction is read only here, so changing it has no visible effect until Refresh is called
    ''' again.
    ''' </summary>
    Public Overrides Sub Refresh()
        With Me
            If .Direction = DirectionEnum.Left Then
                Nav_Background = My.Resources.Nav_Left
                Nav_Normal = My.Resources.Nav_Left_Normal
                Nav_Hover = My.Resources.Nav_Left_Hover
                Nav_Press = My.Resources.Nav_Left_Press
            ElseIf .Direction = DirectionEnum.Right Then
Right_Images:    Nav_Background = My.Resources.Nav_Right
                Nav_Normal = My.Resources.Nav_Right_Normal
                Nav_Hover = My.Resources.Nav_Right_Hover
                Nav_Press = My.Resources.Nav_Right_Press
            Else
                .Direction = DirectionEnum.Left
                GoTo Right_Images
            End If
        End With
        MyBase.BackgroundImage = Nav_Background
        MyBase.Image = Nav_Normal

        MyBase.Refresh()
    End Sub
    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        MyBase.Image = Nav_Hover
        MyBase.OnMouseHover(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.Image = Nav_Normal
        MyBase.OnMouseLeave(e)
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the left button shows the pressed image; other buttons leave the current image as
        ' it is.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MyBase.Image = Nav_Press
        End If
        MyBase.OnMouseDown(e)
    End Sub
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' After a left click, the hover image replaces the pressed one because the pointer is
            ' still over the control.
            OnMouseHover(New System.EventArgs)
        End If
        MyBase.OnMouseClick(e)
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
