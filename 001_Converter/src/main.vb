Partial Public Class main
    Inherits System.Windows.Forms.Form

    '=======================-----===================+++++++=========
    '=======================-----===================+++++++=========
    '=======================-----===================+++++++=========
    ''' <summary>
    ''' Declared as Object, so no Handles clause can name an event of these fields; their events can
    ''' only be hooked with AddHandler on a reference of the control's own type.
    ''' </summary>
    Protected Friend WithEvents SPC_Cooking_Nav_Up As Object
    Protected Friend WithEvents SPC_Cooking_Nav_Dw As Object
    '=======================-----===================+++++++=========
    '=======================-----===================+++++++=========
End Class
