' Routes clicks and double-clicks from the seventeen panels BsmPanel60 through BsmPanel76 to the
' handlers written for BsmPanel46, so these panels share that logic. It also declares a delegate
' type that takes two Date values.
Imports System.Drawing.Drawing2D

Partial Public Class BSTimeForm
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub BSGetDatetimeEventHandler(ByVal qishi As Date, ByVal jieshu As Date)

    Private Sub BsmPanel60_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsmPanel60.MouseClick, BsmPanel61.MouseClick, BsmPanel62.MouseClick, BsmPanel63.MouseClick, BsmPanel64.MouseClick, BsmPanel65.MouseClick, BsmPanel66.MouseClick, BsmPanel67.MouseClick, BsmPanel68.MouseClick, BsmPanel69.MouseClick, BsmPanel70.MouseClick, BsmPanel71.MouseClick, BsmPanel72.MouseClick, BsmPanel73.MouseClick, BsmPanel74.MouseClick, BsmPanel75.MouseClick, BsmPanel76.MouseClick
        ' The original sender is passed on, so the shared handler acts on the panel actually
        ' clicked. DirectCast needs a BSMPanel, and every control in the Handles list is one.
        BsmPanel46_MouseClick(DirectCast(sender, BSMPanel), e)
    End Sub

    Private Sub BsmPanel60_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BsmPanel60.DoubleClick, BsmPanel61.DoubleClick, BsmPanel62.DoubleClick, BsmPanel63.DoubleClick, BsmPanel64.DoubleClick, BsmPanel65.DoubleClick, BsmPanel66.DoubleClick, BsmPanel67.DoubleClick, BsmPanel68.DoubleClick, BsmPanel69.DoubleClick, BsmPanel70.DoubleClick, BsmPanel71.DoubleClick, BsmPanel72.DoubleClick, BsmPanel73.DoubleClick, BsmPanel74.DoubleClick, BsmPanel75.DoubleClick, BsmPanel76.DoubleClick
        ' Both arguments are cast before forwarding. The event arguments arriving here must be
        ' MouseEventArgs at run time, or DirectCast raises InvalidCastException.
        BsmPanel46_DoubleClick(DirectCast(sender, BSMPanel), DirectCast(e, System.Windows.Forms.MouseEventArgs))
    End Sub
End Class
