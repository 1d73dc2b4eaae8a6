Namespace SuperContextMenu
    ''' <summary>
    ''' A drop-down that hosts one control. It takes the control's size when shown, closes when
    ''' the control disposes itself, and disposes the control when it closes otherwise.
    ''' </summary>
    Public Class PoperContainer
        Inherits ToolStripDropDown

        Private ReadOnly _content As Control
        Private ReadOnly _host As ToolStripControlHost

        Public Sub New(content As Control)
            _content = content
            _host = New ToolStripControlHost(content)
            _host.Margin = Padding.Empty
            _host.Padding = Padding.Empty
            _host.AutoSize = False
            _host.ControlAlign = ContentAlignment.TopLeft
            Me.Padding = Padding.Empty
            Me.AutoSize = False
            Me.Items.Add(_host)
            AddHandler content.Disposed, Sub() If Not Me.IsDisposed Then Me.Close()
            AddHandler content.SizeChanged, Sub() FitContent()
        End Sub

        Protected Overrides Sub OnOpening(e As System.ComponentModel.CancelEventArgs)
            FitContent()
            MyBase.OnOpening(e)
        End Sub

        Private Sub FitContent()
            _host.Size = _content.Size
            Me.Size = _content.Size
        End Sub

        Protected Overrides Sub OnClosed(e As ToolStripDropDownClosedEventArgs)
            MyBase.OnClosed(e)
            If Not _content.IsDisposed Then _content.Dispose()
        End Sub
    End Class
End Namespace
