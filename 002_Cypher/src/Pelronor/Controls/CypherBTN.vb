Imports System.Windows.Forms
Imports System.Drawing

Namespace Pelronor.Controls
''' <summary>
''' A Label used as an image button. Each mouse event swaps which image is shown, then calls the
''' base handler so that event handlers attached by callers still run.
''' </summary>
Public Class CypherBTN
    Inherits Label

    ''' <summary>
    ''' Idle-state image. The click, double-click and leave handlers all restore this image.
    ''' </summary>
    Public Property NormIMG As Image = Nothing
    Public Property HoveIMG As Image = Nothing
    Public Property PresIMG As Image = Nothing
    Public Property BaseIMG As Image = Nothing
    ''' <summary>
    ''' Selects the layout. True keeps BaseIMG as the background and draws the state image over it
    ''' through Image. False makes the state image itself the background and leaves BaseIMG unused.
    ''' </summary>
    Public Property BackIMG As Boolean = True
    ''' <summary>
    ''' When False, right-button presses and clicks return before the base handler runs. The control
    ''' then never raises MouseDown, MouseClick or MouseDoubleClick for the right button.
    ''' </summary>
    Public Property Allow_RightClick As Boolean = False

    Public Sub New()
        Try
            With Me
                If BackIMG = True Then
                    ' Exit Sub here also skips the Size assignment below, which would otherwise
                    ' read a missing BackgroundImage.
                    If BaseIMG IsNot Nothing Then .BackgroundImage = BaseIMG Else Exit Sub
                    If NormIMG IsNot Nothing Then .Image = NormIMG
                ElseIf BackIMG = False Then
                    If NormIMG IsNot Nothing Then .BackgroundImage = NormIMG Else Exit Sub
                End If
                .BackColor = Color.Transparent
                ' The control takes the pixel size of its background image, so a 120x40 bitmap
                ' gives a 120x40 button.
                .Size = .BackgroundImage.Size
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' WinForms raises MouseHover only after the pointer rests on the control, not when it enters,
    ''' so the hover image appears after a short pause. Nothing changes when HoveIMG is unset.
    ''' </summary>
    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        Try
            With Me
                If HoveIMG IsNot Nothing Then
                    If BackIMG = True Then
                        .BackgroundImage = BaseIMG
                        .Image = HoveIMG
                    Else
                        .BackgroundImage = HoveIMG
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
        MyBase.OnMouseHover(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Returning here also skips MyBase.OnMouseDown, which is what keeps the MouseDown event
        ' from being raised.
        If e.Button = Windows.Forms.MouseButtons.Right And Allow_RightClick = False Then Exit Sub
        Try
            With Me
                If PresIMG IsNot Nothing Then
                    If BackIMG = True Then
                        .BackgroundImage = BaseIMG
                        .Image = PresIMG
                    Else
                        .BackgroundImage = PresIMG
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right And Allow_RightClick = False Then Exit Sub
        Try
            With Me
                ' The press image is undone only when PresIMG exists, because OnMouseDown changes
                ' nothing otherwise.
                If PresIMG IsNot Nothing Then
                    If BackIMG = True Then
                        .BackgroundImage = BaseIMG
                        .Image = NormIMG
                    Else
                        .BackgroundImage = NormIMG
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
        MyBase.OnMouseClick(e)
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right And Allow_RightClick = False Then Exit Sub
        Try
            With Me
                ' Same restore as a single click, so a double-click also ends on the idle image.
                If PresIMG IsNot Nothing Then
                    If BackIMG = True Then
                        .BackgroundImage = BaseIMG
                        .Image = NormIMG
                    Else
                        .BackgroundImage = NormIMG
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
        MyBase.OnMouseDoubleClick(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        Try
            With Me
                ' Either the hover handler or the press handler may have replaced the image, so
                ' leaving restores the idle image when either alternate image is set.
                If PresIMG IsNot Nothing Or HoveIMG IsNot Nothing Then
                    If BackIMG = True Then
                        .BackgroundImage = BaseIMG
                        .Image = NormIMG
                    Else
                        .BackgroundImage = NormIMG
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
        MyBase.OnMouseLeave(e)
    End Sub

End Class
End Namespace
