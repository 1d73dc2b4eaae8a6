Namespace DALNONIXWin
    ''' <summary>
    ''' Base form of the message dialogs: borderless, since each dialog paints its own title.
    ''' </summary>
    Public Class SkinMain
        Inherits Form

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.None
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub
    End Class
End Namespace
