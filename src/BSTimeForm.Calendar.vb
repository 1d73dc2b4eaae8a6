' Drives a two-sided date-range picker in which one set of panels shows the month of QiShiTime and
' another the month of JieShuTime. UpTimePanel writes the year and month labels and rotates the
' weekday captions in Panel1 and Panel2 so they start at the weekday of each month's first day. It
' also marks the selected day and hides surplus day cells in Panel3 and Panel4. Arrow buttons and
' mouse wheels on the labels shift either date by a month or a year, day cells pick a day, and
' quick buttons set today, this month or this year. Selections report both dates through
' BSGetDatetime, and double-clicks and one button dispose the control after raising it.
Imports DalnoNix.fSxStKlmqHyEdGRUYu

Partial Public Class BSTimeForm
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Redraws all four panels from the current QiShiTime and JieShuTime. It reads both values but
    ''' changes neither, so it must run after they change for the display to match. Each loop
    ''' swallows exceptions per control and per panel, so one failing cell leaves the rest updated.
    ''' </summary>
    Private Sub UpTimePanel()
        Dim EndDays As Integer, Days As Integer
 
        ' Year and month labels come straight from the two dates; the day cells are handled by the
        ' loops below.
        BsLabel1.BSText = QiShiTime.Year.ToString
        BsLabel3.BSText = JieShuTime.Year.ToString
        BsLabel2.BSText = QiShiTime.Month.ToString
        BsLabel4.BSText = JieShuTime.Month.ToString
        ' AddDays(-Day + 1) moves to the first of the month. DayOfWeek gives Sunday as 0, which
        ' the next line turns into 7, so Days runs from Monday = 1 to Sunday = 7.
        Days = Convert.ToInt32(QiShiTime.AddDays(-QiShiTime.Day + 1).DayOfWeek)
        If Days = 0 Then Days = 7

        Try
            With Me.Panel1
                For Each mp As Control In .Controls
                    Try
                        If TypeOf (mp) Is BSMPanel Then
                            With CType(mp, BSMPanel)

                                ' Shifts each header cell by the first day's weekday and wraps
                                ' once past 7. Example: the first falls on a Wednesday, so Days =
                                ' 3; cell 1 gets 3 (Wednesday) and cell 6 gets 8 - 7 = 1 (Monday).
                                If .BSNumber + (Days - 1) > 7 Then
                                    .BSText = NumberToWeek(.BSNumber + (Days - 1) - 7)
                                Else
                                    .BSText = NumberToWeek(.BSNumber + (Days - 1))
                                End If
                            End With
                        End If
                    Catch

                    End Try
                Next
            End With
        Catch ex As Exception

        End Try
        ' Same weekday rotation for the JieShuTime month in Panel2.
        Days = Convert.ToInt32(JieShuTime.AddDays(-JieShuTime.Day + 1).DayOfWeek)
        If Days = 0 Then Days = 7

        Try
            With Me.Panel2
                For Each mp As Control In .Controls
                    Try
                        If TypeOf (mp) Is BSMPanel Then
                            With CType(mp, BSMPanel)

                                If .BSNumber + (Days - 1) > 7 Then
                                    .BSText = NumberToWeek(.BSNumber + (Days - 1) - 7)
                                Else
                                    .BSText = NumberToWeek(.BSNumber + (Days - 1))
                                End If
                            End With
                        End If
                    Catch

                    End Try
                Next

            End With
        Catch ex As Exception

        End Try
        ' Cells numbered above the month's length are hidden. Example: February 2023 has 28 days,
        ' so cells 29 to 31 become invisible, while 1 to 28 are set visible, undoing any hiding
        ' left from a shorter month shown earlier.
        EndDays = Date.DaysInMonth(QiShiTime.Year, QiShiTime.Month)
        Try
            With Me.Panel3
                For Each mp As Control In .Controls
                    Try
                        If TypeOf (mp) Is BSMPanel Then
                            With CType(mp, BSMPanel)
                                ' Marks the cell whose number equals the selected day of
                                ' QiShiTime.
                                If .BSNumber = QiShiTime.Day Then
                                    .IsFocus = True
                                End If
                                If .BSNumber > EndDays Then
                                    .Visible = False
                                Else
                                    .Visible = True

                                End If
                            End With
                        End If
                    Catch

                    End Try
                Next
            End With
        Catch ex As Exception

        End Try


        ' Same focus and visibility pass for Panel4, using the month length of JieShuTime.
        EndDays = Date.DaysInMonth(JieShuTime.Year, JieShuTime.Month)
        Try
            With Me.Panel4
                For Each mp As Control In .Controls
                    Try
                        If TypeOf (mp) Is BSMPanel Then
                            With CType(mp, BSMPanel)
                                If .BSNumber = JieShuTime.Day Then
                                    .IsFocus = True
                                End If
                                If .BSNumber > EndDays Then
                                    .Visible = False
                                Else
                                    .Visible = True

                                End If
                            End With
                        End If
                    Catch

                    End Try
                Next
            End With
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' AddMonths keeps the day when it exists in the target month and otherwise clamps to its last
    ''' day; for example, 31 January plus one month gives 28 or 29 February.
    ''' </summary>
    Private Sub BsImgAutoButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton3.Click
        QiShiTime = QiShiTime.AddMonths(1)


    End Sub

    Private Sub BsImgAutoButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton2.Click
        QiShiTime = QiShiTime.AddMonths(-1)

    End Sub

    Private Sub BsImgAutoButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton4.Click
        ' AddYears on 29 February lands on 28 February when the target year is not a leap year.
        QiShiTime = QiShiTime.AddYears(1)

    End Sub

    Private Sub BsImgAutoButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton1.Click
        QiShiTime = QiShiTime.AddYears(-1)

    End Sub

    Private Sub BsLabel2_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsLabel2.MouseWheel
        ' A positive wheel Delta moves forward a month; zero or a negative Delta moves back.
        If e.Delta > 0 Then
            QiShiTime = QiShiTime.AddMonths(1)
        Else
            QiShiTime = QiShiTime.AddMonths(-1)
        End If
    End Sub

    Private Sub BsLabel1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsLabel1.MouseWheel
        ' Same wheel rule for the year label, stepping a whole year.
        If e.Delta > 0 Then
            QiShiTime = QiShiTime.AddYears(1)
        Else
            QiShiTime = QiShiTime.AddYears(-1)
        End If
    End Sub

    Private Sub BsImgAutoButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton7.Click
        ' The buttons and wheel handlers from here on mirror the QiShiTime ones, but act on
        ' JieShuTime.
        JieShuTime = JieShuTime.AddMonths(1)


    End Sub

    Private Sub BsImgAutoButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton6.Click
        JieShuTime = JieShuTime.AddMonths(-1)

    End Sub

    Private Sub BsImgAutoButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton8.Click
        JieShuTime = JieShuTime.AddYears(1)

    End Sub

    Private Sub BsImgAutoButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsImgAutoButton5.Click
        JieShuTime = JieShuTime.AddYears(-1)

    End Sub

    Private Sub BsLabel4_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsLabel4.MouseWheel
        If e.Delta > 0 Then
            JieShuTime = JieShuTime.AddMonths(1)
        Else
            JieShuTime = JieShuTime.AddMonths(-1)
        End If
    End Sub

    Private Sub BsLabel3_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsLabel3.MouseWheel
        If e.Delta > 0 Then
            JieShuTime = JieShuTime.AddYears(1)
        Else
            JieShuTime = JieShuTime.AddYears(-1)
        End If
    End Sub

    ''' <summary>
    ''' Maps 1 to 7 to the weekday names Monday through Sunday, matching the Monday = 1 numbering
    ''' built in UpTimePanel; any other value gives an empty string.
    ''' </summary>
    Private Function NumberToWeek(ByVal vl As Integer) As String
        Select Case vl
            Case 1
                Return "星期一"
            Case 2
                Return "星期二"
            Case 3
                Return "星期三"
            Case 4
                Return "星期四"
            Case 5
                Return "星期五"
            Case 6
                Return "星期六"
            Case 7
                Return "星期日"
            Case Else
                Return ""
        End Select
    End Function

    Private Sub BsmPanel15_MouseClick(ByVal sender As BSMPanel, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsmPanel15.MouseClick, BsmPanel21.MouseClick, BsmPanel20.MouseClick, BsmPanel19.MouseClick, BsmPanel18.MouseClick, BsmPanel17.MouseClick, BsmPanel16.MouseClick, BsmPanel28.MouseClick, BsmPanel27.MouseClick, BsmPanel26.MouseClick, BsmPanel25.MouseClick, BsmPanel22.MouseClick, BsmPanel23.MouseClick, BsmPanel24.MouseClick, BsmPanel29.MouseClick, BsmPanel30.MouseClick, BsmPanel31.MouseClick, BsmPanel32.MouseClick, BsmPanel33.MouseClick, BsmPanel34.MouseClick, BsmPanel35.MouseClick, BsmPanel36.MouseClick, BsmPanel37.MouseClick, BsmPanel38.MouseClick, BsmPanel39.MouseClick, BsmPanel40.MouseClick, BsmPanel41.MouseClick, BsmPanel42.MouseClick, BsmPanel43.MouseClick, BsmPanel44.MouseClick, BsmPanel45.MouseClick
        ' AddDays(BSNumber - Day) moves to the clicked day within the same month and keeps the
        ' time of day. Example: on the 10th, clicking cell 25 adds 15 days. Both dates are then
        ' reported together.
        QiShiTime = QiShiTime.AddDays(sender.BSNumber - QiShiTime.Day)
        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)
    End Sub

    Private Sub BsmPanel46_MouseClick(ByVal sender As BSMPanel, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsmPanel46.MouseClick, BsmPanel47.MouseClick, BsmPanel48.MouseClick, BsmPanel49.MouseClick, BsmPanel50.MouseClick, BsmPanel51.MouseClick, BsmPanel52.MouseClick, BsmPanel53.MouseClick, BsmPanel54.MouseClick, BsmPanel55.MouseClick, BsmPanel56.MouseClick, BsmPanel57.MouseClick, BsmPanel58.MouseClick, BsmPanel59.MouseClick
        ' Same day selection for the JieShuTime cells; the QiShiTime value is reported unchanged
        ' alongside it.
        JieShuTime = JieShuTime.AddDays(sender.BSNumber - JieShuTime.Day)

        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)
    End Sub

    Private Sub BsmPanel15_MouseDoubleClick(ByVal sender As BSMPanel, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsmPanel15.DoubleClick, BsmPanel21.DoubleClick, BsmPanel20.DoubleClick, BsmPanel19.DoubleClick, BsmPanel18.DoubleClick, BsmPanel17.DoubleClick, BsmPanel16.DoubleClick, BsmPanel28.DoubleClick, BsmPanel27.DoubleClick, BsmPanel26.DoubleClick, BsmPanel22.DoubleClick, BsmPanel23.DoubleClick, BsmPanel24.DoubleClick, BsmPanel25.DoubleClick, BsmPanel29.DoubleClick, BsmPanel30.DoubleClick, BsmPanel31.DoubleClick, BsmPanel32.DoubleClick, BsmPanel33.DoubleClick, BsmPanel34.DoubleClick, BsmPanel35.DoubleClick, BsmPanel36.DoubleClick, BsmPanel37.DoubleClick, BsmPanel38.DoubleClick, BsmPanel39.DoubleClick, BsmPanel40.DoubleClick, BsmPanel41.DoubleClick, BsmPanel42.DoubleClick, BsmPanel43.DoubleClick, BsmPanel44.DoubleClick, BsmPanel45.DoubleClick
        ' A double-click repeats the single-click selection and then disposes the control. The
        ' event is raised before Dispose, so handlers still receive the values.
        QiShiTime = QiShiTime.AddDays(sender.BSNumber - QiShiTime.Day)
        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)
        Me.Dispose()
    End Sub

    Private Sub BsmPanel46_DoubleClick(ByVal sender As BSMPanel, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BsmPanel46.DoubleClick, BsmPanel47.DoubleClick, BsmPanel48.DoubleClick, BsmPanel49.DoubleClick, BsmPanel50.DoubleClick, BsmPanel51.DoubleClick, BsmPanel52.DoubleClick, BsmPanel53.DoubleClick, BsmPanel54.DoubleClick, BsmPanel55.DoubleClick, BsmPanel56.DoubleClick, BsmPanel57.DoubleClick, BsmPanel58.DoubleClick, BsmPanel59.DoubleClick
        ' Double-click on a JieShuTime cell follows the same order: select, report, then dispose.
        JieShuTime = JieShuTime.AddDays(sender.BSNumber - JieShuTime.Day)
        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)
        Me.Dispose()

    End Sub

 

    Private Sub BsButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsButton4.Click
        ' Reports the current pair without changing it and closes the control.
        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)
        Me.Dispose()
    End Sub

    Private Sub BsButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsButton1.Click
        Dim nowtime As Date
        ' Format returns a string, which the assignment converts back to a Date implicitly. Only
        ' the Year, Month and Day of nowtime are used below.
        nowtime = Format(Now, stf9490ae0202338496e)
        ' Today runs from 00:00:01 to 23:59:59. The date text is built from numeric parts, parsed
        ' by Convert.ToDateTime, formatted with the imported format constant and parsed again by
        ' CDate.
        QiShiTime = CDate(Format(Convert.ToDateTime(nowtime.Year.ToString() & "-" & nowtime.Month.ToString() & "-" & nowtime.Day.ToString() & " 00:00:01"), stf46a9a5d76ec59b4c))
        JieShuTime = CDate(Format(Convert.ToDateTime(nowtime.Year.ToString() & "-" & nowtime.Month.ToString() & "-" & nowtime.Day.ToString() & " 23:59:59"), stf46a9a5d76ec59b4c))
        ' The quick-range buttons raise BSGetDatetime but, unlike the double-click handlers, leave
        ' the control open.
        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)

    End Sub

    Private Sub BsButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsButton2.Click
        Dim nowtime As Date
        nowtime = Format(Now, stf9490ae0202338496e)
        ' Month range runs from the 1st at 00:00:01 to the last day at 23:59:59. DaysInMonth
        ' supplies that day, for example 30 for April or 29 for February in a leap year.
        QiShiTime = CDate(Format(Convert.ToDateTime(nowtime.Year.ToString() & "-" & nowtime.Month.ToString() & "-01 00:00:01"), stf46a9a5d76ec59b4c))
        JieShuTime = CDate(Format(Convert.ToDateTime(nowtime.Year.ToString() & "-" & nowtime.Month.ToString() & "-" & DateTime.DaysInMonth(nowtime.Year, nowtime.Month).ToString() & " 23:59:59"), stf46a9a5d76ec59b4c))
        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)
    End Sub

    Private Sub BsButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BsButton3.Click

        Dim nowtime As Date
        nowtime = Format(Now, stf9490ae0202338496e)
        ' Year range runs from 1 January at 00:00:01 to 31 December at 23:59:59, since DaysInMonth
        ' for month 12 is 31 in every year.
        QiShiTime = CDate(Format(Convert.ToDateTime(nowtime.Year.ToString() & "-01-01 00:00:01"), stf46a9a5d76ec59b4c))
        JieShuTime = CDate(Format(Convert.ToDateTime(nowtime.Year.ToString() & "-12-" & DateTime.DaysInMonth(nowtime.Year, 12).ToString() & " 23:59:59"), stf46a9a5d76ec59b4c))
        RaiseEvent BSGetDatetime(QiShiTime, JieShuTime)
    End Sub
End Class
