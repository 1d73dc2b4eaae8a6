' Draws a clickable verification code: a string of random letters is kept in BS_RandomCode,
' painted on a pale background and framed with a rounded border. The code is regenerated when the
' control is constructed, when CodeCount changes, when the user clicks, or when BSRandomCode is
' called. Each of these paths invalidates the control, so OnPaint redraws it. Painting goes
' through DrawBorder, which draws the characters first and the border lines over them.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports DalnoNix.BS.CG.WindowUI
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Runtime.InteropServices
<System.ComponentModel.ToolboxItem(True)> _
Public Class BSCode
    Inherits BSPanel
#Region "属性"

    Private _CornerRadius As Integer = 1

    <CategoryAttribute("DALNONIX")> _
    <Browsable(True)> _
    <DefaultValue(1)> _
    <Description("圆角的半径值")> _
    Public Property CornerRadius() As Integer
        Get
            Return Me._CornerRadius
        End Get
        Set(ByVal Value As Integer)
            Me._CornerRadius = Value
            Me.Invalidate()
        End Set
    End Property

    Private _HeightLightBolorColor As Color = Color.FromArgb(0, 125, 255)

    <Browsable(True)> _
    <CategoryAttribute("DALNONIX")> _
    <Description("边框的高亮色")> _
    Public Property HeightLightBolorColor() As Color
        Get
            Return Me._HeightLightBolorColor
        End Get
        Set(ByVal Value As Color)
            Me._HeightLightBolorColor = Value
            Me.Invalidate()
        End Set
    End Property

    Private HeightLightControlColor = New GradientColor(Color.FromArgb(140, 67, 165, 220), Color.FromArgb(67, 165, 220), Nothing, Nothing)

    ''' <summary>
    ''' Holds the code currently shown; OnPaint reads it, so a value assigned from outside appears
    ''' only after the control is invalidated.
    ''' </summary>
    Public BS_RandomCode As String = ""

    Private _CodeCount As Integer = 4

    <CategoryAttribute("DALNONIX")> _
    <DefaultValue(4)> _
    <Browsable(True)> _
    <Description("验证码数量")> _
    Public Property CodeCount() As Integer
        Get
            Return Me._CodeCount
        End Get
        Set(ByVal value As Integer)
            Me._CodeCount = value
            ' Regenerates the code at once so the displayed length matches the new count.
            Me.BS_RandomCode = GetRandomCode(Me._CodeCount)
            Me.Invalidate()
        End Set
    End Property
#End Region
#Region "声明"
    <DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        Me.BS_RandomCode = Me.GetRandomCode(CodeCount)
        Me.Cursor = Cursors.Hand
        ' At 12 pixels per character starting at x 3, the default 60-pixel width fits four
        ' characters, the last drawn at x 39.
        Me.Size = New Size(60, 30)
    End Sub
#End Region
#Region "消息"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        DrawBorder(e.Graphics)
    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
    End Sub
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ' Clears a Text value equal to the control's Name, so the text stays empty unless it is
        ' set explicitly.
        Me.Text = If(Me.Text = Me.Name, String.Empty, Me.Text)
    End Sub
#End Region
    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        ' The new code is generated before the base call, so Click handlers already see the new
        ' value.
        Me.BS_RandomCode = Me.GetRandomCode(CodeCount)
        Me.Invalidate()
        MyBase.OnMouseClick(e)
    End Sub
    Public Sub BSRandomCode()
        Me.BS_RandomCode = Me.GetRandomCode(CodeCount)
        Me.Invalidate()
    End Sub
#Region "绘制控件"
    Private Sub DrawBorder(ByVal g As Graphics)
        GDIHelper.InitializeGraphics(g)
        ' One pixel less in each dimension keeps the right and bottom border lines inside the
        ' client area.
        Dim rect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim Rround As New RoundRectangle(rect, Me._CornerRadius)
        ' The code clears the background, so it goes first and the border over it.
        Me.CreateImage(Me.BS_RandomCode, g)
        GDIHelper.DrawPathBorder(g, Rround, Me.BackColor)
        GDIHelper.DrawPathBorder(g, Rround, Me.HeightLightBolorColor)
        GDIHelper.DrawPathOuterBorder(g, Rround, Me.HeightLightBolorColor, 1)
    End Sub
    '----------------------------
    '产生验证码表达式 
    '----------------------------
    Private Function GetRandomCode(ByVal CodeCount As Integer) As String
        ' The list has 26 entries: it has no 'o' and holds 'x' twice, at indexes 17 and 19.
        Dim allChar As String = "a,b,c,d,e,f,g,h,i,j,k,l,m,n,p,q,r,x,s,t," & _
         "u,v,w,x,y,z"
        Dim allCharArray As String() = allChar.Split(","c)
        Dim randomCode As String = ""
        Dim temp As Integer = -1
        Dim rand As New Random()
        For i As Integer = 0 To CodeCount - 1 Step 1
            ' From the second character on, a fresh Random is seeded from the clock; draws inside
            ' the same tick produce the same index, and the repeat check below discards them.
            If temp <> -1 Then
                Dim time_tick As Integer = CInt((DateTime.Now.Ticks Mod Int32.MaxValue))
                rand = New Random(time_tick)
            End If
            ' Next(31)+1 yields 1 to 31, and anything above 25 is clamped to 'z', so index 0 ('a')
            ' is never chosen and 'z' takes seven of the 31 outcomes; e.g. Next returns 28, t
            ' becomes 29, is clamped to 25, giving 'z'.
            Dim t As Integer = rand.Next(31) + 1
            If t > allCharArray.Length - 1 Then
                t = allCharArray.Length - 1
            End If
            ' When an index repeats, i steps back and the string is cut to i characters, which
            ' removes the previous copy; appending it again leaves the length unchanged and the
            ' iteration is retried, so no two adjacent characters come from the same index.
            If temp = t Then
                i = i - 1
                randomCode = Strings.Left(randomCode, i)
            End If
            temp = t
            randomCode += allCharArray(t)
        Next
        Return randomCode
    End Function
    Private Sub CreateImage(ByVal checkCode As String, ByVal g As Graphics)
        Dim font1 As New Font("Arial", 10.0F)
        Dim bhei As Brush = New SolidBrush(Color.Black)
        Dim belip As Brush = New SolidBrush(Color.FromArgb(166, 8, 8))
        ' Clearing wipes whatever the base paint drew, which is why DrawBorder calls this before
        ' drawing the border.
        g.Clear(ColorTranslator.FromHtml("#FCFEE2"))

        Dim charArray As Char() = checkCode.ToCharArray()
        For i As Integer = 0 To charArray.Length - 1
            If charArray(i) >= "0"c AndAlso charArray(i) <= "9"c Then
                ' Each character sits 12 pixels right of the previous one, at half the height
                ' minus 8, e.g. y 7 for a 30-pixel control; digits use dark red, other characters
                ' black.
                g.DrawString(charArray(i).ToString(), font1, belip, 3 + i * 12, CSng(CDbl(Height) / 2 - 8))
            Else
                g.DrawString(charArray(i).ToString(), font1, bhei, 3 + i * 12, CSng(CDbl(Height) / 2 - 8))
            End If
        Next
        ' The font and brushes are created on every paint, so they are disposed here.
        font1.Dispose() : bhei.Dispose() : belip.Dispose()
    End Sub
#End Region

End Class
