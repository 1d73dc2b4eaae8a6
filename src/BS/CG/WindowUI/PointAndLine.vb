' Provides geometry hit-tests in screen coordinates: whether a point is near a segment, whether a
' segment touches a rectangle, point-in-rectangle and rectangle-overlap checks, segment
' intersection and point distance. GetLineIsInRectangle builds the four rectangle edges and passes
' each one, with the segment, to GetIntersection, accepting only its result code 1. The other
' methods stand alone. Every member is Shared and keeps no state, so calls need no order.
Namespace BS.CG.WindowUI
Friend Class PointAndLine

    ''' <summary>
    ''' 判断点是否在线附近
    ''' </summary>
    ''' <param name="pf"></param>
    ''' <param name="p1"></param>
    ''' <param name="p2"></param>
    ''' <param name="range"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPointIsInLine(ByVal pf As PointF, ByVal p1 As PointF, ByVal p2 As PointF, ByVal range As Double) As Boolean
        ' The dot product projects pf-p1 onto p2-p1. A value at or below zero means the foot lies
        ' at or before p1, so points beyond the p1 end never count. When p1 equals p2 the dot is
        ' 0, so the division below never sees a zero length.
        Dim dot As Double
        dot = (p2.X - p1.X) * (pf.X - p1.X) + (p2.Y - p1.Y) * (pf.Y - p1.Y)

        If dot <= 0.0F Then
            Return False
        End If

        Dim lengthSquared As Double
        lengthSquared = (p2.X - p1.X) * (p2.X - p1.X) + (p2.Y - p1.Y) * (p2.Y - p1.Y)
        ' lengthSquared is the squared length. A projection at or past p2 is rejected, so r stays
        ' strictly between 0 and 1.
        If dot >= lengthSquared Then
            Return False
        End If
        ' Example: p1=(0,0), p2=(10,0), pf=(4,3) gives dot=40, lengthSquared=100, r=0.4, foot (4,0)
        ' and d=3.
        Dim r As Double = dot / lengthSquared

        ' (mX, mY) is the foot of the perpendicular from pf, found by moving the fraction r along
        ' the segment from p1.
        Dim mX As Double = p1.X + (p2.X - p1.X) * r
        Dim mY As Double = p1.Y + (p2.Y - p1.Y) * r


        ' Euclidean distance from pf to that foot; a distance exactly equal to range still counts
        ' as a hit.
        Dim d As Double = Math.Sqrt((pf.X - mX) * (pf.X - mX) + (mY - pf.Y) * (mY - pf.Y))
        If d <= range Then
            Return True
        End If

        Return False
    End Function


    ''' <summary>
    ''' 判断线是否在矩形内
    ''' </summary>
    ''' <param name="p1"></param>
    ''' <param name="p2"></param>
    ''' <param name="mRectangle"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetLineIsInRectangle(ByVal p1 As Point, ByVal p2 As Point, ByVal mRectangle As Rectangle) As Boolean
        ''线是否与上边相交
        Dim sp1 As New Point(p1.X, p1.Y)
        ' The edges are tried top, right, bottom, left, and the first proper crossing returns
        ' True. Example: rectangle (0,0,10,10) with segment (-5,5)-(15,5). The top edge is
        ' parallel and gives 0. The right edge gives the intersection (10,5) with result 1, so the
        ' method returns True.
        Dim sp2 As New Point(p2.X, p2.Y)
        Dim sp3 As New Point(mRectangle.Location.X, mRectangle.Location.Y)                               '左上
        Dim sp4 As New Point(mRectangle.Location.X + mRectangle.Size.Width, mRectangle.Location.Y)         '右上
        Dim result As Integer
        Dim intersection As Point = New Point(0, 0)
        result = GetIntersection(sp1, sp2, sp3, sp4, intersection)
        If result = 1 Then
            Return True
        Else
        End If

        ''线是否与右边相交
        Dim sp5 As New Point(p1.X, p1.Y)
        Dim sp6 As New Point(p2.X, p2.Y)
        Dim sp7 As New Point(mRectangle.Location.X + mRectangle.Size.Width, mRectangle.Location.Y)         '右上
        Dim sp8 As New Point(mRectangle.Location.X + mRectangle.Size.Width, mRectangle.Location.Y + mRectangle.Size.Height)      '右下

        intersection = New Point(0, 0)
        result = GetIntersection(sp5, sp6, sp7, sp8, intersection)
        If result = 1 Then
            Return True
        Else
        End If


        ''线是否与下边相交
        Dim sp9 As New Point(p1.X, p1.Y)
        Dim sp10 As New Point(p2.X, p2.Y)
        Dim sp11 As New Point(mRectangle.Location.X + mRectangle.Size.Width, mRectangle.Location.Y + mRectangle.Size.Height)   '右下
        Dim sp12 As New Point(mRectangle.Location.X, mRectangle.Location.Y + mRectangle.Size.Height)                            '左下

        intersection = New Point(0, 0)
        result = GetIntersection(sp9, sp10, sp11, sp12, intersection)
        If result = 1 Then
            Return True
        Else
        End If


        ''线是否与左边相交
        Dim sp13 As New Point(p1.X, p1.Y)
        Dim sp14 As New Point(p2.X, p2.Y)
        Dim sp15 As New Point(mRectangle.Location.X, mRectangle.Location.Y + mRectangle.Size.Height)     '左下
        Dim sp16 As New Point(mRectangle.Location.X, mRectangle.Location.Y)                              '左上

        intersection = New Point(0, 0)
        result = GetIntersection(sp13, sp14, sp15, sp16, intersection)
        If result = 1 Then
            Return True
        Else
        End If


        ''如果不相交判断端点是否在矩形内
        If mRectangle.Contains(p1) Then
            ' The endpoints are checked only when no edge is crossed, which catches a segment
            ' lying wholly inside the rectangle.
            Return True
        End If

        If mRectangle.Contains(p2) Then
            Return True
        End If

        Return False
    End Function

    Public Shared Function GetPointIsInRectangle(ByVal p1 As System.Drawing.Point, ByVal mRectangle As Rectangle) As Boolean
        If mRectangle.Contains(p1) = True Then
            Return True
        End If
        Return False
    End Function
    Public Shared Function GetPointIsInRectangle(ByVal p1 As System.Drawing.PointF, ByVal mRectangle As Rectangle) As Boolean
        ' The float point is rounded to the nearest integers first, so (2.6, 3.4) is tested as
        ' (3,3).
        If mRectangle.Contains(New Point(CInt(p1.X), CInt(p1.Y))) = True Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function GetRectangleIsInRectangle(ByVal mRectangle1 As Rectangle, ByVal mRectangle2 As Rectangle) As Boolean
        ' Returns True both when mRectangle2 lies wholly inside mRectangle1 and when the two
        ' merely overlap.
        If mRectangle1.Contains(mRectangle2) = True Then
            Return True
        ElseIf mRectangle1.IntersectsWith(mRectangle2) = True Then
            Return True
        End If
        Return False
    End Function


    '----------------------------------------------------------------------------------------------------------------------------------
    '函数名：计算线段交点坐标
    '功能：以返回值区分求出的交点的情况
    'a，b是线段ab的两个端点，c，d是线段cd的两个端点
    'intersection是交点的坐标
    '返回值：
    '0 : 没有交点（点或平行、共线）
    '1 : 内交
    '-1 : 交点在线段外，但在直线上
    '注：如只求线段内交状态，用返回值为1的结果即可
    '----------------------------------------------------------------------------------------------------------------------------------
    Public Shared Function GetIntersection(ByVal a As Point, ByVal b As Point, ByVal c As Point, ByVal d As Point, ByRef intersection As Point) As Integer
        ' 三角剖分方法中判断两线段之求交状态
        ' 如果两线段相交就找到交点的坐标
        If ((Math.Abs(b.X - a.Y) + Math.Abs(b.X - a.X) + Math.Abs(d.Y - c.Y) + Math.Abs(d.X - c.X)) = 0) Then
            ' 线段ab和cd是两个点
            If ((c.X - a.X) = 0) Then
            Else
            End If
            Return 0
        End If
        ' A zero-length ab always yields 0, even if that point lies on cd.
        If ((Math.Abs(b.Y - a.Y) + Math.Abs(b.X - a.X)) = 0) Then
            ' 线段ab是一个点
            If ((a.X - d.X) * (c.Y - d.Y) - (a.Y - d.Y) * (c.X - d.X) = 0) Then
            Else
            End If
            Return 0
        End If
        If ((Math.Abs(d.Y - c.Y) + Math.Abs(d.X - c.X)) = 0) Then
            ' 线段cd是一个点
            If ((d.X - b.X) * (a.Y - b.Y) - (d.Y - b.Y) * (a.X - b.X) = 0) Then
            Else
            End If
        End If
        ' A zero cross product means the lines are parallel or collinear, so overlapping collinear
        ' segments also give 0. Returning here keeps both denominators below from being zero.
        If ((b.Y - a.Y) * (c.X - d.X) - (b.X - a.X) * (c.Y - d.Y) = 0) Then
            ' 线段ab和cd平行或共线
            Return 0
        End If
        ' Solves the two infinite lines for their crossing point. CInt rounds each quotient to the
        ' nearest integer, with halves going to even. The ByRef intersection is written even when
        ' -1 is returned later.
        intersection.X = CInt(CDbl((b.X - a.X) * (c.X - d.X) * (c.Y - a.Y) - c.X * (b.X - a.X) * (c.Y - d.Y) + a.X * (b.Y - a.Y) * (c.X - d.X)) / CDbl(((b.Y - a.Y) * (c.X - d.X) - (b.X - a.X) * (c.Y - d.Y))))
        intersection.Y = CInt(CDbl((b.Y - a.Y) * (c.Y - d.Y) * (c.X - a.X) - c.Y * (b.Y - a.Y) * (c.X - d.X) + a.Y * (b.X - a.X) * (c.Y - d.Y)) / CDbl(((b.X - a.X) * (c.Y - d.Y) - (b.Y - a.Y) * (c.X - d.X))))
        ' 判断线段是否在线段外，但在直线上 
        If ((intersection.X - a.X) * (intersection.X - b.X) <= 0 AndAlso (intersection.X - c.X) * (intersection.X - d.X) <= 0 AndAlso (intersection.Y - a.Y) * (intersection.Y - b.Y) <= 0 AndAlso (intersection.Y - c.Y) * (intersection.Y - d.Y) <= 0) Then
            Return 1
        End If
        ' The lines cross, but outside at least one of the segments.
        Return -1
    End Function

    Public Shared Function Distance(ByVal p As Point, ByVal p2 As Point) As Single
        ' The differences are squared, so Abs does not change the result. For (0,0) and (3,4) this
        ' gives Sqrt(9+16) = 5.
        Return CSng(Math.Sqrt((Math.Abs(p.X - p2.X) * Math.Abs(p.X - p2.X)) + (Math.Abs(p.Y - p2.Y) * Math.Abs(p.Y - p2.Y))))
    End Function
End Class
End Namespace
