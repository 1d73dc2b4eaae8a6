' A custom-painted panel that draws a rounded border, an optional focus border or focus fill, a
' glow that follows the cursor, a background fill, text and an icon, all from the Paint handler.
' Timer1 polls the cursor position so the glow keeps moving even while the cursor is over child
' controls. Timer2 steps a shared counter up or down to darken or restore the background on a left
' press or on mouse enter and leave, while _tempColor keeps the undarkened base colour. Setting
' IsFocus to True clears IsFocus on every other BSMPanel under the same parent, so at most one of
' them shows focus. MouseLeave is raised only once the cursor is really outside the panel, even
' when it leaves through a child control.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Imports DalnoNix.BS.CG.WindowUI

<ToolboxItem(False)> Partial Public Class BSMPanel
    Inherits Panel

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' Double buffering with all painting in WM_PAINT keeps the frequent repaints from the
        ' timers and mouse moves from flickering.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' UserPaint lets the Paint handler draw the whole surface itself.
        Me.SetStyle(ControlStyles.UserPaint, True)

        Me.Size = New Size(100, 33)


        ' Applies the style bits set above to the control.
        Me.UpdateStyles()

        InitializeComponent()

        ' Timer1 is started only after InitializeComponent, and it keeps polling the cursor for
        ' the glow for as long as the panel is alive.
        Timer1.Start()
    End Sub
#Region "控件控制事件"

#Region "事件封装"
    ''' <summary>
    ''' Each child control gets its MouseLeave wired to SubControlLeave, so leaving the panel
    ''' through a child still raises the panel's MouseLeave.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
        Dim tem As Control = e.Control
        AddHandler tem.MouseLeave, AddressOf Me.SubControlLeave

        MyBase.OnControlAdded(e)
    End Sub
    ''' <summary>
    ''' Moving onto a child control raises MouseLeave on the panel, so the event is passed on only
    ''' when the cursor is outside the panel's screen rectangle. This keeps the enter and leave
    ''' animation from reversing while the cursor hovers over children.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        Dim mypoint = Me.RectangleToScreen(Me.ClientRectangle)


        If mypoint.Contains(MousePosition) = False Then
            MyBase.OnMouseLeave(e)
        End If
    End Sub
    ''' <summary>
    ''' Runs when the cursor leaves a child control and applies the same screen-rectangle test, then
    ''' raises the panel's own MouseLeave, which runs BSMPanel_MouseLeave.
    ''' </summary>
    Public Sub SubControlLeave(sender As Object, e As EventArgs)
        Dim mypoint = Me.RectangleToScreen(Me.ClientRectangle)


        If mypoint.Contains(MousePosition) = False Then
            MyBase.OnMouseLeave(e)
        End If
    End Sub
#End Region
#End Region
#Region "参数设置"
#Region "普通属性"
    Private _radian As Integer = 0
    <Browsable(True), Category("参数设置"),
     Description("边角弧度."), DefaultValue(GetType(Integer), "0")>
    Public Property Radian As Integer
        Get
            Return _radian
        End Get
        Set(value As Integer)
            ' Invalidate only queues a repaint, so the new value stored on the next line is
            ' already in place when painting happens.
            If _radian <> value Then Me.Invalidate()

            _radian = value

        End Set
    End Property


    Private _bsnumber As Integer = 0
    <Browsable(True), Category("参数设置"),
     Description("控件序号."), DefaultValue(GetType(Integer), "0")>
    Public Property BSNumber As Integer
        Get
            Return _bsnumber
        End Get
        Set(value As Integer)
            _bsnumber = value
        End Set
    End Property
    Private _linecolor As Color = Color.FromArgb(255, 255, 255, 255)
    <Browsable(True), Category("参数设置"),
     Description("外框颜色."), DefaultValue(GetType(Color), "255,255,255,255")>
    Public Property LineColor As Color
        Get
            Return _linecolor
        End Get
        Set(value As Color)
            If _linecolor <> value Then Me.Invalidate()

            _linecolor = value

        End Set
    End Property

    Private _backcolor As Color = Color.FromArgb(255, 255, 255, 255)
    <Browsable(True), Category("参数设置"),
     Description("背景颜色."), DefaultValue(GetType(Color), "255,255,255,255")>
    Public Property mBackColor As Color
        Get
            Return _backcolor
        End Get
        Set(value As Color)
            If _backcolor <> value Then Me.Invalidate()

            _backcolor = value
            ' Resetting _tempColor makes the press and hover animation darken from the colour that
            ' was last set explicitly, not from an already darkened value.
            _tempColor = _backcolor

        End Set
    End Property

    Private _lineland As Integer = 1

    <Browsable(True), Category("参数设置"),
    Description("边框厚度."), DefaultValue(GetType(Integer), "1")>
    Public Property LineLand As Integer
        Get
            Return _lineland
        End Get
        Set(value As Integer)
            If _lineland <> value Then Me.Invalidate()

            _lineland = value
        End Set
    End Property


    Private _Highlightframe As Boolean = True

    <Browsable(True), Category("参数设置"),
    Description("是否显示高光外框."), DefaultValue(GetType(Boolean), "True")>
    Public Property Highlightframe As Boolean
        Get
            Return _Highlightframe
        End Get
        Set(value As Boolean)
            _Highlightframe = value
        End Set
    End Property
    Private _HighlightSmoothcolor As Color = Color.FromArgb(255, 255, 255, 255)

    <Browsable(True), Category("参数设置"),
    Description("背景渐变颜色."), DefaultValue(GetType(Color), "255,255,255,255")>
    Public Property BSHighlightSmoothColor As Color
        Get
            Return _HighlightSmoothcolor
        End Get
        Set(value As Color)
            If _HighlightSmoothcolor <> value Then Me.Invalidate()

            _HighlightSmoothcolor = value

        End Set
    End Property

    Private _LineFocuscolor As Color = Color.FromArgb(255, 255, 255, 255)
    <Browsable(True), Category("参数设置"),
     Description("当处于焦点是外框颜色."), DefaultValue(GetType(Color), "255,255,255,255")>
    Public Property LineFocuscolor As Color
        Get
            Return _LineFocuscolor
        End Get
        Set(value As Color)
            If _LineFocuscolor <> value Then Me.Invalidate()

            _LineFocuscolor = value
        End Set
    End Property

    Private _TurnOnFocus As Boolean = False
    <Browsable(True), Category("参数设置"),
     Description("是否开启焦点效果."), DefaultValue(GetType(Boolean), "False")>
    Public Property TurnOnFocus As Boolean
        Get
            Return _TurnOnFocus
        End Get
        Set(value As Boolean)
            If _TurnOnFocus <> value Then
                _TurnOnFocus = value
                Me.Invalidate()
            End If


        End Set
    End Property

    Private _IsFocus As Boolean = False

    ''' <summary>
    ''' Runtime-only state that selects the focus border or fill during Drawing.
    ''' </summary>
    Public Property IsFocus As Boolean
        Get
            Return _IsFocus
        End Get
        Set(value As Boolean)
            ' Only a real change does any work. Because of that, siblings switched to False do not
            ' walk the list again, and the recursion stops after one level.
            If _IsFocus <> value Then
                _IsFocus = value
                If _IsFocus = True Then
                    Try
                        ' When the panel has no parent, reading Controls throws and the outer Try
                        ' swallows it, so the panel still takes focus and repaints.
                        Dim b As Object = Me.Parent
                        For Each c As Control In b.Controls
                            Try
                                If TypeOf c Is BSMPanel Then
                                    If Not c.Equals(Me) Then

                                        Dim sibling As BSMPanel = c

                                        sibling.IsFocus = False
                                    End If
                                End If
                            Catch
                            End Try

                        Next
                    Catch ex As Exception
                    End Try

                End If
                Me.Invalidate()
            End If


        End Set
    End Property


    Private _Downeffect As Boolean = False

    <Browsable(True), Category("参数设置"),
     Description("是否开启鼠标按下的特效.")>
    Public Property Downeffect As Boolean
        Get
            Return _Downeffect
        End Get
        Set(value As Boolean)
            _Downeffect = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Paints in layers in this order: outer border, focus border, glow, inner fill, text and then
    ''' icon. Each later layer covers the earlier ones where they overlap.
    ''' </summary>
    Public Sub Drawing(ByVal g As Graphics)

        ' The border pen is centred on the path, so the rectangle is inset by half the width,
        ' rounded up. For example, with LineLand 3 the rectangle starts at (2,2) and measures
        ' Width-5 by Height-5.
        Dim linepoint As New Point(Math.Ceiling(LineLand / 2), Math.Ceiling(LineLand / 2))

        Dim linesize As New Size(Me.Size.Width - LineLand - 2, Me.Size.Height - LineLand - 2)

        GDIHelper.InitializeGraphics(g)
        Dim rect As New Rectangle(linepoint, linesize)
        Dim round As New RoundRectangle(rect, New CornerRadius(Radian))

        '画外框
        GDIHelper.DrawPathOuterBorder(g, round, LineColor, LineLand)


        ' The focus border is drawn over the normal border with the same width, so it replaces the
        ' normal border colour while focus is on.
        If TurnOnFocus And IsFocus Then
            If FocusIsFullColor Then
                GDIHelper.DrawPathOuterBorder(g, round, FocusFullColor, LineLand)
            Else
                GDIHelper.DrawPathOuterBorder(g, round, LineFocuscolor, LineLand)
            End If
        End If


        '是否显示鼠标拂过时显示的高光外框
        If Highlightframe = True Then
            ' The glow is an ellipse the size of the control centred on the polled cursor point.
            ' For a 100x33 panel with the cursor at (50,16), it spans (0,-0.5) to (100,32.5).
            Dim path As New Drawing2D.GraphicsPath()

            path.AddEllipse(CType(_mMousPosit.X - (Me.Width / 2), Single), CType(_mMousPosit.Y - (Me.Height / 2), Single),
                            CType(Me.Width, Single), CType(Me.Height, Single))

            Dim pthGrBrush As New Drawing2D.PathGradientBrush(path)

            ' The centre is fully opaque and the edge is fully transparent, which gives a soft
            ' radial glow in the base colour.
            pthGrBrush.CenterColor = Color.FromArgb(255, BSHighlightSmoothColor.R, BSHighlightSmoothColor.G, BSHighlightSmoothColor.B)

            Dim colors As Color() = {Color.FromArgb(0, BSHighlightSmoothColor.R, BSHighlightSmoothColor.G, BSHighlightSmoothColor.B)}
            pthGrBrush.SurroundColors = colors
            g.FillEllipse(pthGrBrush, CType(_mMousPosit.X - (Me.Width / 2), Single), CType(_mMousPosit.Y - (Me.Height / 2), Single),
                          CType(Me.Width, Single), CType(Me.Height, Single))
            pthGrBrush.Dispose() : path.Dispose()
        End If


        ' The inner fill sits inside the border stroke. With LineLand 3 the corner moves from
        ' (2,2) to (3,3) and the size shrinks by 2 more, to Width-7 by Height-7, while the corner
        ' radius is halved.
        linepoint.Offset(LineLand \ 2, LineLand \ 2)

        linesize.Width -= (LineLand - 1)
        linesize.Height -= (LineLand - 1)


        Dim rect2 As New Rectangle(linepoint, linesize)
        Dim round2 As New RoundRectangle(rect2, New CornerRadius(CInt(Radian / 2)))

        '填充为背景颜色
        If TurnOnFocus = True And IsFocus = True And FocusIsFullColor = True Then
            ' The fill is drawn after the glow, so inside round2 the glow shows only where the
            ' fill colour is not fully opaque.
            GDIHelper.FillRectangle(g, round2, FocusFullColor)
        Else
            GDIHelper.FillRectangle(g, round2, mBackColor)
        End If



        ' The text box starts at (1,1) and uses the full control size, not the inner rectangle, so
        ' alignment is measured against the whole panel.
        Dim myrect As New Rectangle(1, 1, Me.Width, Me.Height)
        Dim strformat As New StringFormat
        strformat.Alignment = BSStringFormatAlignment
        strformat.LineAlignment = BSStringFormatLineAlignment


        Dim mybrush As New SolidBrush(BSTextColor)
        ' Text that is empty or only whitespace is not drawn.
        If BSText.Trim <> "" Then
            g.DrawString(BSText, BSTextFont, mybrush, myrect, strformat)
        End If

        Dim size As Size = BSIcoSize
        ' The icon is stretched to BSIcoSize and drawn at BSIcoPoint in client coordinates, on top
        ' of everything else.
        If Not _BSIcoImage Is Nothing Then
            g.DrawImage(_BSIcoImage, New Rectangle(BSIcoPoint.X, BSIcoPoint.Y, size.Width, size.Height))
        End If
    End Sub
    Private Sub BSMPanel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Me.Drawing(e.Graphics)
    End Sub


    ''' <summary>
    ''' Repaints on every move inside the panel so the glow tracks the cursor. Timer1 covers the
    ''' times when the cursor is over children.
    ''' </summary>
    Private Sub BSMPanel_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Highlightframe = True Then
            Me.Invalidate()
        End If

    End Sub
    Private _mMousPosit As Point
    ''' <summary>
    ''' Written only by Timer1 in client coordinates, and Drawing reads the backing field directly.
    ''' </summary>
    Private Property MousPosit As Point
        Get
            Return _mMousPosit
        End Get
        Set(value As Point)

            ' A repaint is requested only when the point changed and the cursor is inside the
            ' panel's screen rectangle, so a cursor moving elsewhere on screen causes no repaints.
            If _mMousPosit <> value Then
                _mMousPosit = value
                If Highlightframe = True Then
                    Dim mypoint = Me.RectangleToScreen(Me.ClientRectangle)


                    If mypoint.Contains(MousePosition) = True Then
                        Me.Invalidate()
                    End If

                End If

            End If

        End Set
    End Property

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        MousPosit = Me.PointToClient(Cursor.Position)

        ' When Text equals this txt field, both timers stop and the panel disposes itself from
        ' inside its own tick.
        If Me.Text = DalnoNix.txt.描述显示内容字段名 Then
            Timer1.Stop()
            Timer2.Stop()
            Me.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Any click makes this panel the only focused BSMPanel among its siblings.
    ''' </summary>
    Private Sub BSMPanel_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        Me.IsFocus = True
    End Sub

    ''' <summary>
    ''' A left press counts upward by 2 to darken the background, and a release counts downward to
    ''' restore it.
    ''' </summary>
    Private Sub BSMPanel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If Me.Downeffect = True Then
                _fangxiang = 2
                Timer2.Start()
            End If
        End If
    End Sub

    Private Sub BSMPanel_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If Me.Downeffect = True Then
                _fangxiang = -2
                Timer2.Start()
            End If
        End If
    End Sub

    Private _tempColor As Color = Color.FromArgb(255, 255, 255, 255)

    ''' <summary>
    ''' Darkening amount, kept within 0 to 20. It is shared by the press effect and the enter and
    ''' leave effect, so combining them never darkens by more than 20.
    ''' </summary>
    Private _jishu As Integer = 0
    ''' <summary>
    ''' Step per tick: +2 darkens, -2 restores, and 0 means no direction has been set yet.
    ''' </summary>
    Private _fangxiang As Integer = 0
    ''' <summary>
    ''' Starting from 0 with +2, the counter passes through 2, 4 and so on up to 20, and each of
    ''' those ticks repaints with every channel lowered by that amount. The next tick reaches 22,
    ''' which is clamped to 20, and the timer stops without recomputing the colour. Counting down
    ''' ends the same way at 0, which leaves the base colour in place.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        _jishu += _fangxiang

        If _jishu >= 0 And _jishu <= 20 Then
            ' Writes the field directly instead of using mBackColor, so _tempColor keeps the
            ' undarkened base colour.
            Me._backcolor = ChangeColor(Me._tempColor, _jishu)
            Me.Invalidate()
        Else

            If _jishu < 0 Then _jishu = 0
            If _jishu > 20 Then _jishu = 20

            Timer2.Stop()

        End If

    End Sub

    ''' <summary>
    ''' Subtracts the factor from each RGB channel, clamps each one to 0..255 and keeps alpha. For
    ''' example, (200,10,255) with factor 20 becomes (180,0,235), and a negative factor lightens the
    ''' colour.
    ''' </summary>
    Public Shared Function ChangeColor(color As Color, correctionFactor As Single) As Color
        Dim red As Single = CType(color.R, Single)
        Dim green As Single = CType(color.G, Single)
        Dim blue As Single = CType(color.B, Single)

        red -= correctionFactor
        green -= correctionFactor
        blue -= correctionFactor

        If red < 0 Then
            red = 0
        End If
        If red > 255 Then
            red = 255
        End If

        If green < 0 Then
            green = 0
        End If
        If green > 255 Then
            green = 255
        End If

        If blue < 0 Then
            blue = 0
        End If
        If blue > 255 Then
            blue = 255
        End If

        Return Color.FromArgb(color.A, CType(red, Integer), CType(green, Integer), CType(blue, Integer))
    End Function


    ''' <summary>
    ''' With InAndOutEffect on, entering starts darkening, and the MouseLeave filtering above keeps
    ''' moves onto child controls from counting as leaving.
    ''' </summary>
    Private Sub BSMPanel_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        If Me.InAndOutEffect Then
            _fangxiang = 2
            Timer2.Start()
        End If
    End Sub

    Private Sub BSMPanel_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        If Me.InAndOutEffect Then
            _fangxiang = -2
            Timer2.Start()
        End If
    End Sub

    Private _InAndOutEffect As Boolean = False
    <Browsable(True), Category("参数设置"),
    Description("鼠标进出效果."), DefaultValue(GetType(Boolean), "False")>
    Public Property InAndOutEffect As Boolean
        Get
            Return _InAndOutEffect
        End Get
        Set(value As Boolean)

            If _InAndOutEffect <> value Then
                _InAndOutEffect = value
                Me.Invalidate()
            End If

        End Set
    End Property

    Private _FocusIsFullColor As Boolean = False
    <Browsable(True), Category("参数设置"),
    Description("是焦点时是否满颜色填充."), DefaultValue(GetType(Boolean), "False")>
    Public Property FocusIsFullColor As Boolean
        Get
            Return _FocusIsFullColor
        End Get
        Set(value As Boolean)
            If _FocusIsFullColor <> value Then
                _FocusIsFullColor = value
                Me.Invalidate()
            End If

        End Set
    End Property

    Private _FocusFullColor As Color = Color.FromArgb(255, 255, 255, 255)
    <Browsable(True), Category("参数设置"),
    Description("当处于焦点满填充颜色."), DefaultValue(GetType(Color), "255,255,255,255")>
    Public Property FocusFullColor As Color
        Get
            Return _FocusFullColor
        End Get
        Set(value As Color)
            ' Same pattern as the other setters: the repaint is only queued, so storing the value
            ' afterwards is enough.
            If _FocusFullColor <> value Then
                Me.Invalidate()
            End If


            _FocusFullColor = value
        End Set
    End Property



    Private _BSTextColor As Color = Color.FromArgb(0, 0, 0)
    <Browsable(True), Category("参数设置"),
    Description("字体颜色.")>
    Public Property BSTextColor As Color
        Get
            Return _BSTextColor
        End Get
        Set(value As Color)
            _BSTextColor = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Default text font is the family named by txt.默认文本字体 at size 9.
    ''' </summary>
    Private _BSTextFont As New Font(txt.默认文本字体, 9)
    <Browsable(True), Category("参数设置"),
       Description("字体.")>
    Public Property BSTextFont As Font
        Get
            Return _BSTextFont
        End Get
        Set(value As Font)
            _BSTextFont = value
            Me.Invalidate()
        End Set
    End Property

    Private _BSText As String = ""
    <Browsable(True), Category("参数设置"),
        Description("显示文本.")>
    Public Property BSText As String
        Get
            Return _BSText
        End Get
        Set(value As String)
            _BSText = value
            Me.Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Nothing on an enum gives its zero value, StringAlignment.Near, so text defaults to the left.
    ''' </summary>
    Private _BSStringFormatAlignment As StringAlignment = Nothing
    <Browsable(True), Category("参数设置"),
    Description("文本水平对齐方式.")>
    Public Property BSStringFormatAlignment As StringAlignment
        Get
            Return _BSStringFormatAlignment
        End Get
        Set(value As StringAlignment)
            _BSStringFormatAlignment = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Likewise, the default is Near, which places the text at the top.
    ''' </summary>
    Private _BSStringFormatLineAlignment As StringAlignment = Nothing
    <Browsable(True), Category("参数设置"),
    Description("文本垂直对齐方式.")>
    Public Property BSStringFormatLineAlignment As StringAlignment
        Get
            Return _BSStringFormatLineAlignment
        End Get
        Set(value As StringAlignment)
            _BSStringFormatLineAlignment = value
            Me.Invalidate()
        End Set
    End Property



    Private _BSIcoImage As Bitmap
    <Browsable(True), Category("参数设置"),
     Description("图标.")>
    Public Property BSIcoImage As Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(value As Bitmap)
            ' Both branches store the value that was passed in, and every assignment repaints,
            ' including clearing the icon.
            If value Is Nothing Then
                _BSIcoImage = Nothing
            Else
                _BSIcoImage = value

            End If


            Me.Invalidate()
        End Set
    End Property
    Private _BSIcoSize As Size = New Size(16, 16)
    <Browsable(True), Category("参数设置"),
        Description("图标大小.")>
    Public Property BSIcoSize As Size
        Get
            Return _BSIcoSize
        End Get
        Set(value As Size)
            _BSIcoSize = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Defaults to (0,0), the top-left corner of the client area.
    ''' </summary>
    Private _BSIcoPoint As Point
    <Browsable(True), Category("参数设置"),
        Description("图标位置.")>
    Public Property BSIcoPoint As Point
        Get
            Return _BSIcoPoint
        End Get
        Set(value As Point)
            _BSIcoPoint = value
            Me.Invalidate()
        End Set
    End Property
#End Region

End Class
