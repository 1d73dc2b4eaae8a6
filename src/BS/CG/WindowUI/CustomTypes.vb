' Plain value types for drawing: a two-color gradient with optional blend factors and positions,
' and per-corner radii. Each type's shorthand constructor delegates to its full one.
Namespace BS.CG.WindowUI
#Region "GradientColor"
    ''' <summary>
    ''' Struct for defining more than 2 colors in a gradient.
    ''' </summary>
    Friend Structure GradientColor

        Public First As Color
        Public Second As Color
        Public Factors As Single()
        Public Positions As Single()

        Public Sub New(color1 As Color, color2 As Color, factors As Single(), positions As Single())
            Me.First = color1
            Me.Second = color2
            ' Nothing becomes a zero-length array, so Length can be read without a null check; a
            ' passed array is kept by reference, not copied.
            Me.Factors = If(factors Is Nothing, New Single(-1) {}, factors)
            Me.Positions = If(positions Is Nothing, New Single(-1) {}, positions)
        End Sub

        Public Sub New(color1 As Color, color2 As Color)
            ' Passing Nothing for both arrays leaves Factors and Positions empty rather than
            ' Nothing.
            Me.New(color1, color2, Nothing, Nothing)
        End Sub
    End Structure
#End Region
    ''' <summary>
    ''' Represents the radius of each corner.
    ''' </summary>
    Public Structure CornerRadius
        Public TopLeft As Integer
        Public TopRight As Integer
        Public BottomLeft As Integer
        Public BottomRigth As Integer

        Public Sub New(topLeft As Integer, topRight As Integer, bottomLeft As Integer, bottomRight As Integer)
            Me.TopLeft = topLeft
            Me.TopRight = topRight
            Me.BottomLeft = bottomLeft
            Me.BottomRigth = bottomRight
        End Sub

        ''' <summary>
        ''' The same radius for all four corners.
        ''' </summary>
        Public Sub New(radius As Integer)
            ' For example, New CornerRadius(8) sets TopLeft, TopRight, BottomLeft and BottomRigth
            ' all to 8.
            Me.New(radius, radius, radius, radius)
        End Sub
    End Structure
End Namespace
