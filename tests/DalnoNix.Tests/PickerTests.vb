''' <summary>
''' The picker as a host makes it, before it is shown: its day cells (BSMPanel) would dispose
''' themselves on their first timer tick, through the trial check that stays in force.
''' </summary>
Public Class PickerTests
    Private ReadOnly ranges As New List(Of Tuple(Of Date, Date))
    Private ReadOnly picker As New BSTimeForm(#2/10/2024 10:30:00 AM#, #9/15/2024 8:00:00 PM#)

    Public Sub New()
        AddHandler picker.BSGetDatetime, Sub(a, b) ranges.Add(Tuple.Create(a, b))
    End Sub

    Private Function Cell(n As Integer) As BSMPanel
        ' Cells 1–7 head the left month and 8–14 the right one; the days follow from 15 and from
        ' 46, so left day d is Cell(14 + d) and right day d is Cell(45 + d).
        Return Find(Of BSMPanel)(picker, "BsmPanel" & n)
    End Function

    Private Sub Press(name As String)
        Raise(Find(Of Control)(picker, name), "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub HeadersStartOnTheFirstsWeekdayAndDaysPastTheEndAreHidden()
        ' February 1, 2024 is a Thursday and September 1, 2024 a Sunday, so each header row begins
        ' on its month's first weekday.
        Assert.Equal("星期四", Cell(1).BSText)
        Assert.Equal("星期三", Cell(7).BSText)
        Assert.Equal("星期日", Cell(8).BSText)
        Assert.True(Cell(14 + 29).Visible)
        Assert.False(Cell(14 + 30).Visible)
        Assert.True(Cell(45 + 30).Visible)
        Assert.False(Cell(45 + 31).Visible)
        Assert.True(Cell(14 + 10).IsFocus)
        picker.Dispose()
    End Sub

    <Fact>
    Public Sub EveryDayClickSetsItsDayOnceAndDoubleClickCloses()
        ' Left cells 15, 22, 25, 29 and 43 are days 1, 8, 11, 15 and 29; each click moves only the
        ' start and raises exactly one event.
        For Each n In {15, 22, 25, 29, 43}
            Raise(Cell(n), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Next
        ' Right days 1, 14 and 15 move only the end, so the start stays on the 29th.
        For Each n In {46, 59, 60}
            Raise(Cell(n), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Next
        Assert.Equal({1, 8, 11, 15, 29, 29, 29, 29}, ranges.Select(Function(r) r.Item1.Day))
        Assert.Equal({15, 15, 15, 15, 15, 1, 14, 15}, ranges.Select(Function(r) r.Item2.Day))
        Assert.Equal(#2/29/2024 10:30:00 AM#, ranges(4).Item1)
        Raise(Cell(14 + 9), "OnDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        Assert.Equal(9, ranges.Last().Item1.Day)
        Assert.True(picker.IsDisposed)
    End Sub

    <Fact>
    Public Sub TodayMonthAndYearGiveWholeDayRanges()
        Press("BsButton1")
        Assert.Equal(Tuple.Create(Today.AddSeconds(1), Today.AddDays(1).AddSeconds(-1)), ranges.Last())
        Press("BsButton2")
        Dim first As New Date(Today.Year, Today.Month, 1)
        Assert.Equal(Tuple.Create(first.AddSeconds(1), first.AddMonths(1).AddSeconds(-1)), ranges.Last())
        Press("BsButton3")
        Dim jan As New Date(Today.Year, 1, 1)
        Assert.Equal(Tuple.Create(jan.AddSeconds(1), jan.AddYears(1).AddSeconds(-1)), ranges.Last())
        picker.Dispose()
    End Sub

    <Fact>
    Public Sub YearAndMonthButtonsMoveTheShownMonthsAndConfirmCloses()
        Press("BsImgAutoButton1")
        Press("BsImgAutoButton3")
        ' Buttons 1 and 3 take the left year down and the left month up, and 6 and 8 take the
        ' right year up and the right month down; none of them raises an event.
        Press("BsImgAutoButton6")
        Press("BsImgAutoButton8")
        Assert.Equal({"2023", "3", "2025", "8"}, {1, 2, 3, 4}.Select(Function(i) Find(Of BSLabel)(picker, "BsLabel" & i).BSText))
        ' March 1, 2023 is a Wednesday.
        Assert.Equal("星期三", Cell(1).BSText)
        Press("BsButton4")
        Assert.Equal(Tuple.Create(#3/10/2023 10:30:00 AM#, #8/15/2025 8:00:00 PM#), ranges.Single())
        Assert.True(picker.IsDisposed)
    End Sub
End Class
