' Draws a toggle switch: a rounded-rectangle track with a circular knob that slides between its
' left and right ends. Each property setter compares the new value with the stored one, and on a
' change raises BSChange and, for every property except Position, repaints. Setting BSCheck also
' raises BSCheckChange and starts Timer1. Each tick then moves the shared fulloffset field by 5
' pixels toward the end that matches the check state, and stops the timer at that end. Paint
' passes the Graphics to Drawing, which reads all of these values, so a click animates the knob
' through repeated repaints.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design

Public Class BSCheckBoxX

    ''' <summary>
    ''' Every setter except BSCheck raises this before it stores the new value, so a handler that
    ''' reads the property still sees the old one.
    ''' </summary>
    Public Event BSChange() '事改变事件
    ''' <summary>
    ''' Only the BSCheck setter raises this, after the new value is stored.
    ''' </summary>
    Public Event BSCheckChange() '事改变事件
#Region "设置"
    Dim _position As Point
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Point), "0,0"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("位置.")> _
    Public Property Position() As Point
        Get
            Return _position
        End Get
        Set(ByVal value As Point)
            ' No Invalidate here, so a new Position shows only at the next repaint. Drawing uses
            ' it as the origin of the track.
            If _position <> value Then
                RaiseEvent BSChange()
            End If
            _position = value
        End Set
    End Property
    Dim _size As New Size(70, 30)
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Size), "70,30"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("大小.")> _
    Public Property mSize() As Size
        Get
            Return _size
        End Get
        Set(ByVal value As Size)
            If _size <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If
            _size = value
            ' Also resizes the control itself, so the track that Drawing computes from Me.Size
            ' follows this value.
            Size = _size
        End Set
    End Property
    Dim _radian As Integer = 13
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Integer), "13"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("边角弧度.")> _
    Public Property Radian() As Integer
        Get
            Return _radian
        End Get
        Set(ByVal value As Integer)
            If _radian <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If

            _radian = value
        End Set
    End Property
    Dim _linecolor As Color = Color.FromArgb(255, 192, 192, 192)
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Color), "255,255,255,255"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("外框颜色.")> _
    Public Property LineColor() As Color
        Get
            Return _linecolor
        End Get
        Set(ByVal value As Color)
            If _linecolor <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If
            _linecolor = value
        End Set
    End Property
    Dim _backcolor As Color = Color.FromArgb(255, 235, 235, 235)
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Color), "255,235,235,235"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("背景颜色.")> _
    Public Property mBackColor() As Color
        Get
            Return _backcolor
        End Get
        Set(ByVal value As Color)
            If _backcolor <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If
            _backcolor = value
        End Set
    End Property
    Dim _focuslinecolor As Color = Color.FromArgb(255, 255, 255, 255)
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Color), "255,255,255,255"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("焦点外框颜色.")> _
    Public Property FocusLineColor() As Color
        Get
            Return _focuslinecolor
        End Get
        Set(ByVal value As Color)
            If _focuslinecolor <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If
            _focuslinecolor = value
        End Set
    End Property
    Dim _focusbackcolor As Color = Color.FromArgb(255, 60, 179, 113)
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Color), "255,60,179,113"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("焦点背景颜色.")> _
    Public Property mFocusBackColor() As Color
        Get
            Return _focusbackcolor
        End Get
        Set(ByVal value As Color)
            If _focusbackcolor <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If
            _focusbackcolor = value
        End Set
    End Property
    Dim _fullcolor As Color = Color.FromArgb(255, 255, 255, 255)
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Color), "255,255,255,255"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("圆颜色.")> _
    Public Property FullColor() As Color
        Get
            Return _fullcolor
        End Get
        Set(ByVal value As Color)
            If _fullcolor <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If
            _fullcolor = value
        End Set
    End Property
    Dim _lineland As Integer = 2
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Integer), "2"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("边框厚度.")> _
    Public Property LineLand() As Integer
        Get
            Return _lineland
        End Get
        Set(ByVal value As Integer)
            If _lineland <> value Then
                RaiseEvent BSChange()
                Invalidate()
            End If
            _lineland = value
        End Set
    End Property
    Dim _Check As Boolean = False
    <CategoryAttribute("文本设置"), DefaultValueAttribute(GetType(Boolean), "False"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("选中状态.")> _
    Public Property BSCheck() As Boolean
        Get
            Return _Check
        End Get
        Set(ByVal value As Boolean)
            If _Check <> value Then
                ' The value is stored before the timer starts and before the events are raised, so
                ' Tick and any handlers already see the new state.
                _Check = value
                Me.Timer1.Start()
                RaiseEvent BSChange()
                RaiseEvent BSCheckChange()
                Invalidate()
            End If
        End Set
    End Property
#End Region

    Private Sub BSCheckBoxX_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Drawing(e.Graphics)
    End Sub
    Public Sub Drawing(ByVal g As Graphics)
        Dim m_DrawRegion As Point = Me.Position
        ' Insets the track by half the border width plus one, so a thick border is not clipped.
        ' With LineLand 2, the offset is 2 on each axis, and a 70x30 control gives a 65x25 track.
        m_DrawRegion.Offset(CInt(LineLand / 2 + 1), CInt(LineLand / 2 + 1))
        Dim m_DrawSize As Size = New Size(Me.Size.Width - LineLand - 3, Me.Size.Height - LineLand - 3)
        BS.CG.WindowUI.GDIHelper.InitializeGraphics(g)
        Dim rec As Rectangle = New Rectangle(m_DrawRegion, m_DrawSize)
        Dim path As BS.CG.WindowUI.RoundRectangle = New BS.CG.WindowUI.RoundRectangle(rec, New BS.CG.WindowUI.CornerRadius(Me.Radian))
        If BSCheck = True Then
            BS.CG.WindowUI.GDIHelper.FillRectangle(g, path, mFocusBackColor)
            BS.CG.WindowUI.GDIHelper.DrawPathOuterBorder(g, path, FocusLineColor, LineLand)
        Else
            BS.CG.WindowUI.GDIHelper.FillRectangle(g, path, mBackColor)
            BS.CG.WindowUI.GDIHelper.DrawPathOuterBorder(g, path, LineColor, LineLand)
        End If
        ' The knob is a circle whose diameter comes from the height alone. For a height of 30 and
        ' LineLand 2, the diameter is 21, drawn at (4 + fulloffset, 4).
        Dim rec2 As Rectangle = New Rectangle(LineLand + 2 + fulloffset, LineLand + 2, Me.Height - LineLand * 2 - 5, Me.Height - LineLand * 2 - 5)
        BS.CG.WindowUI.GDIHelper.FillEllipse(g, rec2, FullColor)
    End Sub



    ''' <summary>
    ''' The knob's horizontal travel in pixels. Tick changes it, and Drawing adds it to the knob's x
    ''' position. 0 is the unchecked, leftmost end.
    ''' </summary>
    Dim fulloffset As Integer = 0
    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        If BSCheck = True Then
            fulloffset += 5
            ' The right limit is Width − (LineLand/2 + 1)·2 − (Height − 2·LineLand). For a 70x30
            ' control with LineLand 2 that is 70 − 4 − 26 = 40. At 45 the test passes, so the
            ' offset is clamped back to 40 and the timer stops.
            If fulloffset + ((LineLand / 2) + 1) * 2 + (Me.Height - LineLand * 2) > Me.Width Then
                fulloffset = CInt(Me.Width - ((LineLand / 2) + 1) * 2 - (Me.Height - LineLand * 2))
                Me.Timer1.Stop()
            End If
        Else
            fulloffset -= 5
            ' Stepping past zero clamps the offset to the left end and stops the timer. The next
            ' BSCheck change restarts it.
            If fulloffset < 0 Then
                fulloffset = 0
                Me.Timer1.Stop()
            End If
        End If
        Invalidate()
    End Sub

    Private Sub BSCheckBoxX_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Goes through the property instead of the field, so a click raises both events and starts
        ' the slide animation.
        Me.BSCheck = Not Me.BSCheck
    End Sub
End Class
