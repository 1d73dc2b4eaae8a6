' Draws a clickable header bar for a collapsible navigation section and links it to a
' BSNavigationBarPanel placed directly beneath it. A click flips BSZhangKai, which shows or hides
' the linked panel and collapses every other header of this type in the same parent. Location and
' size changes keep the panel under the bar at the same width. Two timers animate the background:
' jinru darkens it while the mouse is over the bar, and likai brings it back after the mouse
' leaves. Both timers work on the BSColorR/G/B channels that OnPaint fills with, and property
' setters store a value and call Invalidate so OnPaint redraws.
Imports System.ComponentModel

<Description("百思按钮控件")> _
<DefaultEvent("Click")> _
<ToolboxBitmap(GetType(System.Windows.Forms.Button))> _
Public Partial Class BSNavigationBarTop
    Inherits BS.CG.WindowUI.BSPanel

#Region "私有属性"
    Private _BSTextColor As Color = Color.FromArgb(0, 0, 0)
    Private _BSTextFont As New Font("宋体", 9)
    Private _BSText As String
    Private _BSBackColor As Color = Color.FromArgb(255, 255, 255)
    ''' <summary>
    ''' Stop threshold for the hover darkening: jinru halts once any channel is this many units
    ''' below BSBackColor.
    ''' </summary>
    Private _BSColorDepth As Int32 = 5
    ''' <summary>
    ''' True between MouseDown and MouseUp; OnPaint then shifts the icons and text one pixel right
    ''' and down for a pressed look.
    ''' </summary>
    Private MouseIsDown As Boolean = False
    ''' <summary>
    ''' Current painted channels. They start equal to the default white BSBackColor, are reset
    ''' whenever BSBackColor is set, and are then moved by the two timers.
    ''' </summary>
    Private BSColorR As Int32 = 255
    Private BSColorG As Int32 = 255
    Private BSColorB As Int32 = 255
    ''' <summary>
    ''' Amount each timer tick adds to or subtracts from every channel.
    ''' </summary>
    Private BSColorLong As Int32 = 2

    ''' <summary>
    ''' Left icon drawn at _BSIcoSize; when it is Nothing, the text still leaves room for it.
    ''' </summary>
    Private _BSIcoImage As Bitmap
    Private _BSIcoSize As Size = New Size(16, 16)

    Private _BSSegmentingLineColor As Color = Color.FromArgb(240, 241, 245)
    Private _BSShowSegmentingLineLeft As Boolean = False
    Private _BSShowSegmentingLineRight As Boolean = False
    ''' <summary>
    ''' Divider length as a percentage of the control height, kept within 0 to 100 by its setter.
    ''' </summary>
    Private _BSShowSegmentingLineChang As Int32 = 50

    ''' <summary>
    ''' Each flag draws a one-pixel edge line in _BSSegmentingLineColor on that side.
    ''' </summary>
    Private _BSFrameTop As Boolean = False
    Private _BSFrameButton As Boolean = False
    Private _BSFrameLeft As Boolean = False
    Private _BSFrameRight As Boolean = False

    ''' <summary>
    ''' Right-side indicator images: _max is drawn while expanded and _min while collapsed, both at
    ''' _BSIcoSize_right.
    ''' </summary>
    Private _BSIcoImage_max As Bitmap
    Private _BSIcoSize_right As System.Drawing.Size = New Size(16, 16)

    Private _BSIcoImage_min As Bitmap
    ''' <summary>
    ''' Panel shown below the bar when expanded. It may be Nothing, in which case the Try blocks
    ''' that touch it swallow the error.
    ''' </summary>
    Private _BsNavigationBarPanel As BSNavigationBarPanel
    Private _BSZhangKai As Boolean = False
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, then registers with the container so that
        ' disposing the container also disposes this control.
        MyClass.New()

        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' The hand cursor marks the whole bar as clickable, matching OnMouseClick toggling on a
        ' click anywhere in it.
        Me.Cursor = Cursors.Hand
    End Sub

#Region "属性设置"

    ''' <summary>
    ''' Setting this from code, not only clicking, opens or closes the linked panel, so callers can
    ''' drive the section directly.
    ''' </summary>
    <System.ComponentModel.Category("BS"), System.ComponentModel.Description("展开下拉内容")> _
    Public Property BSZhangKai() As Boolean
        Get
            Return _BSZhangKai
        End Get
        Set(ByVal value As Boolean)
            _BSZhangKai = value


            ' Expanding collapses every other BSNavigationBarTop under the same parent. The
            ' recursion stops because the False branch never touches siblings.
            If _BSZhangKai Then
                '展开下拉

                '自动隐藏其他使用本控件的

                Try
                    ' If Parent is Nothing, reading its Controls throws, the outer Catch skips the
                    ' sibling loop, and the panel below is still opened.
                    Dim pp As Control = Me.Parent
                    For Each cons As Control In pp.Controls

                        Try
                            If TypeOf (cons) Is BSNavigationBarTop Then

                                If cons.Equals(Me) Then

                                Else
                                    ' Assigning False to a sibling runs that sibling's collapse
                                    ' branch, which hides its own panel and repaints it.
                                    Dim sibling As BSNavigationBarTop = cons
                                    sibling.BSZhangKai = False
                                End If


                            End If

                        Catch

                        End Try

                    Next
                Catch ex As Exception

                End Try

                Try
                    ' Open height comes from the panel's BSPanelHight. Collapsing sets the height
                    ' to 0 as well as hiding the panel.
                    BsNavigationBarPanel.Height = BsNavigationBarPanel.BSPanelHight
                    BsNavigationBarPanel.Visible = True
                    BsNavigationBarPanel.Invalidate()
                Catch ex As Exception

                End Try

            Else
                Try
                    BsNavigationBarPanel.Height = 0
                    BsNavigationBarPanel.Visible = False
                    BsNavigationBarPanel.Invalidate()
                Catch ex As Exception

                End Try

            End If

            ' Repaint so the right-side image switches between _max and _min.
            Me.Invalidate()


        End Set
    End Property

    <System.ComponentModel.Description("关联容器"), System.ComponentModel.Category("BS")> _
    Public Property BsNavigationBarPanel() As BSNavigationBarPanel
        Get
            Return _BsNavigationBarPanel
        End Get
        Set(ByVal value As BSNavigationBarPanel)
            ' Sizes and places the panel immediately: same width, with its top at this bar's
            ' bottom, using this control's Location. For example, a bar with Height 30 at (0, 40)
            ' puts the panel at (0, 70).
            _BsNavigationBarPanel = value
            Try
                _BsNavigationBarPanel.Width = Me.Width

                Dim pp As Drawing.Point = Me.Location
                pp.Offset(0, Me.Height)
                _BsNavigationBarPanel.Location = pp

            Catch ex As Exception

            End Try
            Me.Invalidate()

        End Set
    End Property

    <System.ComponentModel.Category("BS"), System.ComponentModel.Description("图标")> _
    Public Property BSIcoImage_max() As Bitmap
        Get
            Return _BSIcoImage_max
        End Get
        Set(ByVal Value As Bitmap)
            ' Both branches store the value, so Nothing simply clears the icon.
            If Value Is Nothing Then
                _BSIcoImage_max = Nothing
            Else
                _BSIcoImage_max = Value
            End If
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Description("图标"), System.ComponentModel.Category("BS")> _
    Public Property BSIcoImage_min() As Bitmap
        Get
            Return _BSIcoImage_min
        End Get
        Set(ByVal Value As Bitmap)
            If Value Is Nothing Then
                _BSIcoImage_min = Nothing
            Else
                _BSIcoImage_min = Value
            End If
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("BS"), System.ComponentModel.Description("图标大小")> _
    Public Property BSIcoSize_right() As Size
        Get
            Return _BSIcoSize_right
        End Get
        Set(ByVal Value As Size)
            _BSIcoSize_right = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSFrameRight() As Boolean
        Get
            Return _BSFrameRight
        End Get
        Set(ByVal Value As Boolean)
            _BSFrameRight = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSFrameLeft() As Boolean
        Get
            Return _BSFrameLeft
        End Get
        Set(ByVal Value As Boolean)
            _BSFrameLeft = Value
            Me.Invalidate()
        End Set
    End Property


    Public Property BSFrameButton() As Boolean
        Get
            Return _BSFrameButton
        End Get
        Set(ByVal Value As Boolean)
            _BSFrameButton = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSFrameTop() As Boolean
        Get
            Return _BSFrameTop
        End Get
        Set(ByVal Value As Boolean)
            _BSFrameTop = Value
            Me.Invalidate()
        End Set
    End Property


    Public Property BSShowSegmentingLineChang() As Int32
        Get
            Return _BSShowSegmentingLineChang
        End Get
        Set(ByVal value As Int32)
            ' Clamped into range: 150 becomes 100 and -5 becomes 0.
            If value > 100 Then
                value = 100
            End If
            If value < 0 Then
                value = 0
            End If
            _BSShowSegmentingLineChang = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSShowSegmentingLineRight() As Boolean
        Get
            Return _BSShowSegmentingLineRight
        End Get
        Set(ByVal Value As Boolean)
            _BSShowSegmentingLineRight = Value
            Me.Invalidate()
        End Set
    End Property


    Public Property BSShowSegmentingLineLeft() As Boolean
        Get
            Return _BSShowSegmentingLineLeft
        End Get
        Set(ByVal Value As Boolean)
            _BSShowSegmentingLineLeft = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSSegmentingLineColor() As Color
        Get
            Return _BSSegmentingLineColor
        End Get
        Set(ByVal Value As Color)
            _BSSegmentingLineColor = Value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("BS"), System.ComponentModel.Description("图标")> _
    Public Property BSIcoImage() As Bitmap
        Get
            Return _BSIcoImage
        End Get
        Set(ByVal Value As Bitmap)
            If Value Is Nothing Then
                _BSIcoImage = Nothing
            Else
                _BSIcoImage = Value
            End If
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("BS"), System.ComponentModel.Description("图标大小")> _
    Public Property BSIcoSize() As Size
        Get
            Return _BSIcoSize
        End Get
        Set(ByVal Value As Size)
            _BSIcoSize = Value
            Me.Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Not bounded. With 0 or a negative value the darkening stops after the first tick, because a
    ''' drop of 2 already meets it.
    ''' </summary>
    Public Property BSColorDepth() As Int32
        Get
            Return _BSColorDepth
        End Get
        Set(ByVal Value As Int32)
            _BSColorDepth = Value
            Me.Invalidate()
        End Set
    End Property


    Public Property BSText() As String
        Get
            Return _BSText
        End Get
        Set(ByVal Value As String)
            _BSText = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSTextFont() As Font
        Get
            Return _BSTextFont
        End Get
        Set(ByVal Value As Font)
            _BSTextFont = Value
            Me.Invalidate()
        End Set
    End Property
    Public Property BSTextColor() As Color
        Get
            Return _BSTextColor
        End Get
        Set(ByVal Value As Color)
            _BSTextColor = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property BSBackColor() As Color
        Get
            Return _BSBackColor
        End Get
        Set(ByVal Value As Color)
            _BSBackColor = Value

            ' Restarts the animation channels from the new color, so the next paint shows it
            ' without any hover shade.
            BSColorR = _BSBackColor.R
            BSColorG = _BSBackColor.G
            BSColorB = _BSBackColor.B

            ' BackColor is kept in step too, although OnPaint fills the whole client area itself.
            Me.BackColor = _BSBackColor
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "鼠标事件"

    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)


        ' A click with any mouse button toggles the expanded state through the property, so
        ' siblings and the panel are updated as well.
        BSZhangKai = Not BSZhangKai
        Me.Invalidate()

        MyBase.OnMouseClick(e)
    End Sub

    Protected Overrides Sub OnLocationChanged(ByVal e As System.EventArgs)


        Try

            Dim pp As Drawing.Point = Me.Location
            pp.Offset(0, Me.Height)
            ' Follows the bar when it moves. Width is unaffected by a move, so only the location
            ' is updated.
            _BsNavigationBarPanel.Location = pp

        Catch ex As Exception

        End Try


        MyBase.OnLocationChanged(e)
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)

        Try
            ' A resize changes both the panel's width and, through Height, where the panel's top
            ' must be.
            _BsNavigationBarPanel.Width = Me.Width

            Dim pp As Drawing.Point = Me.Location
            pp.Offset(0, Me.Height)
            _BsNavigationBarPanel.Location = pp
        Catch ex As Exception

        End Try

        MyBase.OnSizeChanged(e)
    End Sub


    Private Sub BSNavigationBarTop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        ' Only one timer runs at a time. Entering starts darkening and stops any unfinished
        ' fade-back, so darkening resumes from whatever shade had been reached.
        jinru.Enabled = True
        likai.Enabled = False
    End Sub

    Private Sub BSNavigationBarTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        jinru.Enabled = False
        likai.Enabled = True
    End Sub

    ''' <summary>
    ''' Pressed state is shown only until MouseUp, which clears it and repaints.
    ''' </summary>
    Private Sub BSNavigationBarTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        MouseIsDown = True
        Me.Invalidate()
    End Sub

    Private Sub BSNavigationBarTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        MouseIsDown = False
        Me.Invalidate()
    End Sub
#End Region

#Region "画图"
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The panel's background goes first, so the bar draws over it.
        MyBase.OnPaint(e)
        Dim myrect = New Rectangle(0, 0, Me.Width, Me.Height)

        ' Both gradient stops are the same color, so this fills the bar with the current animated
        ' shade as a solid color.
        Dim myBrush_detail As New System.Drawing.Drawing2D.LinearGradientBrush(myrect, System.Drawing.Color.FromArgb(BSColorR, BSColorG, BSColorB), System.Drawing.Color.FromArgb(BSColorR, BSColorG, BSColorB), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)

        e.Graphics.FillRectangle(myBrush_detail, myrect)
        Dim IcoSize As Size = BSIcoSize

        If _BSIcoImage Is Nothing Then
        Else
            ' Icon sits 15 px from the left and is centred vertically. The division yields a
            ' Double that is rounded to Integer with halves going to even, so Height 31 with a 16
            ' px icon gives 7.5, which becomes 8.
            Dim myIco As New Point(15, (Me.Height - IcoSize.Height) / 2)
            If MouseIsDown Then
                myIco.Offset(1, 1)
            Else
                myIco.Offset(0, 0)
            End If
            e.Graphics.DrawImage(_BSIcoImage, New Rectangle(myIco.X, myIco.Y, IcoSize.Width, IcoSize.Height))
        End If

        ' Text starts 3 px past the icon slot even when no icon is set, because the offset uses
        ' BSIcoSize rather than whether an image exists. With the default 16 px size, the text
        ' begins at x = 34.
        Dim textrect As New Rectangle(15 + 3 + IcoSize.Width, 1, Me.Width, Me.Height)


        If MouseIsDown Then
            textrect.Offset(1, 1)
        Else
            textrect.Offset(0, 0)
        End If


        Dim mystrstring As New System.Drawing.StringFormat
        mystrstring.Alignment = System.Drawing.StringAlignment.Near
        ' Left-aligned and vertically centred within the text rectangle.
        mystrstring.LineAlignment = System.Drawing.StringAlignment.Center
        Dim mymybrush As New System.Drawing.SolidBrush(BSTextColor)
        e.Graphics.DrawString(BSText, BSTextFont, mymybrush, textrect, mystrstring)
        ' The brushes and the format are created on every paint, so they are released here each
        ' time.
        myBrush_detail.Dispose() : mymybrush.Dispose() : mystrstring.Dispose()


        ' Expanded state picks which right-side image is shown. A missing image for the current
        ' state leaves that spot empty.
        If BSZhangKai Then
            '展开时显示
            If BSIcoImage_max Is Nothing Then
            Else
                ' Right image is placed with a 15 px right margin: Width 200 and a 16 px image put
                ' it at x = 169.
                Dim myIco As New Point(Me.Width - BSIcoSize_right.Width - 15, (Me.Height - BSIcoSize_right.Height) / 2)
                If MouseIsDown Then
                    myIco.Offset(1, 1)
                Else
                    myIco.Offset(0, 0)
                End If
                e.Graphics.DrawImage(BSIcoImage_max, New Rectangle(myIco.X, myIco.Y, BSIcoSize_right.Width, BSIcoSize_right.Height))
            End If

        Else

            If BSIcoImage_min Is Nothing Then
            Else
                Dim myIco As New Point(Me.Width - BSIcoSize_right.Width - 15, (Me.Height - BSIcoSize_right.Height) / 2)
                If MouseIsDown Then
                    myIco.Offset(1, 1)
                Else
                    myIco.Offset(0, 0)
                End If
                e.Graphics.DrawImage(BSIcoImage_min, New Rectangle(myIco.X, myIco.Y, BSIcoSize_right.Width, BSIcoSize_right.Height))
            End If

        End If


        '画分割线
        If BSShowSegmentingLineLeft Then

            ' Divider length is a share of the height. Height 30 at 50 percent gives h = 15, drawn
            ' from y = 8 to y = 22 after 7.5 and 22.5 round to even. At 0 percent h is 0 and
            ' nothing is drawn.
            Dim h As Int32 = Me.Height * (BSShowSegmentingLineChang / 100)
            If h > 0 And h <= Me.Height Then


                Dim p1 As Point = New Point(0, (Me.Height - h) / 2)
                Dim p2 As Point = New Point(0, (Me.Height - h) / 2 + h)
                Dim p As Pen = New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, p1, p2)
                p.Dispose()
            End If

        End If

        If BSShowSegmentingLineRight Then

            Dim h As Int32 = Me.Height * (BSShowSegmentingLineChang / 100)
            If h > 0 And h <= Me.Height Then
                ' Right divider uses Width - 1 so the one-pixel line stays inside the client area.
                Dim p1 As Point = New Point(Me.Width - 1, (Me.Height - h) / 2)
                Dim p2 As Point = New Point(Me.Width - 1, (Me.Height - h) / 2 + h)
                Dim p As Pen = New Pen(BSSegmentingLineColor, 1)
                e.Graphics.DrawLine(p, p1, p2)
                p.Dispose()

            End If

        End If

        ' Frame lines share the divider color and run along the outermost pixel row or column;
        ' Width - 1 and Height - 1 keep them visible.
        If BSFrameTop Then
            Dim p1 As Point = New Point(0, 0)
            Dim p2 As Point = New Point(Me.Width - 1, 0)
            Dim p As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, p1, p2)
            p.Dispose()
        End If

        If BSFrameButton Then
            Dim p1 As Point = New Point(0, Me.Height - 1)
            Dim p2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim p As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, p1, p2)
            p.Dispose()
        End If

        If BSFrameLeft Then
            Dim p1 As Point = New Point(0, 0)
            Dim p2 As Point = New Point(0, Me.Height - 1)
            Dim p As Pen = New Pen(BSSegmentingLineColor, 1)
            e.Graphics.DrawLine(p, p1, p2)
            p.Dispose()
        End If

        If BSFrameRight Then
            Dim p1 As Point = New Point(Me.Width - 1, 0)
            Dim p2 As Point = New Point(Me.Width - 1, Me.Height - 1)
            Dim p As Pen = New Pen(BSSegmentingLineColor, 1)

            e.Graphics.DrawLine(p, p1, p2)
            p.Dispose()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Darkens one step: each channel drops by BSColorLong, clamped at 0. The timer stops once any
    ''' channel is BSColorDepth or more below BSBackColor. From white with the defaults, ticks give
    ''' 253, 251 and 249, and the third tick stops because 255 - 249 = 6, which meets 5.
    ''' </summary>
    Private Sub jinru_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles jinru.Tick '进入时颜色渐变
        '按钮自动加深的动画效果
        BSColorR = BSColorR - BSColorLong
        If BSColorR < 0 Then
            BSColorR = 0
        End If
        BSColorG = BSColorG - BSColorLong
        If BSColorG < 0 Then
            BSColorG = 0
        End If
        BSColorB = BSColorB - BSColorLong
        If BSColorB < 0 Then
            BSColorB = 0
        End If
        If (BSBackColor.R - BSColorR >= BSColorDepth Or BSBackColor.G - BSColorG >= BSColorDepth Or BSBackColor.B - BSColorB >= BSColorDepth) Then
            jinru.Enabled = False
            '颜色深度固定
        ElseIf (BSColorR = 0 And BSColorG = 0 And BSColorB = 0) Then
            ' Covers a base too dark to reach the depth, such as black, where one tick leaves
            ' every channel at 0.
            jinru.Enabled = False
        End If
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Lightens one step back: each channel rises by BSColorLong but never past the matching
    ''' channel of BSBackColor. The timer stops once all three match, so 249 climbs to 251, 253 and
    ''' 255, then stops.
    ''' </summary>
    Private Sub likai_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles likai.Tick '离开时颜色渐变

        BSColorR = BSColorR + BSColorLong
        If BSColorR > BSBackColor.R Then
            BSColorR = BSBackColor.R
        End If
        BSColorG = BSColorG + BSColorLong
        If BSColorG > BSBackColor.G Then
            BSColorG = BSBackColor.G
        End If
        BSColorB = BSColorB + BSColorLong
        If BSColorB > BSBackColor.B Then
            BSColorB = BSBackColor.B
        End If
        If (BSBackColor.R - BSColorR <= 0 And BSBackColor.G - BSColorG <= 0 And BSBackColor.B - BSColorB <= 0) Then
            likai.Enabled = False
            '颜色深度固定
        ElseIf (BSColorR = BSBackColor.R And BSColorG = BSBackColor.G And BSColorB = BSBackColor.B) Then
            likai.Enabled = False
        End If
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Repaints on any resize, since every drawn position depends on Width and Height.
    ''' </summary>
    Private Sub BSNavigationBarTop_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        Me.Invalidate()
    End Sub

End Class
