' Draws a panel as a white rounded box with a border, an optional icon at Offset, one line of
' BSText to the icon's right, and a horizontal divider. Each appearance setter only stores its
' field and calls Invalidate. OnPaint then rebuilds the whole picture in DrawBorder from those
' fields, sizing every shape from the current Width and Height, which is why Resize also
' invalidates.
Imports DalnoNix.BS.CG.WindowUI
Imports System.IO, System.ComponentModel, System.Drawing.Drawing2D

<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class BSPanelTag : Inherits BSPanel

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New(ByVal container As System.ComponentModel.IContainer)
    ' Designer constructor: it runs the parameterless constructor first, then registers with the
    ' container so that disposing the container also disposes this panel.
    MyClass.New()

    'Windows.Forms 类撰写设计器支持所必需的
    If (Not container Is Nothing) Then
      container.Add(Me)
    End If

  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    'This call is required by the Windows Form Designer. 
    InitializeComponent()
  End Sub
  ''' <summary>控件内部的偏移量</summary>
  ''' 
  <System.ComponentModel.Description("控件内部的偏移量"), DefaultValue(GetType(Point), "15,15")>
  <Category("TXProperties"), Browsable(True)>
  Property Offset() As Point
    Get
      Return _Offset
    End Get
    Set(ByVal vNewValue As Point)
      _Offset = vNewValue
      Invalidate()
    End Set
  End Property
  ''' <summary>
  ''' A Size converted to a Point. Keep 15,15 equal to the DefaultValue attribute, as CornerRadius
  ''' and TopLineHeight do with their initializers, so the designer compares against the right
  ''' default when deciding what to serialize.
  ''' </summary>
  Private _Offset As Point = New Size(15, 15)

  ''' <summary>图标</summary>
  ''' 
  <System.ComponentModel.Description("图标")>
  <Category("BS")>
  Property BSIcoImage() As Bitmap
    Get
      Return _BSIcoImage
    End Get
    Set(ByVal vNewValue As Bitmap)
      If vNewValue Is Nothing Then
        _BSIcoImage = Nothing
      Else
        _BSIcoImage = vNewValue
      End If
      Invalidate()
    End Set
  End Property
  Private _BSIcoImage As Bitmap

  ''' <summary>文本</summary>
  ''' 
  Property BSText() As String
    Get
      Return _BSText
    End Get
    Set(ByVal vNewValue As String)
      _BSText = vNewValue
      Invalidate()
    End Set
  End Property
  Private _BSText As String = "我怎么知道我不好，你没说【1】"
  ''' <summary>字体</summary>
  ''' 
  Property BSTextFont() As Font
    Get
      Return _BSTextFont
    End Get
    Set(ByVal vNewValue As Font)
      _BSTextFont = vNewValue
      Invalidate()
    End Set
  End Property
  Private _BSTextFont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
  ''' <summary>顶部线条的颜色</summary>
  ''' 
  Property BSTopLineColor() As Color
    Get
      Return _BSTopLineColor
    End Get
    Set(ByVal vNewValue As Color)
      _BSTopLineColor = vNewValue
      Invalidate()
    End Set
  End Property
  Private _BSTopLineColor As Color = Color.FromArgb(232, 232, 232)

  ''' <summary>字体颜色</summary>
  ''' 
  Property BSTextColor() As Color
    Get
      Return _BSTextColor
    End Get
    Set(ByVal vNewValue As Color)
      _BSTextColor = vNewValue
      Invalidate()
    End Set
  End Property
  Private _BSTextColor As Color = Color.FromArgb(102, 102, 102)

  ''' <summary>顶部背景颜色</summary>
  ''' 
  Property BSBackColor() As Color
    Get
      Return _BorderColor
    End Get
    Set(ByVal vNewValue As Color)
      _BorderColor = vNewValue
      Invalidate()
    End Set
  End Property

  ''' <summary>图标大小</summary>
  ''' 
  <System.ComponentModel.Description("图标大小")>
  <Category("BS")>
  Property BSIcoSize() As Size
    Get
      Return _BSIcoSize
    End Get
    Set(ByVal vNewValue As Size)
      _BSIcoSize = vNewValue
      Invalidate()
    End Set
  End Property
  Private _BSIcoSize As New Size(16, 16)


  Private _CornerRadius As Integer = 1

  ''' <summary>圆角的半径值</summary>
  ''' <remarks>1代表四个角都没有圆角.</remarks>
  ''' 
  <DefaultValue(1)>
  <Category("TXProperties")>
  <Description("圆角的半径值")>
  <Browsable(True)>
  Property CornerRadius() As Integer
    Get
      Return _CornerRadius
    End Get
    Set(ByVal vNewValue As Integer)
      _CornerRadius = vNewValue
      Invalidate()
    End Set
  End Property


  ''' <summary>TopLineHeight线条高度</summary>
  ''' <remarks>TopLineHeight.</remarks>
  '''
  Private _TopLineHeight As Integer = 50
  <System.ComponentModel.Description("线条高度")>
  <DefaultValue(50)>
  <Category("TXProperties")>
  <Browsable(True)>
  Property TopLineHeight() As Integer
    Get
      Return _TopLineHeight
    End Get
    Set(ByVal vNewValue As Integer)
      ' TopLineHeight is the divider's y coordinate from the top of the control, not a thickness;
      ' the pen in DrawBorder is always 1 pixel wide.
      _TopLineHeight = vNewValue
      Invalidate()
    End Set
  End Property

  Private _BorderColor As Color = Color.FromArgb(230, 230, 230)
  ''' <summary>边框颜色.</summary>
  ''' <remarks>控件的边框颜色.</remarks>
  '''
  <System.ComponentModel.Description("边框颜色")>
  <Browsable(True)>
  <Category("TXProperties")>
  Property BorderColor() As Color
    Get
      Return _BorderColor
    End Get
    Set(ByVal vNewValue As Color)
      _BorderColor = vNewValue
      Invalidate()
    End Set
  End Property


  Private _HeightLightBolorColor As Color = Color.FromArgb(232, 232, 232)

  ''' <summary>边框的高亮色.</summary>
  ''' <remarks>设置边框的高亮色</remarks>
  '''
  <System.ComponentModel.Description("边框的高亮色")>
  <Browsable(True)>
  <Category("TXProperties")>
  Property HeightLightBolorColor() As Color
    Get
      Return _HeightLightBolorColor
    End Get
    Set(ByVal vNewValue As Color)
      _HeightLightBolorColor = vNewValue
      Invalidate()
    End Set
  End Property

  Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    MyBase.OnPaint(e)
    Me.DrawBorder(e.Graphics)
  End Sub

  Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
    MyBase.OnSizeChanged(e)
  End Sub

  Protected Overrides Sub OnCreateControl()
    MyBase.OnCreateControl()
    ' The designer gives a new control a Text equal to its Name, and that placeholder is cleared
    ' here. DrawBorder never draws Text; it draws BSText.
    Text = If(Text = Name, String.Empty, Text)
    BackColor = Color.Transparent
  End Sub

  Private Sub DrawBorder(ByVal g As Graphics)
    GDIHelper.InitializeGraphics(g)
    ' Width-1 and Height-1 keep the 1-pixel stroke on the right and bottom edges inside the client
    ' area. The fill below is white whatever BackColor is.
    Dim rectB1 As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
    Dim path As RoundRectangle = New RoundRectangle(rectB1, _CornerRadius)
    Dim colorA As Color = Color.White
    GDIHelper.FillPath(g, path, colorA, colorA)
    GDIHelper.DrawPathBorder(g, path, _BorderColor)

    ' The highlight colour is stroked over the same path right after the border colour, then
    ' passed again to DrawPathOuterBorder.
    GDIHelper.DrawPathBorder(g, path, _HeightLightBolorColor)
    GDIHelper.DrawPathOuterBorder(g, path, _HeightLightBolorColor, 1)
    '绘BSIcoImage图片
    Dim ImageSize As Size = BSIcoSize
    Dim y1 As Integer
    ' Without an image nothing is drawn here, but the text still starts after BSIcoSize.Width, so
    ' the icon's space stays reserved.
    If (_BSIcoImage IsNot Nothing) Then
      Dim iLocat As Point = Offset
      g.DrawImage(_BSIcoImage, New Rectangle(iLocat.X, iLocat.Y, ImageSize.Width, ImageSize.Height))
    End If

    y1 = 60
    ' The text band is 60 pixels tall and centred on the icon's vertical middle. With Offset
    ' (15,15) and a 16x16 icon, x = 16+15+10 = 41 and y = CInt(15+8-30) = -7, so the band spans -7
    ' to 53 and is centred at 23, level with the icon. It is as wide as the control, so long text
    ' runs past the right edge.
    Dim rect As Rectangle = New Rectangle(ImageSize.Width + Offset.X + 10, CInt(Offset.Y + ImageSize.Height / 2 - y1 / 2), Me.Width, y1)
    Dim stf As StringFormat = New StringFormat()
    stf.Alignment = StringAlignment.Near
    stf.LineAlignment = StringAlignment.Center
    Dim brs As SolidBrush = New SolidBrush(BSTextColor)
    g.DrawString(BSText, BSTextFont, brs, rect, stf)


    ' Drawn last, so the divider lies over any text reaching TopLineHeight; with the defaults the
    ' band ends at 53 and the line is at 50.
    Dim p As New Pen(BSTopLineColor, 1)
    g.DrawLine(p, New Point(0, TopLineHeight), New Point(Me.Width, TopLineHeight))
    stf.Dispose() : brs.Dispose() : p.Dispose()

  End Sub

  Private Sub BSPanelTag_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    ' Repaints after a resize so the border, fill and divider are rebuilt at the new Width and
    ' Height.
    Invalidate()
  End Sub

End Class
