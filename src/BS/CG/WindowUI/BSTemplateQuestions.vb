' A Button whose painting is replaced by its own code: a rounded, gradient-filled body with an
' inner border, an optional image and centred text, with colours chosen by a mouse and keyboard
' state and by a selected flag. Setting the selected flag to True clears it on sibling controls of
' the same type in the same parent unless multi-select is on, then raises BSLableFousChanged; a
' left mouse press sets or toggles it. BSColorMode applies a preset palette through the public
' colour properties, each of which updates both ends of a GradientColor and repaints. A context
' menu item raises an event carrying this control. The control also holds plain data properties
' and a growable list of question records, where slot 0 is an empty placeholder, BSAddTiMuList
' appends, and BSGetData copies the records out to caller arrays.
Imports System.ComponentModel

Namespace BS.CG.WindowUI

    <DefaultEvent("Click")>
    <ToolboxBitmap(GetType(Button))>
    <Description("百思模板大题控件")>
    Public Class BSTemplateQuestions
        Inherits Button


        ''' <summary>
        ''' Values for BSColorMode. None matches no Case in the setter, so choosing it keeps
        ''' whatever colours are current and only repaints.
        ''' </summary>
        Enum BSCOLORTYPR


            None
            QUEREN
            QUXIAO
        End Enum


        <Category("BS")>
        <Description("序号")>
        Public Property BSID As Long = 0

        <Description("排序")>
        <Category("BS")>
        Public Property BSPaiXu As Long = 0

        ''' <summary>
        ''' When True, a left press toggles selection instead of only setting it, and selecting this
        ''' control leaves its siblings selected.
        ''' </summary>
        <Description("是否能多选")>
        <Category("BS")>
        Public Property BSDuoXuan As Boolean = False

        <Category("BS")>
        <Description("类型")>
        Public Property BSLeiXing As String = ""

        <Category("BS")>
        <Description("级别")>
        Public Property BSJiBie As String = ""

        ''' <summary>
        ''' Backing field for the selected flag. DrawBackGround and DrawContent read it directly,
        ''' and when it is True it overrides the mouse and keyboard state, so a selected control
        ''' always paints with the pressed colours.
        ''' </summary>
        Private _BSIsJiaoDian As Boolean = False

        <Category("BS")>
        <Description("是否是焦点")>
        Public Property BSIsJiaoDian As Boolean
            Get
                Return _BSIsJiaoDian
            End Get
            Set(value As Boolean)

                ' The early return stops repeated assignments from raising the event again, and it
                ' ends the setter quickly when a sibling that is already clear is cleared.
                If _BSIsJiaoDian = value Then
                    Return
                End If

                _BSIsJiaoDian = value

                If _BSIsJiaoDian = True Then
                    Try
                        ' If the control has no parent, mCtrl is Nothing and reading Controls
                        ' throws. The outer Catch swallows that, so the event below is still
                        ' raised.
                        Dim mCtrl As Control = Me.Parent
                        For Each mx As Control In mCtrl.Controls
                            Try
                                If TypeOf mx Is BSTemplateQuestions Then
                                    ' Skips the control that is being selected, so only its
                                    ' siblings are considered.
                                    If mx.Equals(Me) Then

                                    Else
                                        ' This tests this control's BSDuoXuan, not the sibling's.
                                        ' A single-select control therefore clears every sibling,
                                        ' including multi-select ones, while a multi-select
                                        ' control clears none.
                                        If Not BSDuoXuan Then
                                            Dim sibling As BSTemplateQuestions = mx
                                            ' The assignment runs the sibling's own setter.
                                            ' Because the value is False, that setter only
                                            ' repaints the sibling and raises no event, so the
                                            ' loop never recurses further.
                                            sibling.BSIsJiaoDian = False
                                        End If
                                    End If
                                End If
                            Catch

                            End Try
                        Next
                    Catch ex As Exception

                    End Try
                    ' Raised only when a control becomes selected. Clearing a control, here or
                    ' through a sibling, raises nothing.
                    RaiseEvent BSLableFousChanged(Me)
                End If

                ' Runs for both a change to True and a change to False, so the control repaints
                ' whichever way the flag moved.
                Invalidate()

            End Set

        End Property
        ''' <summary>
        ''' Carries the control that has just become selected.
        ''' </summary>
        Public Event BSLableFousChanged(ByVal mBSTemplateQuestions As BSTemplateQuestions)


        Private bsmenu As ContextMenuStrip = New ContextMenuStrip()
        ''' <summary>
        ''' Gives each instance its own one-item context menu whose Click runs bsdeletemenu. Called
        ''' once from the constructor.
        ''' </summary>
        Private Sub loadmenu()

            Dim menuItem As ToolStripMenuItem = New ToolStripMenuItem()
            menuItem.Name = "清空答案"
            menuItem.Text = "清空答案"
            ' The handler takes no parameters, and VB's relaxed delegate conversion lets it be
            ' attached to the Click event anyway.
            AddHandler menuItem.Click, AddressOf bsdeletemenu

            bsmenu.Items.Add(menuItem)

            ' Replaces any ContextMenuStrip set earlier, so this menu is the one shown on
            ' right-click.
            Me.ContextMenuStrip = bsmenu
        End Sub
        ''' <summary>
        ''' The argument passed is Me, which cannot be assigned to, so a handler that assigns the
        ''' ByRef parameter cannot change which control raised the event.
        ''' </summary>
        Public Event BSClickDelectMenu(ByRef bsme As BSTemplateQuestions)

        Private Sub bsdeletemenu()
            RaiseEvent BSClickDelectMenu(Me)
        End Sub

        Private _BSColorMode As BSCOLORTYPR = BSCOLORTYPR.None

        <Category("DALNONIX")>
        <Description("颜色显示的模板")>
        Public Property BSColorMode As BSCOLORTYPR
            Get
                Return _BSColorMode
            End Get
            Set(value As BSCOLORTYPR)
                ' The mode value is stored before the palette is applied. Colours changed later
                ' through the individual properties are not undone, and the stored mode is not
                ' changed by them.
                _BSColorMode = value

                ' Each assignment below goes through a property setter that calls Invalidate. The
                ' many repaint requests merge into a single paint.
                Select Case _BSColorMode
                    ' QUEREN gives a solid blue body and matching blue border, with white text in
                    ' all three states.
                    Case BSCOLORTYPR.QUEREN
                        BSDefaultControlColor = Color.FromArgb(24, 144, 255)
                        BSHeightLightControlColor = Color.FromArgb(64, 169, 255)
                        BSFocusedControlColor = Color.FromArgb(9, 109, 207)


                        BSLine_FocusedControlColor = Color.FromArgb(9, 109, 207)
                        BSLine_HeightLightControlColor = Color.FromArgb(64, 169, 255)
                        BSLine_DefaultControlColor = Color.FromArgb(24, 144, 255)


                        BSDefaultTxtColor = Color.FromArgb(255, 255, 255)
                        BSHeightLightTxtColor = Color.FromArgb(255, 255, 255)
                        BSFocusedTxtColor = Color.FromArgb(255, 255, 255)



                    ' QUXIAO gives a white body whose border goes light grey, then light blue,
                    ' then dark blue, and whose text goes grey, then light blue, then dark blue,
                    ' across the default, hover and pressed states.
                    Case BSCOLORTYPR.QUXIAO
                        BSDefaultControlColor = Color.FromArgb(255, 255, 255)
                        BSHeightLightControlColor = Color.FromArgb(255, 255, 255)
                        BSFocusedControlColor = Color.FromArgb(255, 255, 255)

                        BSLine_FocusedControlColor = Color.FromArgb(9, 109, 207)
                        BSLine_HeightLightControlColor = Color.FromArgb(64, 169, 255)
                        BSLine_DefaultControlColor = Color.FromArgb(217, 217, 217)

                        BSDefaultTxtColor = Color.FromArgb(95, 95, 95)
                        BSHeightLightTxtColor = Color.FromArgb(64, 169, 255)
                        BSFocusedTxtColor = Color.FromArgb(9, 109, 207)

                End Select



                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Body fill for the default state. The colour properties set First and Second to the same
        ''' colour and never touch the two Single arrays, so these arrays stay as constructed here
        ''' for the life of the control.
        ''' </summary>
        Private DefaultControlColor As GradientColor = New GradientColor(Color.FromArgb(24, 144, 255), Color.FromArgb(24, 144, 255),
                        New Single(6) {0.0F, 0.15F, 0.05F, 0.2F, 0.6F, 0.8F, 0.85F},
                        New Single(6) {0.0F, 0.2F, 0.4F, 0.6F, 0.8F, 0.9F, 1.0F})

        Private HeightLightControlColor As GradientColor = New GradientColor(Color.FromArgb(64, 169, 255), Color.FromArgb(64, 169, 255),
                        New Single(2) {0.0F, 0.7F, 1.5F},
                        New Single(2) {0.0F, 0.6F, 1.0F})

        Private FocusedControlColor As GradientColor = New GradientColor(Color.FromArgb(9, 109, 207), Color.FromArgb(9, 109, 207),
                        New Single(4) {0.2F, 0.6F, 0.8F, 0.4F, 0.2F},
                        New Single(4) {0.0F, 0.3F, 0.6F, 0.8F, 1.0F})

        ''' <summary>
        ''' Border colours for the three states. Only their Second colour is read, as the
        ''' inner-border colour in DrawBackGround.
        ''' </summary>
        Private Line_DefaultControlColor As GradientColor = New GradientColor(Color.FromArgb(24, 144, 255), Color.FromArgb(24, 144, 255),
                        New Single(6) {0.0F, 0.15F, 0.05F, 0.2F, 0.6F, 0.8F, 0.85F},
                        New Single(6) {0.0F, 0.2F, 0.4F, 0.6F, 0.8F, 0.9F, 1.0F})

        Private Line_HeightLightControlColor As GradientColor = New GradientColor(Color.FromArgb(64, 169, 255), Color.FromArgb(64, 169, 255),
                        New Single(2) {0.0F, 0.7F, 1.5F},
                        New Single(2) {0.0F, 0.6F, 1.0F})

        Private Line_FocusedControlColor As GradientColor = New GradientColor(Color.FromArgb(9, 109, 207), Color.FromArgb(9, 109, 207),
                        New Single(4) {0.2F, 0.6F, 0.8F, 0.4F, 0.2F},
                        New Single(4) {0.0F, 0.3F, 0.6F, 0.8F, 1.0F})

        ''' <summary>
        ''' Text colour used whenever Enabled is False, whatever the state. No property changes it.
        ''' </summary>
        Private DisabledColor As Color = Color.FromArgb(159, 159, 159)

        ''' <summary>
        ''' Text colours chosen per state by DrawContent. They start as white, matching the default
        ''' blue body.
        ''' </summary>
        Private DefaultTxtColor As Color = Color.FromArgb(255, 255, 255)
        Private HeightLightTxtColor As Color = Color.FromArgb(255, 255, 255)
        Private FocusedTxtColor As Color = Color.FromArgb(255, 255, 255)


        <Category("DALNONIX")>
        <Description("按下按钮文字颜色")>
        Public Property BSFocusedTxtColor As Color
            Get
                Return FocusedTxtColor
            End Get
            Set(value As Color)
                FocusedTxtColor = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX")>
        <Description("进入按钮文字颜色")>
        Public Property BSHeightLightTxtColor As Color
            Get
                Return HeightLightTxtColor
            End Get
            Set(value As Color)
                HeightLightTxtColor = value
                Invalidate()
            End Set
        End Property

        <Category("DALNONIX")>
        <Description("默认按钮文字颜色")>
        Public Property BSDefaultTxtColor As Color
            Get
                Return DefaultTxtColor
            End Get
            Set(value As Color)
                DefaultTxtColor = value
                Invalidate()
            End Set
        End Property


        ''' <summary>
        ''' Like the other control-colour properties, the getter returns Second and the setter
        ''' writes the same colour to First and Second, so the two ends always match after any set.
        ''' </summary>
        <Category("DALNONIX")>
        <Description("默认按钮外边框颜色")>
        Public Property BSLine_DefaultControlColor As Color
            Get
                Return Line_DefaultControlColor.Second
            End Get
            Set(value As Color)
                Line_DefaultControlColor.First = value
                Line_DefaultControlColor.Second = value
                Invalidate()
            End Set
        End Property


        <Category("DALNONIX")>
        <Description("进入高亮按钮外边框颜色")>
        Public Property BSLine_HeightLightControlColor As Color
            Get
                Return Line_HeightLightControlColor.Second
            End Get
            Set(value As Color)
                Line_HeightLightControlColor.First = value
                Line_HeightLightControlColor.Second = value
                Invalidate()
            End Set
        End Property


        <Category("DALNONIX")>
        <Description("按下按钮外边框颜色")>
        Public Property BSLine_FocusedControlColor As Color
            Get
                Return Line_FocusedControlColor.Second
            End Get
            Set(value As Color)
                Line_FocusedControlColor.First = value
                Line_FocusedControlColor.Second = value
                Invalidate()
            End Set
        End Property


        <Category("DALNONIX")>
        <Description("按下按钮颜色")>
        Public Property BSFocusedControlColor As Color
            Get
                Return FocusedControlColor.Second
            End Get
            Set(value As Color)
                FocusedControlColor.First = value
                FocusedControlColor.Second = value

                Invalidate()
            End Set
        End Property

        <Category("DALNONIX")>
        <Description("进入高亮按钮颜色")>
        Public Property BSHeightLightControlColor As Color
            Get
                Return HeightLightControlColor.Second
            End Get
            Set(value As Color)
                HeightLightControlColor.First = value
                HeightLightControlColor.Second = value

                Invalidate()
            End Set
        End Property


        ''' <summary>
        ''' The body colour for the default state. It is painted only when FlatStyle is not Flat and
        ''' the control is not selected.
        ''' </summary>
        <Category("DALNONIX")>
        <Description("默认按钮颜色")>
        Public Property BSDefaultControlColor As Color
            Get
                Return DefaultControlColor.Second
            End Get
            Set(value As Color)
                DefaultControlColor.First = value
                DefaultControlColor.Second = value
                Invalidate()
            End Set
        End Property


        Public Sub New()
            MyBase.New()

            ' UserPaint together with AllPaintingInWmPaint hands all drawing to OnPaint. The
            ' double-buffer styles avoid flicker when the control is repainted on every state
            ' change.
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            ' ResizeRedraw makes a size change repaint the whole control. OnResize also rebuilds
            ' the clip region.
            Me.SetStyle(ControlStyles.ResizeRedraw, True)
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _ControlState = EnumControlState.Default
            Me.TextImageRelation = TextImageRelation.ImageBeforeText
            ' The size is set before ResetRegion, so the first rounded region matches the 100×28
            ' default.
            Me.Size = New System.Drawing.Size(100, 28)
            ResetRegion()

            Me.Cursor = Cursors.Hand

            loadmenu()

        End Sub

        Private components As IContainer

        ''' <summary>
        ''' Used for both the painted path and the clip region. ResetRegion builds a region only
        ''' when the radius is greater than 0.
        ''' </summary>
        Private _CornerRadius As Integer = 2

        <DefaultValue(2)>
        <Description("圆角的半径值")>
        <Category("DALNONIX")>
        Public Property CornerRadius As Integer
            Get
                Return _CornerRadius
            End Get
            Set(value As Integer)
                ' No range check is made. The new radius reaches the clip region on the next
                ' paint, because OnPaint calls ResetRegion.
                _CornerRadius = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Gives both the drawn size of the image and the source rectangle read from it.
        ''' DrawContent copies the image's top-left ImageSize pixels unscaled, so a larger image is
        ''' cut off.
        ''' </summary>
        <Category("DALNONIX")>
        <Browsable(True)>
        <Description("图标大小")>
        <DefaultValue(GetType(Size), "16,16")>
        Public Property ImageSize As Size
            Get
                Return _ImageSize
            End Get
            Set(value As Size)
                _ImageSize = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Shadowed so that a new image triggers a repaint of the owner-drawn content.
        ''' </summary>
        <Category("DALNONIX")>
        <Browsable(True)>
        <Description("图标")>
        Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                MyBase.Image = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Shadowed so the designer shows ImageBeforeText as the default. CalculateRect reads it to
        ''' lay out the image and text.
        ''' </summary>
        <Category("DALNONIX")>
        <Browsable(True)>
        <DefaultValue(GetType(TextImageRelation), "ImageBeforeText")>
        Shadows Property TextImageRelation As TextImageRelation
            Get
                Return MyBase.TextImageRelation
            End Get
            Set(value As TextImageRelation)
                MyBase.TextImageRelation = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden and made read-only through this class, because the painted body covers the
        ''' background. Code holding the control as a Button still reaches the base setter, since
        ''' Shadows does not override.
        ''' </summary>
        <Browsable(False)>
        Shadows ReadOnly Property BackColor() As System.Drawing.Color
            Get
                Return MyBase.BackColor
            End Get
        End Property


        ''' <summary>
        ''' Not used for layout. DrawContent always centres the text inside the rectangle that
        ''' CalculateRect returns.
        ''' </summary>
        <Browsable(False)>
        Shadows ReadOnly Property TextAlign() As System.Drawing.ContentAlignment
            Get
                Return MyBase.TextAlign
            End Get
        End Property

        <Browsable(False)>
        Shadows ReadOnly Property ImageAlign() As System.Drawing.ContentAlignment
            Get
                Return MyBase.ImageAlign
            End Get
        End Property

        ''' <summary>
        ''' Tracks the mouse and keyboard state (Default, HeightLight or Focused). It chooses the
        ''' colours only while the control is not selected.
        ''' </summary>
        Private _ControlState As EnumControlState

        Protected Overloads Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            _ControlState = EnumControlState.HeightLight
            Invalidate()
        End Sub

        ''' <summary>
        ''' With a left press, multi-select flips selection and single-select always sets it, so
        ''' clicking a selected single-select control again never clears it.
        ''' </summary>
        Protected Overloads Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If BSDuoXuan Then
                    BSIsJiaoDian = Not BSIsJiaoDian
                Else
                    BSIsJiaoDian = True
                End If

                ' Shows the pressed look until the button is released or the pointer leaves.
                _ControlState = EnumControlState.Focused
                Invalidate()
            End If
        End Sub

        Protected Overloads Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            _ControlState = EnumControlState.Default
            Invalidate()
        End Sub

        ''' <summary>
        ''' Returns to the hover look after release, because the pointer is still over the control.
        ''' </summary>
        Protected Overloads Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                _ControlState = EnumControlState.HeightLight
                Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' Space shows the pressed look. OnKeyUp below returns the control to Default.
        ''' </summary>
        Protected Overloads Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Space Then
                _ControlState = EnumControlState.Focused
                Invalidate()
            End If
        End Sub

        Protected Overloads Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Measures with a temporary Graphics from CreateGraphics, which it disposes before
        ''' returning. It uses Graphics.MeasureString, while the text is drawn with TextRenderer.
        ''' </summary>
        Private Function GetTXTSize(ByVal str As String, ByVal myfont As Font) As SizeF
            Dim g As Graphics = Me.CreateGraphics()
            Dim mSizeF As SizeF = g.MeasureString(str, myfont)
            g.Dispose()
            Return mSizeF
        End Function

        Protected Overloads Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            If (e.KeyCode = Keys.Space) Then
                _ControlState = EnumControlState.Default
                ' Releasing Space raises Click in the base button; pressing it only shows the
                ' pressed look.
                Invalidate()
            End If
        End Sub

        Protected Overloads Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Resets the look when focus moves away, so a pressed or hover state does not stay on
        ''' screen.
        ''' </summary>
        Protected Overloads Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            _ControlState = EnumControlState.Default
            Invalidate()
        End Sub

        ''' <summary>
        ''' Rebuilds the rounded clip region, because its shape depends on Size.
        ''' </summary>
        Protected Overloads Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ResetRegion()
        End Sub

        Protected Overloads Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ResetRegion()
        End Sub

        ''' <summary>
        ''' The base button is painted first, then its background, and then the custom body and
        ''' content are drawn over both. The region is rebuilt on every paint, so changes to
        ''' CornerRadius take effect.
        ''' </summary>
        Protected Overloads Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            MyBase.OnPaintBackground(e)
            ResetRegion()

            Dim g As Graphics = e.Graphics
            ' The background is drawn before the content, so the image and text sit on top of the
            ' body.
            DrawBackGround(g)
            DrawContent(g)

        End Sub

        Private Sub DrawBackGround(ByVal g As Graphics)

            GDIHelper.InitializeGraphics(g)


            ' The path is inset from the region. For 100×28 the rectangle is (1,1,97,25), spanning
            ' x 1 to 98 and y 1 to 26, inside the 0 to 100 by 0 to 28 clip.
            Dim mRect As Rectangle = New Rectangle(1, 1, Width - 3, Height - 3)
            Dim path As RoundRectangle = New RoundRectangle(mRect, New CornerRadius(_CornerRadius))
            ' Selection wins over the mouse state. A selected control paints the pressed body and
            ' border even while hovered.
            If _BSIsJiaoDian = True Then
                GDIHelper.FillRectangle(g, path, FocusedControlColor)
                GDIHelper.DrawPathBorder(g, path)
                GDIHelper.DrawPathInnerBorder(g, path, Line_FocusedControlColor.Second)
            Else
                Select Case _ControlState

                    Case EnumControlState.Default
                        ' In Flat style the default state draws no body at all, leaving only the
                        ' base background painted in OnPaint.
                        If FlatStyle <> FlatStyle.Flat Then
                            GDIHelper.FillRectangle(g, path, DefaultControlColor)
                            GDIHelper.DrawPathBorder(g, path)
                            GDIHelper.DrawPathInnerBorder(g, path, Line_DefaultControlColor.Second)
                        End If
                    Case EnumControlState.HeightLight
                        GDIHelper.FillRectangle(g, path, HeightLightControlColor)
                        GDIHelper.DrawPathBorder(g, path)
                        GDIHelper.DrawPathInnerBorder(g, path, Line_HeightLightControlColor.Second)
                    Case EnumControlState.Focused
                        GDIHelper.FillRectangle(g, path, FocusedControlColor)
                        GDIHelper.DrawPathBorder(g, path)
                        GDIHelper.DrawPathInnerBorder(g, path, Line_FocusedControlColor.Second)
                End Select
            End If

        End Sub

        Private Sub DrawContent(ByVal g As Graphics)

            Dim imageRect As Rectangle
            Dim textRect As Rectangle

            ' Fills both rectangles by reference. Each stays Empty in any case that CalculateRect
            ' does not handle.
            CalculateRect(imageRect, textRect)

            If Image IsNot Nothing Then
                ' The source rectangle is (0,0,ImageSize). The image is therefore drawn pixel for
                ' pixel into imageRect, which has the same size.
                g.DrawImage(Image, imageRect, 0, 0, ImageSize.Width, ImageSize.Height, GraphicsUnit.Pixel)
            End If

            'draw text 
            Dim foreColor As Color = If(Me.Enabled, Me.ForeColor, DisabledColor)

            ' Selection and mouse state pick the text colour; a disabled control always uses the
            ' grey DisabledColor.
            If _BSIsJiaoDian = True Then
                ' Me.ForeColor survives only if _ControlState matches none of the three states
                ' below. A selected control always takes FocusedTxtColor.
                foreColor = If(Me.Enabled, FocusedTxtColor, DisabledColor)
            Else
                Select Case _ControlState

                    Case EnumControlState.Default
                        foreColor = If(Me.Enabled, DefaultTxtColor, DisabledColor)
                    Case EnumControlState.HeightLight
                        foreColor = If(Me.Enabled, HeightLightTxtColor, DisabledColor)
                    Case EnumControlState.Focused
                        foreColor = If(Me.Enabled, FocusedTxtColor, DisabledColor)
                End Select
            End If

            ' Text is centred both ways within textRect, whatever TextAlign says.
            TextRenderer.DrawText(g, Me.Text, Me.Font, textRect, foreColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)

        End Sub

        ''' <summary>
        ''' Pixel gap used for every spacing in CalculateRect: around the edges, and between the
        ''' image and the text.
        ''' </summary>
        Private _Margin As Integer = 4
        Private _ImageSize As Size = New Size(16, 16)

        ''' <summary>
        ''' Without an image, the text gets the whole area inset by 4 on each side, for example
        ''' (4,4,92,20) for 100×28. With an image, the layout follows TextImageRelation and is then
        ''' mirrored for right-to-left.
        ''' </summary>
        Private Sub CalculateRect(ByRef imageRect As Rectangle, ByRef textRect As Rectangle)
            imageRect = Rectangle.Empty
            textRect = Rectangle.Empty

            If Image Is Nothing Then
                textRect = New Rectangle(_Margin, _Margin, Width - _Margin * 2, Height - _Margin * 2)
            Else
                'has image 
                Dim textSize As Size = TextRenderer.MeasureText(Me.Text, Font)
                Dim actualTxtWidth As Integer
                Dim totalWidthNeeded As Integer
                ' The text width is capped so that the image and three margins still fit. For
                ' width 100 and a 16-pixel image the cap is 100 − 16 − 12 = 72.
                Dim maxTxtWidth As Integer = Width - ImageSize.Width - _Margin * 3

                actualTxtWidth = If(textSize.Width >= maxTxtWidth, maxTxtWidth, textSize.Width)
                ' The width of the image-plus-text group, used to centre it. For text measuring
                ' 50: 4 + 16 + 50 = 70.
                totalWidthNeeded = _Margin + ImageSize.Width + actualTxtWidth
                Select Case TextImageRelation
                    Case TextImageRelation.Overlay
                        ' The image sits at the left margin, centred vertically, and the text
                        ' spans the full width over it.
                        imageRect = New Rectangle(_Margin, CInt((Height - ImageSize.Height) / 2),
                            ImageSize.Width, ImageSize.Height)

                        textRect = New Rectangle(_Margin, _Margin, Width - _Margin * 2, Height)

                    Case TextImageRelation.ImageAboveText
                        ' The image is centred at the top, and the text fills the space from the
                        ' image's bottom to the bottom margin.
                        imageRect = New Rectangle(CInt((Width - ImageSize.Width) / 2), _Margin, ImageSize.Width,
                            ImageSize.Height)
                        textRect = New Rectangle(_Margin, imageRect.Bottom, Width - _Margin * 2,
                            Height - imageRect.Bottom - _Margin)

                    Case TextImageRelation.ImageBeforeText
                        ' Centres the group. For 100×28 with text 50 wide: X = CInt(30 / 2) = 15
                        ' and Y = CInt(12 / 2) = 6, so the text starts at 31 + 4 = 35. CInt rounds
                        ' a .5 result to the nearest even integer.
                        imageRect = New Rectangle(CInt((Width - totalWidthNeeded) / 2), CInt((Height - ImageSize.Height) / 2),
                            ImageSize.Width, ImageSize.Height)

                        textRect = New Rectangle(imageRect.Right + _Margin, _Margin, actualTxtWidth, Height - _Margin * 2)

                    Case TextImageRelation.TextAboveImage
                        ' The image is centred at the bottom margin, and the text fills the space
                        ' above it, less one margin.
                        imageRect = New Rectangle(CInt((Width - ImageSize.Width) / 2), Height - ImageSize.Height - _Margin,
                            ImageSize.Width, ImageSize.Height)

                        textRect = New Rectangle(_Margin, _Margin, Width - _Margin * 2, imageRect.Y - _Margin)

                    Case TextImageRelation.TextBeforeImage
                        ' The image's right edge is at (Width + group) / 2. With the numbers
                        ' above, (170 / 2) − 16 = 69. The text runs from 15 to 65, leaving a
                        ' 4-pixel gap before the image.
                        imageRect = New Rectangle(CInt((Width + totalWidthNeeded) / 2 - ImageSize.Width),
                            CInt((Height - ImageSize.Height) / 2), ImageSize.Width, ImageSize.Height)

                        textRect = New Rectangle(CInt((Width - totalWidthNeeded) / 2), _Margin, actualTxtWidth, Height - _Margin * 2)

                End Select

                ' Mirrors horizontally with X' = Width − Right. An image at 15 to 31 moves to X =
                ' 69. This mirroring is applied only when an image is present.
                If RightToLeft = Windows.Forms.RightToLeft.Yes Then
                    imageRect.X = Width - imageRect.Right
                    textRect.X = Width - textRect.Right
                End If
            End If
        End Sub

        ''' <summary>
        ''' Clips the control to the rounded outline at full size. The previous region is disposed
        ''' before the new one is assigned. Called from the constructor, from OnResize, from
        ''' OnCreateControl and on every paint.
        ''' </summary>
        Private Sub ResetRegion()
            If _CornerRadius > 0 Then
                Dim mRect As Rectangle = New Rectangle(Point.Empty, Size)
                Dim path As RoundRectangle = New RoundRectangle(mRect, New CornerRadius(_CornerRadius))
                If Region IsNot Nothing Then
                    Region.Dispose()
                End If

                Region = New Region(path.ToGraphicsBezierPath())
            End If
        End Sub

        Private Sub InitializeComponent()

        End Sub

#Region "属性"

        ''' <summary>
        ''' These properties only store values. They trigger no repaint, and nothing in this class's
        ''' drawing or selection logic reads them.
        ''' </summary>
        Private m_TiXingName As String = ""
        Public Property TiXingName As String
            Get
                Return m_TiXingName
            End Get
            Set(value As String)
                m_TiXingName = value
            End Set
        End Property

        Private m_ID As Long = 0
        Public Property ID As Long
            Get
                Return m_ID
            End Get
            Set(value As Long)
                m_ID = value
            End Set
        End Property

        Private m_MoBanID As Long = 0
        Public Property MoBanID As Long
            Get
                Return m_MoBanID
            End Get
            Set(value As Long)
                m_MoBanID = value
            End Set
        End Property

        Private m_CengJi As String = ""
        Public Property CengJi As String
            Get
                Return m_CengJi
            End Get
            Set(value As String)
                m_CengJi = value
            End Set
        End Property


        Private m_NianDuan As Long = 0
        Public Property NianDuan As Long
            Get
                Return m_NianDuan
            End Get
            Set(value As Long)
                m_NianDuan = value
            End Set
        End Property

        Private m_XueKe As Long = 0
        Public Property XueKe As Long
            Get
                Return m_XueKe
            End Get
            Set(value As Long)
                m_XueKe = value
            End Set
        End Property

        Private m_BanBen As Long = 0
        Public Property BanBen As Long
            Get
                Return m_BanBen
            End Get
            Set(value As Long)
                m_BanBen = value
            End Set
        End Property

        Private m_NianJi As Long = 0
        Public Property NianJi As Long
            Get
                Return m_NianJi
            End Get
            Set(value As Long)
                m_NianJi = value
            End Set
        End Property

        Private m_ZhangJie As String = ""
        Public Property ZhangJie As String
            Get
                Return m_ZhangJie
            End Get
            Set(value As String)
                m_ZhangJie = value
            End Set
        End Property

        Private m_TiXing As Long = 0
        Public Property TiXing As Long
            Get
                Return m_TiXing
            End Get
            Set(value As Long)
                m_TiXing = value
            End Set
        End Property

        Private m_NanDu As Long = 0
        Public Property NanDu As Long
            Get
                Return m_NanDu
            End Get
            Set(value As Long)
                m_NanDu = value
            End Set
        End Property

        Private m_NianFen As Long = 0
        Public Property NianFen As Long
            Get
                Return m_NianFen
            End Get
            Set(value As Long)
                m_NianFen = value
            End Set
        End Property

        Private m_LaiYuan As Long = 0
        Public Property LaiYuan As Long
            Get
                Return m_LaiYuan
            End Get
            Set(value As Long)
                m_LaiYuan = value
            End Set
        End Property

        Private m_TiLei As Long = 0
        Public Property TiLei As Long
            Get
                Return m_TiLei
            End Get
            Set(value As Long)
                m_TiLei = value
            End Set
        End Property

        'KaoDian
        Private m_KaoDian As Long = 0
        Public Property KaoDian As Long
            Get
                Return m_KaoDian
            End Get
            Set(value As Long)
                m_KaoDian = value
            End Set
        End Property

        'TiShu
        Private m_TiShu As Long = 0
        Public Property TiShu As Long
            Get
                Return m_TiShu
            End Get
            Set(value As Long)
                m_TiShu = value
            End Set
        End Property

        'TianShu
        Private m_TianShu As Long = 0
        Public Property TianShu As Long
            Get
                Return m_TianShu
            End Get
            Set(value As Long)
                m_TianShu = value
            End Set
        End Property

        'TiBiao
        Private m_TiBiao As String = ""
        Public Property TiBiao As String
            Get
                Return m_TiBiao
            End Get
            Set(value As String)
                m_TiBiao = value
            End Set
        End Property



        ''' <summary>
        ''' One question record. Its fields are stored exactly as passed to BSAddTiMuList.
        ''' </summary>
        Private Structure BSTIMULIST
            Public id As Long
            Public timu As String
            Public daan As String
            Public tixing As String
            Public nandu As String
            Public zhangjie As String
        End Structure

        ''' <summary>
        ''' Nothing until BSIntTiMuList or the first BSAddTiMuList call. Index 0 is never filled,
        ''' because every add writes to a new slot after the current length.
        ''' </summary>
        Private mTiMuList() As BSTIMULIST

        ''' <summary>
        ''' Discards all stored records and leaves only the empty slot 0.
        ''' </summary>
        Public Sub BSIntTiMuList()
            ReDim mTiMuList(0)

        End Sub


        ''' <summary>
        ''' Creates the one-slot placeholder array if needed, then grows the array by one and fills
        ''' the new last slot. After initialisation the length is 1, so the first record lands at
        ''' index 1 and the length becomes 2.
        ''' </summary>
        Public Sub BSAddTiMuList(ByVal mmid As Long, ByVal mtimu As String, ByVal mdaan As String, ByVal mtixing As String, ByVal mnandu As String,
                                 ByVal mzhangjie As String)
            If mTiMuList Is Nothing Then
                ReDim mTiMuList(0)

            End If

            Dim mNowlen As Integer = mTiMuList.Length


            ReDim Preserve mTiMuList(mNowlen)

            mTiMuList(mNowlen).id = mmid
            mTiMuList(mNowlen).timu = mtimu
            mTiMuList(mNowlen).daan = mdaan

            mTiMuList(mNowlen).tixing = mtixing
            mTiMuList(mNowlen).nandu = mnandu
            mTiMuList(mNowlen).zhangjie = mzhangjie

        End Sub


        ''' <summary>
        ''' Copies every stored record into the six caller arrays, resizing each one step per
        ''' record. They end with exactly one element per record, starting at index 0. If there are
        ''' no records, the caller's arrays are left as they were.
        ''' </summary>
        Public Sub BSGetData(ByRef mmid() As Long, ByRef mtimu() As String, ByRef mdaan() As String, ByRef mtixing() As String, ByRef mnandu() As String,
                                 ByRef mzhangjie() As String)

            Dim mcount As Integer = 0

            If mTiMuList Is Nothing Then

            Else
                ' Starts at 1 to skip the placeholder slot. When the array holds only slot 0, the
                ' loop runs zero times.
                For i = 1 To mTiMuList.Length - 1

                    ' ReDim Preserve also works when the caller passes Nothing, and it trims a
                    ' longer array. Each slot is then overwritten below, so no old content remains
                    ' within the final length.
                    ReDim Preserve mmid(mcount)
                    ReDim Preserve mtimu(mcount)
                    ReDim Preserve mdaan(mcount)
                    ReDim Preserve mtixing(mcount)
                    ReDim Preserve mnandu(mcount)
                    ReDim Preserve mzhangjie(mcount)

                    mmid(mcount) = mTiMuList(i).id
                    mtimu(mcount) = mTiMuList(i).timu
                    mdaan(mcount) = mTiMuList(i).daan

                    mtixing(mcount) = mTiMuList(i).tixing
                    mnandu(mcount) = mTiMuList(i).nandu
                    mzhangjie(mcount) = mTiMuList(i).zhangjie

                    mcount = mcount + 1

                Next
            End If

        End Sub

#End Region

    End Class
End Namespace
