Imports System.ComponentModel

Namespace BS.CG.WindowUI
    ''' <summary>
    ''' A borderless TextEdit in a rounded white box, with an optional icon on the left and a grey
    ''' placeholder (Tooltip) while it is empty. Enter raises DownEnter.
    ''' </summary>
    <ToolboxBitmap(GetType(TextBox)), DefaultEvent("DownEnter")>
    Public Class BSTextBox
        Inherits UserControl

        ''' <summary>The types that the inner TextEdit accepts, in TextEdit.EditType's order.</summary>
        Public Enum EditType
            ''' <summary>
            ''' InputType casts this enum to TextEdit.EditType by number, so reordering or inserting
            ''' members here changes which type the inner box gets.
            ''' </summary>
            BSCurrency
            BSDecimal
            BSSingle
            BSDouble
            BSSmallInteger
            BSInteger
            BSLargeInteger
            BSString
        End Enum

        ''' <summary>
        ''' Borderless and white so that the rounded box painted by OnPaint is the only visible
        ''' frame; WithEvents lets the Handles clauses below attach to it.
        ''' </summary>
        Private WithEvents _TextBox As New TextEdit With {.Name = "_TextBox", .BorderStyle = Windows.Forms.BorderStyle.None, .BackColor = Color.White}
        Private ReadOnly _pictureBox As New PictureBox With {.SizeMode = PictureBoxSizeMode.StretchImage, .Visible = False}
        Private ReadOnly _tip As New ToolTip()
        Private _BorderColor As Color = Color.FromArgb(230, 230, 230)
        Private ReadOnly _FocusColor As Color = Color.FromArgb(0, 125, 255)
        Private _InputType As EditType = EditType.BSString
        Private _Tooltip As String = ""
        ''' <summary>
        ''' True while the inner box holds the placeholder rather than typed text; Text and
        ''' TextChanged both check it.
        ''' </summary>
        Private isTooltip As Boolean
        ''' <summary>
        ''' Set by the inner box's Enter and Leave; ShowText will not show the placeholder while it
        ''' is set, and OnPaint uses it to pick the border colour.
        ''' </summary>
        Private hasFocus As Boolean

        ''' <summary>Raised when Enter is pressed in the box.</summary>
        Public Event DownEnter(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            ' ResizeRedraw repaints the rounded border on every resize, and double buffering
            ' avoids flicker while it is redrawn.
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or
                        ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            ' Both inner controls pass the check in OnControlAdded, which hides any other child
            ' added later.
            Me.Controls.Add(_pictureBox)
            Me.Controls.Add(_TextBox)
            Me.Padding = New Padding(2)
            Me.Size = New Size(180, 28)
        End Sub

        <Category("DALNONIX"), Description("边框颜色")>
        Public Property BorderColor As Color
            Get
                Return _BorderColor
            End Get
            Set(ByVal value As Color)
                _BorderColor = value
                Me.Invalidate()
            End Set
        End Property

        <Category("DALNONIX"), Description("获得焦点时边框是否显示焦点色")>
        Public Property BSFouceColorOnfoo As Boolean = True

        <Category("DALNONIX"), Description("离开时是否用正则表达式检查文本")>
        Public Property BSRegexOnfoo As Boolean

        <Category("DALNONIX"), Description("正则表达式")>
        Public Property BSRegexTxt As String

        <Category("DALNONIX"), Description("文本不符合正则表达式时的提示")>
        Public Property BSRegexTxtTooltip As String

        <Category("DALNONIX"), Description("图标")>
        Public Property Image As Image
            Get
                Return _pictureBox.Image
            End Get
            Set(ByVal value As Image)
                _pictureBox.Image = value
                ' The icon is shown only when there is an image, and PerformLayout moves the text
                ' box left or right to make room for it.
                _pictureBox.Visible = value IsNot Nothing
                Me.PerformLayout()
            End Set
        End Property

        <Category("DALNONIX"), Description("图标的大小")>
        Public Property ImageSize As Size
            Get
                Return _pictureBox.Size
            End Get
            Set(ByVal value As Size)
                _pictureBox.Size = value
                Me.PerformLayout()
            End Set
        End Property

        <Category("DALNONIX"), Description("设置允许的数据类型")>
        Public Property InputType As EditType
            Get
                Return _InputType
            End Get
            Set(ByVal value As EditType)
                _InputType = value
                ' The cast goes by numeric value, so the two enums must stay in step.
                _TextBox.InputType = CType(value, TextEdit.EditType)
            End Set
        End Property

        <Category("DALNONIX")>
        Public Property MaxLength As Integer
            Get
                Return _TextBox.MaxLength
            End Get
            Set(ByVal value As Integer)
                _TextBox.MaxLength = value
            End Set
        End Property

        <Category("DALNONIX")>
        Public Property PasswordChar As Char
            Get
                Return _TextBox.PasswordChar
            End Get
            Set(ByVal value As Char)
                _TextBox.PasswordChar = value
            End Set
        End Property

        <Browsable(False)>
        Public Property SelectionStart As Integer
            Get
                Return _TextBox.SelectionStart
            End Get
            Set(ByVal value As Integer)
                _TextBox.SelectionStart = value
            End Set
        End Property

        <Browsable(False)>
        Public Property SelectedText As String
            Get
                Return _TextBox.SelectedText
            End Get
            Set(ByVal value As String)
                _TextBox.SelectedText = value
            End Set
        End Property

        ''' <summary>The typed text; "" while the placeholder shows.</summary>
        <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Overrides Property Text As String
            Get
                Return If(isTooltip, "", _TextBox.Text)
            End Get
            Set(ByVal value As String)
                ' Setting "" goes through ShowText, so with a tooltip set and no focus it brings
                ' back the placeholder instead of leaving an empty box.
                ShowText(value)
            End Set
        End Property

        <Category("DALNONIX"), Description("提示文本")>
        Public Property Tooltip As String
            Get
                Return _Tooltip
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as "", so the comparisons with "" in ShowText hold.
                _Tooltip = If(value, "")
                ' Me.Text returns "" while the placeholder shows, so a new tooltip replaces an old
                ' placeholder as well as filling an empty box.
                If Me.Text = "" Then ShowText("")
            End Set
        End Property

        ''' <summary>
        ''' Shows value, or the grey placeholder when value is empty and the box has no focus.
        ''' </summary>
        Private Sub ShowText(ByVal value As String)
            ' For example, value "" with tooltip "Name" and no focus gives True; the same while
            ' focused gives False and the box stays empty for typing.
            isTooltip = String.IsNullOrEmpty(value) AndAlso _Tooltip <> "" AndAlso Not hasFocus
            ' The placeholder is grey (200,200,200), and typed text takes this control's
            ' ForeColor.
            _TextBox.ForeColor = If(isTooltip, Color.FromArgb(200, 200, 200), Me.ForeColor)
            If isTooltip Then
                ' The placeholder is no typed value, so the type check is off while it is set.
                _TextBox.InputType = TextEdit.EditType.BSString
                _TextBox.Text = _Tooltip
                _TextBox.InputType = CType(_InputType, TextEdit.EditType)
            Else
                _TextBox.Text = value
            End If
        End Sub

        Private Sub _TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _TextBox.Enter
            hasFocus = True
            ' hasFocus is set first, so ShowText("") leaves the box empty here instead of putting
            ' the placeholder back.
            If isTooltip Then ShowText("")
            Me.Invalidate()
        End Sub

        Private Sub _TextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _TextBox.Leave
            hasFocus = False
            ' The check runs before the placeholder is restored, so it tests the typed text, and
            ' an empty box is never checked; BSRegexTxt must be set when BSRegexOnfoo is on,
            ' because Regex.IsMatch throws on a null pattern.
            If BSRegexOnfoo AndAlso _TextBox.Text <> "" AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(_TextBox.Text, BSRegexTxt) Then
                ' The message appears just below the control, at y = Height, for 3000 ms.
                _tip.Show(BSRegexTxtTooltip, Me, 0, Me.Height, 3000)
            End If
            ' hasFocus is already False, so an empty box gets the placeholder again.
            If _TextBox.Text = "" Then ShowText("")
            Me.Invalidate()
        End Sub

        Private Sub _TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _TextBox.KeyDown
            ' e is not marked handled, so the Enter key still reaches the inner box after
            ' DownEnter is raised.
            If e.KeyCode = Keys.Enter Then RaiseEvent DownEnter(Me, EventArgs.Empty)
        End Sub

        Private Sub _TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _TextBox.TextChanged
            ' ShowText sets isTooltip before it writes the text, so writing the placeholder raises
            ' no TextChanged here, while clearing it on focus does.
            If Not isTooltip Then Me.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' A host's designer may add a text box of its own; only the inner box is shown.
            If e.Control IsNot _TextBox AndAlso e.Control IsNot _pictureBox Then e.Control.Visible = False
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ' With Padding 2 the icon starts at x 6; a visible 16-wide icon moves the text to x
            ' 26, and a width of 180 then leaves 180 - 26 - 2 - 4 = 148 for the text box.
            Dim left As Integer = Me.Padding.Left + 4
            ' The icon is centred vertically even while it is hidden, so it is already in place
            ' when an image is set.
            _pictureBox.Location = New Point(left, (Me.Height - _pictureBox.Height) \ 2)
            If _pictureBox.Visible Then left += _pictureBox.Width + 4
            _TextBox.Location = New Point(left, (Me.Height - _TextBox.Height) \ 2)
            ' Math.Max keeps the width at 0 rather than negative when the control is too narrow.
            _TextBox.Width = Math.Max(0, Me.Width - left - Me.Padding.Right - 4)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            GDIHelper.InitializeGraphics(g)
            ' For a 180x28 control the shape is (1,1,177,25), inset so the 1-pixel border stroke
            ' stays inside the client area.
            Dim path As New RoundRectangle(New Rectangle(1, 1, Me.Width - 3, Me.Height - 3), 1)
            ' The same colour at both ends gives a flat white fill through the gradient path.
            GDIHelper.FillPath(g, path, Color.White, Color.White)
            ' The focus colour is used only while the inner box has focus and BSFouceColorOnfoo is
            ' on; otherwise BorderColor is used.
            GDIHelper.DrawPathBorder(g, path, If(hasFocus AndAlso BSFouceColorOnfoo, _FocusColor, _BorderColor))
        End Sub
    End Class
End Namespace
