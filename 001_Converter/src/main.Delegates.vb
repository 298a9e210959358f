' Adds to form main a delegate type shaped like a standard event handler, taking sender and
' EventArgs.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Public Delegate Sub Pelronor_Online(ByVal sender As Object, ByVal e As System.EventArgs)

End Class
