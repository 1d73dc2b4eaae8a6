' Draws a single-line input with a rounded border, an optional icon and a grey placeholder, and
' opens a popup list of strings under itself when clicked. An inner text box and picture box are
' laid out by ResetControlSize whenever the size, icon, alignment or offsets change. OnPaint fills
' the rounded shape and draws a normal or highlighted border according to _ControlState. Mouse
' enter and leave on the control or either child switch that highlight, and a click on any of them
' calls ShowList, which hands the items gathered by the AddItme methods to a BSComboBoxList hosted
' in a PoperContainer. The list reports back through ClickList, which writes the chosen string
' into Text, or through MouseLostFocus; both clear isShowList so the highlight can drop again.
Imports DalnoNix.BS.CG.WindowUI
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports DalnoNix.SuperContextMenu
Namespace BS.Framework.WindowUI.Controls
    ''' <summary>
    ''' Reuses the TextBox toolbox icon for this control in the designer.
    ''' </summary>
    <ToolboxBitmap(GetType(TextBox))>
    Public Class BSComboBox

        Public Sub New()
            MyBase.New()
            ' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer lets OnPaint draw the
            ' whole rounded background in one buffered pass, and ResizeRedraw repaints it whenever
            ' the control is resized; UpdateStyles applies the flags at once.
            Me.SetStyle(
               ControlStyles.UserPaint Or
               ControlStyles.ResizeRedraw Or
               ControlStyles.SupportsTransparentBackColor Or
               ControlStyles.AllPaintingInWmPaint Or
               ControlStyles.OptimizedDoubleBuffer, True)
            Me.UpdateStyles()
            InitializeComponent()
            ' The base border is switched off because DrawBorder paints the frame itself; the
            ' shadowed read-only BorderStyle below hides it from the property grid.
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
            ' Set after InitializeComponent so that the inner text box and picture box already
            ' exist when a resulting SizeChanged runs ResetControlSize.
            Me.Size = New System.Drawing.Size(180, 22)
            ' Hover, not keyboard focus, drives the highlight: entering or leaving the control or
            ' either child sets _ControlState, and a click on any of the three goes to
            ' BSComboBox_Click.
            AddHandler Me._TextBox.MouseEnter, AddressOf Me._TextBox_GotFocus
            AddHandler Me._TextBox.MouseLeave, AddressOf Me._TextBox_LostFocus
            AddHandler Me._TextBox.MouseClick, AddressOf BSComboBox_Click
            AddHandler Me._pictureBox.MouseEnter, AddressOf Me._TextBox_GotFocus
            AddHandler Me._pictureBox.MouseLeave, AddressOf Me._TextBox_LostFocus
            AddHandler Me._pictureBox.MouseClick, AddressOf BSComboBox_Click
            AddHandler Me.MouseEnter, AddressOf Me._TextBox_GotFocus
            AddHandler Me.MouseLeave, AddressOf Me._TextBox_LostFocus
            AddHandler Me.MouseClick, AddressOf BSComboBox_Click
            Me._pictureBox.SizeMode = PictureBoxSizeMode.StretchImage
            ' Starts in placeholder mode: isTooltip becomes True and the inner box shows Tooltip
            ' in grey, which is still empty at this point.
            Me.Text = String.Empty
        End Sub

        ''' <summary>
        ''' Read only when ShowList passes it to the new list, so a change affects the next popup,
        ''' not one already open.
        ''' </summary>
        Private _BSShowSearch As Boolean = False

        ''' <summary>
        ''' 是否显示搜索框
        ''' </summary>
        <Description("是否显示搜索框"), Category("DALNONIX"),
                            Browsable(True)>
        Public Property BSShowSearch As Boolean
            Get
                Return Me._BSShowSearch
            End Get
            Set(ByVal value As Boolean)
                Me._BSShowSearch = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Passed to SetListStr together with BSShowSearch on each ShowList.
        ''' </summary>
        Private _BSPaiXu As Boolean = False

        ''' <summary>
        ''' 是否排序
        ''' </summary>
        <Description("显示结果是否排序")>
        <Browsable(True)>
        <Category("DALNONIX")>
        Public Property BSPaiXu As Boolean
            Get
                Return Me._BSPaiXu
            End Get
            Set(ByVal value As Boolean)
                Me._BSPaiXu = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' In DrawBorder, while _ControlState is HeightLight, First draws the highlighted border
        ''' over the path and Second draws the outer border.
        ''' </summary>
        Private HeightLightControlColor = New GradientColor(Color.FromArgb(140, 67, 165, 220),
                                                            Color.FromArgb(67, 165, 220))

        Private _CornerRadius As Int32 = 1

        Private _BorderColor As Color = Color.FromArgb(230, 230, 230)
        Private _HeightLightBolorColor As Color = Color.FromArgb(0, 125, 255)

        Private _ImageAlignment As ToolStripItemAlignment = ToolStripItemAlignment.Right
        Private _Offset As Size = New Size(2, 1)
        Private _OffsetTxt As Int32 = 3

        Private _Tooltip As String = ""

        ''' <summary>
        ''' 提示文本
        ''' </summary>
        <Description("提示文本"), Category("DALNONIX"),
          Browsable(True)>
        Public Property Tooltip As String
            Get
                Return Me._Tooltip
            End Get
            Set(ByVal value As String)
                Me._Tooltip = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' True while the inner box shows the placeholder; the Text getter then reports an empty
        ''' string instead of the placeholder text.
        ''' </summary>
        Private isTooltip As Boolean = True

        <Browsable(True), DefaultValue(1), Category("DALNONIX"), Description("圆角的半径值")>
        Public Property CornerRadius As Int32
            Get
                Return Me._CornerRadius
            End Get

            Set(ByVal value As Int32)
                Me._CornerRadius = value
                ' A radius larger than three times the horizontal offset widens the offset to a
                ' third of the radius, which relays out the children through Offset's setter; with
                ' the default offset of 2, a radius of 9 gives Offset.Width 3, while a radius of 6
                ' only repaints.
                If value > Me._Offset.Width * 3 Then
                    Me.Offset = New Size(CInt(value / 3), Me.Offset.Height)
                Else
                    Me.Invalidate()
                End If
            End Set
        End Property

        ''' <summary>
        ''' Always reports None, since the frame comes from DrawBorder.
        ''' </summary>
        <Browsable(False)>
        Public Shadows ReadOnly Property BorderStyle As BorderStyle
            Get
                Return Windows.Forms.BorderStyle.None
            End Get
        End Property

        <Description("边框颜色"), Category("DALNONIX"),
         Browsable(True)>
        Public Property BorderColor As Color
            Get
                Return Me._BorderColor
            End Get

            Set(ByVal value As Color)
                Me._BorderColor = value
                Me.Invalidate()
            End Set
        End Property

        <Description("边框的高亮色"), Category("DALNONIX"),
         Browsable(True)>
        Public Property HeightLightBolorColor As Color
            Get
                Return Me._HeightLightBolorColor
            End Get

            Set(ByVal value As Color)
                Me._HeightLightBolorColor = value
            End Set
        End Property

        <Description("图标"), Category("DALNONIX"),
          Browsable(True)>
        Public Overloads Property Image As Image
            Get
                Return Me._pictureBox.Image
            End Get
            Set(ByVal value As Image)
                Me._pictureBox.Image = value
                ' A non-null icon is forced to 16x16; a null one is shrunk to Size.Empty by
                ' ResetControlSize, so the text box takes the freed width.
                If value IsNot Nothing Then
                    Me._pictureBox.Size = New Size(16, 16)
                End If
                Me.ResetControlSize()
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' 图标的大小
        ''' </summary>
        <Category("DALNONIX"),
         Description("图标的大小"),
         Browsable(True),
         DefaultValue(GetType(Size), "18,18")>
        Public Property ImageSize() As System.Drawing.Size
            Get
                Return Me._pictureBox.Size
            End Get
            Set(ByVal value As System.Drawing.Size)
                ' Only repaints; the children are not moved until the next ResetControlSize, for
                ' example on a resize or an Offset change.
                Me._pictureBox.Size = value
                Me.Invalidate()
            End Set
        End Property

        <Browsable(True)>
        <Category("DALNONIX")>
        <DefaultValue(GetType(ToolStripItemAlignment), "Right")>
        <Description("图标的安放位置")>
        Public Property ImageAlignment As ToolStripItemAlignment
            Get
                Return Me._ImageAlignment
            End Get
            Set(ByVal value As ToolStripItemAlignment)
                Me._ImageAlignment = value
                Me.ResetControlSize()
                Me.Invalidate()
            End Set
        End Property

        <DefaultValue(GetType(Size), "2,1")>
        <Category("DALNONIX")>
        <Browsable(True)>
        <Description("控件内部的偏移量")>
        Public Property Offset As Size
            Get
                Return Me._Offset
            End Get
            Set(ByVal value As Size)
                Me._Offset = value
                Me.ResetControlSize()
                Me.Invalidate()
            End Set
        End Property

        <Category("DALNONIX"),
         DefaultValue(GetType(Int32), "3"),
         Browsable(True),
         Description("文本控件的内部偏移量")>
        Public Property OffsetTxt As Int32
            Get
                Return Me._OffsetTxt
            End Get
            Set(ByVal value As Int32)
                Me._OffsetTxt = value
                Me.ResetControlSize()
                Me.Invalidate()
            End Set
        End Property

        <Category("DALNONIX"),
         Browsable(True),
         DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Shadows Property Font As Font
            Get

                Return MyBase.Font
            End Get
            Set(ByVal value As Font)
                ' Shadowed so the font also reaches the inner text box, which renders the actual
                ' text.
                MyBase.Font = value
                Me._TextBox.Font = value
            End Set
        End Property

        <Browsable(True),
         Category("DALNONIX"),
         DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Shadows Property ForeColor As Color
            Get
                Return MyBase.ForeColor
            End Get
            Set(ByVal value As Color)
                ' Also recolours the inner box, so while the placeholder is showing it loses its
                ' grey until Text is next assigned.
                MyBase.ForeColor = value
                Me._TextBox.ForeColor = value
            End Set
        End Property

        <Browsable(False),
         Category("DALNONIX"),
         DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Shadows Property RightToLeft As RightToLeft
            Get
                Return MyBase.RightToLeft
            End Get
            Set(ByVal value As RightToLeft)
                MyBase.RightToLeft = value
                Me._TextBox.RightToLeft = value
            End Set
        End Property

        <Category("DALNONIX"),
         DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
         Description("填充区域"),
         Browsable(True)>
        Public Overrides Property Dock As DockStyle
            Get
                Return MyBase.Dock
            End Get
            Set(value As DockStyle)
                MyBase.Dock = value
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
         Browsable(True),
        DefaultValue(""), Category("DALNONIX")>
        Public Shadows Property Text As String
            Get
                ' In placeholder mode the inner box holds Tooltip, but callers see an empty
                ' string.
                If isTooltip Then
                    Return ""
                End If
                Return Me._TextBox.Text
            End Get
            Set(Value As String)
                ' A non-empty value leaves placeholder mode with the normal colour, though if it
                ' contains a carriage return the box is emptied instead. An empty value, and
                ' Nothing, which VB compares as equal to an empty string, switches back to the
                ' grey Tooltip.
                If Value <> "" Then
                    isTooltip = False
                    Me._TextBox.ForeColor = Me.ForeColor
                    Me._TextBox.Text = If(Not String.IsNullOrEmpty(Value) AndAlso Not Value.Contains(ChrW(Keys.Enter)), Value, String.Empty)
                Else
                    isTooltip = True
                    Me._TextBox.ForeColor = Color.FromArgb(200, 200, 200)
                    Me._TextBox.Text = Tooltip
                End If

            End Set
        End Property

        <Category("DALNONIX"),
         DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
         Browsable(True)>
        Public Shadows Property Enabled As Boolean
            Get
                ' Only the inner text box is enabled or disabled, so the control itself keeps
                ' receiving mouse events, and BSComboBox_Click reads this getter to decide whether
                ' the list may open.
                Return Me._TextBox.Enabled
            End Get
            Set(ByVal value As Boolean)
                Me._TextBox.Enabled = value
            End Set
        End Property

        Private _Text As String = String.Empty
        Private _ControlState As EnumControlState = EnumControlState.Default
        Private _Required As Boolean = False

        Private Sub _TextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' While the popup is open the highlight stays, because moving the pointer into the
            ' popup raises MouseLeave here.
            If isShowList = False Then
                Me._ControlState = EnumControlState.Default
                Me.Invalidate()
            End If
        End Sub

        Private Sub _TextBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me._ControlState = EnumControlState.HeightLight
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Me.DrawBorder(e.Graphics)
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
            MyBase.OnSizeChanged(e)
            Me.ResetControlSize()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Me.ResetControlSize()
            ' Text equal to the control's Name is treated as empty. Re-assigning in either case
            ' runs the Text setter again, so in placeholder mode the inner box picks up a Tooltip
            ' set after construction.
            Me.Text = If(Me.Text = Me.Name, String.Empty, Me.Text)
        End Sub

        ''' <summary>
        ''' Shadowed so focus goes to the inner text box rather than the container; Select below
        ''' does the same.
        ''' </summary>
        Public Shadows Sub Focus()
            Me._TextBox.Focus()
        End Sub

        Public Shadows Sub [Select]()
            Me._TextBox.Select()
        End Sub

        ''' <summary>
        ''' 修改当前控件的大小的时候，需要重新设定内部组件的大小和位置
        ''' </summary>
        Private Sub ResetControlSize()

            ' Without an icon the picture box takes no space, so the arithmetic below gives its
            ' width to the text box.
            If Me._pictureBox.Image Is Nothing Then
                Me._pictureBox.Size = Size.Empty
            End If

            '先获取控件的中点，在算出图片的中点
            Dim _middleHeight As Int32 = CInt(Me.Height / 2)
            ' With the default 180x22 size, Offset 2,1, OffsetTxt 3 and no icon at the right, the
            ' picture box sits at (176,11) with zero size, and the text box gets width 180-0-6-3-3
            ' = 168, requested height 22-2-6 = 14 and X 7. A 16x16 icon moves the picture box to
            ' (160,3) and cuts the width to 152. Each child is centred on the middle row using its
            ' actual height.
            Select Case Me._ImageAlignment
                Case ToolStripItemAlignment.Left
                    ' On the left with a 16x16 icon at 180 wide, the picture box starts at X 3
                    ' with its right edge at 19, and the text box gets width 180-19-4-3-3 = 151
                    ' starting at X 16+4+1+3 = 24.
                    Me._pictureBox.Location = New Point(Me._Offset.Width + 1, _middleHeight - Me.ImageSize.Height / 2)
                    Me._TextBox.Size = New Size(Me.Width - Me._pictureBox.Right - Me._Offset.Width * 2 - 3 - Me.OffsetTxt, Me.Height - Me._Offset.Height * 2 - 6)
                    Me._TextBox.Location = New Point(Me._pictureBox.Width + Me._Offset.Width * 2 + 1 + Me.OffsetTxt, _middleHeight - Me._TextBox.Height / 2)
                Case ToolStripItemAlignment.Right
                    Me._pictureBox.Location = New Point(Me.Width - Me._Offset.Width - Me._pictureBox.Width - 2, _middleHeight - Me._pictureBox.Height / 2)
                    Me._TextBox.Size = New Size(Me.Width - Me._pictureBox.Width - Me._Offset.Width * 3 - 3 - Me.OffsetTxt, Me.Height - Me._Offset.Height * 2 - 6)
                    Me._TextBox.Location = New Point(Me._Offset.Width + 2 + Me.OffsetTxt, _middleHeight - Me._TextBox.Height / 2)
            End Select
        End Sub

        Private Sub DrawBorder(g As Graphics)
            GDIHelper.InitializeGraphics(g)
            ' The rounded shape is inset one pixel from each edge; at 180x22 it spans 1,1 with
            ' width 177 and height 19.
            Dim rect As Rectangle = New Rectangle(1, 1, Width - 3, Height - 3)
            Dim path = New RoundRectangle(rect, Me._CornerRadius)
            '填充主体
            Dim mainColor = Color.White
            ' The inner text box is given the same white so it blends into the filled shape.
            Me._TextBox.BackColor = mainColor
            GDIHelper.FillPath(g, path, mainColor, mainColor)

            '边框
            GDIHelper.DrawPathBorder(g, path, Me._BorderColor)

            '高亮
            If Me._ControlState = EnumControlState.HeightLight Then
                ' Drawn over the same path after the normal border.
                GDIHelper.DrawPathBorder(g, path, Me.HeightLightControlColor.First)
                GDIHelper.DrawPathOuterBorder(g, path, Me.HeightLightControlColor.Second)
            End If

        End Sub

        Private Sub BSComboBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        End Sub

        Private Shared ReadOnly _ImageButton As Object = New Object()

        Dim m_BSComboBoxList As BSComboBoxList
        Dim m_PoperContainer As DalnoNix.SuperContextMenu.PoperContainer

        ''' <summary>
        ''' 显示下拉列表
        ''' </summary>
        Public Sub ShowList()
            ' A new list and popup are built on every call, each with its own handlers. The list
            ' is 4 pixels narrower than the control, which is 176 at the default width.
            m_BSComboBoxList = New BSComboBoxList()
            m_BSComboBoxList.Width = Me.Width - 4
            m_PoperContainer = New PoperContainer(m_BSComboBoxList)
            AddHandler m_BSComboBoxList.MouseClickList, AddressOf ClickList
            AddHandler m_BSComboBoxList.MouseLostFocus, AddressOf MouseLostFocus

            m_BSComboBoxList.SetListStr(BsLists, BSShowSearch, BSPaiXu)
            ' The popup opens at the screen position of the control's bottom-left corner, shifted
            ' 2 pixels right.
            Dim tmp As Point = Me.PointToScreen(New Point(0, 0))
            m_PoperContainer.Show(New Point(tmp.X + 2, tmp.Y + Me.Height))
        End Sub

        ''' <summary>
        ''' Set by BSComboBox_Click before ShowList and cleared by ClickList or MouseLostFocus;
        ''' while it is True, mouse leave keeps the highlight and further clicks open nothing.
        ''' </summary>
        Private isShowList As Boolean = False
        ''' <summary>
        ''' Handles the list's item selection: name becomes Text, so an empty name brings back the
        ''' placeholder.
        ''' </summary>
        Public Sub ClickList(ByVal name As String)
            isShowList = False
            Me.Focus()
            Me._ControlState = EnumControlState.Default
            Me.Invalidate()
            Me.Text = name
        End Sub

        ''' <summary>
        ''' Handles the list losing focus: ends the open state and removes the highlight without
        ''' changing Text.
        ''' </summary>
        Public Sub MouseLostFocus()
            isShowList = False
            Me.Focus()
            Me._ControlState = EnumControlState.Default
            Me.Invalidate()
        End Sub

        Private Sub BSComboBox_Click(ByVal sender As System.Object, ByVal e As EventArgs)
            ' No list opens before any item is added, after Clear or while disabled. isShowList
            ' blocks a second popup while one is open.
            If isShowList = False And BsLists IsNot Nothing And Me.Enabled Then
                isShowList = True
                ShowList()
            End If
        End Sub

        ''' <summary>
        ''' Nothing until the first item is added or after Clear; ShowList hands it to the list as
        ''' it is.
        ''' </summary>
        Dim BsLists() As String
        Public Sub AddItme(ByVal itme As String)
            If BsLists Is Nothing Then
                ReDim Preserve BsLists(0)
                BsLists(0) = itme
            Else
                ' Length is the old count, so ReDim Preserve to that upper bound adds one slot:
                ' three items at indexes 0 to 2 become four, and the new one goes in index 3.
                ReDim Preserve BsLists(BsLists.Length)
                BsLists(BsLists.Length - 1) = itme
            End If

        End Sub
        Public Sub AddItmeMax(ByVal itme As String)
            If BsLists Is Nothing Then
                ReDim Preserve BsLists(0)
                BsLists(0) = itme
            Else
                ReDim Preserve BsLists(BsLists.Length)
                ' Shifts every item one place towards the end, starting from the new last slot,
                ' then puts the new one first: {a,b} plus c becomes {c,a,b}.
                For index As Integer = BsLists.Length - 1 To 1 Step -1
                    BsLists(index) = BsLists(index - 1)
                Next
                BsLists(0) = itme
            End If
        End Sub

        Public Sub AddItme(ByVal itmes() As String)
            ' Stores the caller's array itself, replacing any earlier items; passing Nothing has
            ' the same effect as Clear.
            BsLists = itmes
        End Sub

        Public Sub Clear()
            BsLists = Nothing
        End Sub

        Public Event BSTextChanged As EventHandler

        ''' <summary>
        ''' Relays every change of the inner box, including placeholder text written by the Text
        ''' setter, with the inner text box as sender.
        ''' </summary>
        Private Sub _TextBox_TextChanged(sender As Object, e As EventArgs) Handles _TextBox.TextChanged
            RaiseEvent BSTextChanged(sender, e)
        End Sub

        Public Delegate Sub ImageButtonClickEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    End Class
End Namespace
