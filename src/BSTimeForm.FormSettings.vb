' Sets up a rounded, bordered user control: loading starts Timer1, and three designer-visible
' appearance properties each repaint the control when their value changes. MouseLeave handling is
' shared by the control and every child added to it. The control raises MouseLeave only once the
' cursor is outside its whole client area.
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles

Partial Public Class BSTimeForm

    Inherits UserControl

#Region "窗体属性设置"

    Private Sub BSTimeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Timer1.Start()
    End Sub

    Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
        ' Each added child routes its MouseLeave to SubControlLeave, so moving from a child back
        ' onto this control is not treated as leaving it.
        AddHandler e.Control.MouseLeave, New EventHandler(AddressOf SubControlLeave)
        MyBase.OnControlAdded(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)

        ' Moving onto a child fires this control's MouseLeave while the cursor is still inside its
        ' screen rectangle, so the event is swallowed then.
        If (Not Me.RectangleToScreen(Me.ClientRectangle).Contains(Control.MousePosition)) Then
            MyBase.OnMouseLeave(e)
        End If

    End Sub

    Public Sub SubControlLeave(sender As Object, e As EventArgs)
        If (Not Me.RectangleToScreen(Me.ClientRectangle).Contains(Control.MousePosition)) Then
            ' This calls the base method directly, so the control's own MouseLeave is raised once
            ' the cursor has left both the child and this control.
            MyBase.OnMouseLeave(e)
        End If
    End Sub

    '边角弧度
    <Description("边角弧度."), Browsable(True), Category("参数设置"), DefaultValue(GetType(Integer), "0")>
    Public Property Radian() As Integer
        Get
            Return _radian
        End Get
        Set(value As Integer)
            If _radian <> value Then
                ' A repaint is queued only for a changed value, and because Invalidate only queues
                ' a repaint, it runs after the field below is stored.
                MyBase.Invalidate()
            End If
            _radian = value
        End Set
    End Property

    <Description("外框颜色."), Browsable(True), Category("参数设置"), DefaultValue(GetType(Color), "255,255,255,255")>
    Public Property LineColor() As Color
        Get
            Return _linecolor
        End Get
        Set(value As Color)
            If _linecolor <> value Then
                MyBase.Invalidate()
            End If
            _linecolor = value
        End Set
    End Property

    <Description("背景颜色."), Browsable(True), Category("参数设置"), DefaultValue(GetType(Color), "255,255,255,255")>
    Public Property mBackColor() As Color
        Get
            Return _backcolor
        End Get
        Set(value As Color)
            If _backcolor <> value Then
                MyBase.Invalidate()
            End If
            _backcolor = value
            ' _tempColor is reset to the new background colour on every assignment.
            _tempColor = _backcolor
        End Set
    End Property

#End Region

End Class
