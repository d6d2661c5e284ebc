Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    Public Sub WypelnijTabele()
    End Sub

End Class
