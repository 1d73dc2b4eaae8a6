''' <summary>
''' Keeps a vertical list of BSTemplateQuestions controls in FlowLayoutPanel1, built through the
''' AddItem overloads and renumbered and totalled by ShowBianHao after every change. Each added item
''' gets the same three handlers: a single left click starts a drag, its delete-menu event is
''' forwarded as BSDeleteLabel, and its focus event is forwarded as BSFousChanged and remembered in
''' BSIsFousBSTemplateQuestions. Dropping an item onto another moves it into that item's slot, then
''' raises BSPaiXuChanged with the new BSID order. bsClearItem disposes every child and resets the
''' remembered focus to Nothing.
''' </summary>
Public Class BSTemplateQuestionsList

    ''' <summary>
    ''' Minimal overload that sets only caption, BSID, width and margin. The caption from mname does
    ''' not survive, because ShowBianHao rewrites every caption at the end of the call.
    ''' </summary>
    Public Sub AddItem(ByVal mname As String, ByVal mid As Long)
        Dim mBSTemplateQuestions = New BS.CG.WindowUI.BSTemplateQuestions
        mBSTemplateQuestions.Text = mname
        mBSTemplateQuestions.BSID = mid
        ' Width is 25 pixels less than this list when that stays positive. For example, a list 300
        ' wide gives 275, while a list 20 wide keeps 20 because 20 - 25 is not above zero.
        mBSTemplateQuestions.Width = IIf(Me.Width - 25 > 0, Me.Width - 25, Me.Width)
        mBSTemplateQuestions.Margin = New Padding(1, 1, 1, 1)

        ' All three overloads attach the same handlers, so every item drags, deletes and reports
        ' focus the same way.
        AddHandler mBSTemplateQuestions.MouseDown, AddressOf BSTemplateQuestions_MouseDown
        AddHandler mBSTemplateQuestions.BSClickDelectMenu, AddressOf Me.mBSDeleteLabel
        AddHandler mBSTemplateQuestions.BSLableFousChanged, AddressOf Me.BSLableFousChanged
        FlowLayoutPanel1.Controls.Add(mBSTemplateQuestions)
        Call ShowBianHao()
    End Sub
    ''' <summary>
    ''' Full overload that copies every classification value onto the new item before adding it.
    ''' </summary>
    Public Sub AddItem(ByVal mname As String, ByVal mid As Long, ByVal TiXing As Long,
                       ByVal NanDu As Long, ByVal TiLei As Long, ByVal NianFen As Long,
                       ByVal KaoDian As Long, ByVal LaiYuan As Long, ByVal ZhangJie As String,
                       ByVal CengJi As String, ByVal NianDuan As Long, ByVal XueKe As Long,
                       ByVal BanBen As Long, ByVal NianJi As Long, ByVal TiShu As Long,
                       ByVal TianShu As Long, ByVal TiBiao As String, ByVal tixingname As String)
        Dim mBSTemplateQuestions = New BS.CG.WindowUI.BSTemplateQuestions
        mBSTemplateQuestions.Text = mname
        mBSTemplateQuestions.BSID = mid
        mBSTemplateQuestions.Width = IIf(Me.Width - 25 > 0, Me.Width - 25, Me.Width)
        mBSTemplateQuestions.Margin = New Padding(1, 1, 1, 1)
        mBSTemplateQuestions.TiXing = TiXing
        mBSTemplateQuestions.NanDu = NanDu
        mBSTemplateQuestions.TiLei = TiLei
        mBSTemplateQuestions.NianFen = NianFen
        mBSTemplateQuestions.KaoDian = KaoDian
        mBSTemplateQuestions.LaiYuan = LaiYuan
        mBSTemplateQuestions.ZhangJie = ZhangJie
        mBSTemplateQuestions.CengJi = CengJi
        mBSTemplateQuestions.NianDuan = NianDuan
        mBSTemplateQuestions.XueKe = XueKe
        mBSTemplateQuestions.BanBen = BanBen
        mBSTemplateQuestions.NianJi = NianJi
        mBSTemplateQuestions.TiShu = TiShu
        mBSTemplateQuestions.TianShu = TianShu
        mBSTemplateQuestions.TiBiao = TiBiao
        ' An empty tixingname falls back to a fixed default literal, so items added through this
        ' overload never give ShowBianHao an empty type name.
        mBSTemplateQuestions.TiXingName = IIf(tixingname = "", "选择题", tixingname)
        AddHandler mBSTemplateQuestions.MouseDown, AddressOf BSTemplateQuestions_MouseDown
        AddHandler mBSTemplateQuestions.BSClickDelectMenu, AddressOf Me.mBSDeleteLabel
        AddHandler mBSTemplateQuestions.BSLableFousChanged, AddressOf Me.BSLableFousChanged
        FlowLayoutPanel1.Controls.Add(mBSTemplateQuestions)
        Call ShowBianHao()
    End Sub
    ''' <summary>
    ''' Overload that also returns the new item to the caller through the ByRef argument. Whatever
    ''' that argument held on entry is replaced. TiXingName is not set here, so the caption uses the
    ''' control's own value.
    ''' </summary>
    Public Sub AddItem(ByVal mname As String, ByVal mid As Long,
                   ByVal NianDuan As Long, ByVal XueKe As Long,
                   ByVal BanBen As Long, ByVal NianJi As Long, ByVal TiShu As Long _
                  , ByVal TiBiao As String, ByRef mBSTemplateQuestions As BS.CG.WindowUI.BSTemplateQuestions)
        Dim mBSTemplateQuestions1 = New BS.CG.WindowUI.BSTemplateQuestions
        mBSTemplateQuestions1.Text = mname
        mBSTemplateQuestions1.BSID = mid
        mBSTemplateQuestions1.Width = IIf(Me.Width - 25 > 0, Me.Width - 25, Me.Width)
        mBSTemplateQuestions1.Margin = New Padding(1, 1, 1, 1)
        mBSTemplateQuestions1.NianDuan = NianDuan
        mBSTemplateQuestions1.XueKe = XueKe
        mBSTemplateQuestions1.BanBen = BanBen
        mBSTemplateQuestions1.NianJi = NianJi
        mBSTemplateQuestions1.TiShu = TiShu
        mBSTemplateQuestions1.TiBiao = TiBiao
        ' The caller's variable now refers to the same control that is wired up and added below.
        mBSTemplateQuestions = mBSTemplateQuestions1
        AddHandler mBSTemplateQuestions1.MouseDown, AddressOf BSTemplateQuestions_MouseDown
        AddHandler mBSTemplateQuestions1.BSClickDelectMenu, AddressOf Me.mBSDeleteLabel
        AddHandler mBSTemplateQuestions1.BSLableFousChanged, AddressOf Me.BSLableFousChanged
        FlowLayoutPanel1.Controls.Add(mBSTemplateQuestions1)
        Call ShowBianHao()
    End Sub
    ''' <summary>
    ''' Walks the panel's children in display order and numbers only BSTemplateQuestions items,
    ''' starting at 1. Each caption becomes the number, a dot, TiXingName and TiShu in full-width
    ''' parentheses. For example, two items with TiShu 5 and 3 are numbered 1 and 2, and BsButton1
    ''' reports 2 items and a total of 8.
    ''' </summary>
    Public Sub ShowBianHao()
        Dim bianhao As Integer = 0
        Dim zhangshu As Integer = 0
        Try
            Dim sequence As Integer = 0
            For Each mctrol As Control In FlowLayoutPanel1.Controls
                ' An exception on one item is swallowed and the loop moves on to the next child.
                Try
                    If TypeOf (mctrol) Is BS.CG.WindowUI.BSTemplateQuestions Then
                        Dim mlab As BS.CG.WindowUI.BSTemplateQuestions = mctrol
                        sequence = sequence + 1
                        mlab.Text = sequence.ToString + "." + mlab.TiXingName + "（" + mlab.TiShu.ToString + "题）"
                        bianhao = bianhao + 1
                        zhangshu = zhangshu + mlab.TiShu
                    End If
                Catch ex As Exception

                End Try
            Next
            ' The first number counts items; the second sums their TiShu values.
            BsButton1.Text = "题目个数：" + bianhao.ToString + "  总题数：" + zhangshu.ToString
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enumerates a copied array, because disposing a WinForms control removes it from the
    ''' collection being enumerated. Clear then empties anything left.
    ''' </summary>
    Public Sub bsClearItem()
        For Each old As Control In FlowLayoutPanel1.Controls.Cast(Of Control)().ToArray() : old.Dispose() : Next
        FlowLayoutPanel1.Controls.Clear()
        ' Subscribers receive Nothing, meaning no item holds focus after the list is emptied.
        RaiseEvent BSFousChanged(Nothing)
        BSIsFousBSTemplateQuestions = Nothing
    End Sub
    Public Event BSFousChanged(ByVal mBSTemplateQuestions As BS.CG.WindowUI.BSTemplateQuestions)

    ''' <summary>
    ''' Raises the event before storing the item, so a handler that reads
    ''' BSIsFousBSTemplateQuestions still sees the previously focused item.
    ''' </summary>
    Private Sub BSLableFousChanged(ByVal mBSTemplateQuestions As BS.CG.WindowUI.BSTemplateQuestions)
        RaiseEvent BSFousChanged(mBSTemplateQuestions)
        BSIsFousBSTemplateQuestions = mBSTemplateQuestions

    End Sub
    Private _mIsFousBSTemplateQuestions As BS.CG.WindowUI.BSTemplateQuestions
    ''' <summary>
    ''' Holds the item last reported as focused, or Nothing after bsClearItem. The setter is public,
    ''' so outside code can also replace it.
    ''' </summary>
    Public Property BSIsFousBSTemplateQuestions As BS.CG.WindowUI.BSTemplateQuestions
        Get
            Return _mIsFousBSTemplateQuestions
        End Get
        Set(ByVal value As BS.CG.WindowUI.BSTemplateQuestions)
            _mIsFousBSTemplateQuestions = value
        End Set
    End Property

    ''' <summary>
    ''' Sets BSIsJiaoDian on every item whose BSID equals id, including duplicates. It clears the
    ''' flag on no other item and does not update BSIsFousBSTemplateQuestions itself.
    ''' </summary>
    Public Sub BSSetFousBSTemplateQuestions(ByVal id As Long)
        Try

            For Each mctrol As Control In FlowLayoutPanel1.Controls
                Try
                    If TypeOf (mctrol) Is BS.CG.WindowUI.BSTemplateQuestions Then
                        Dim mlab As BS.CG.WindowUI.BSTemplateQuestions = mctrol
                        If mlab.BSID = id Then
                            mlab.BSIsJiaoDian = True
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub
#Region "获得窗体"
    Public Function GetFlowLayoutPanel() As FlowLayoutPanel
        Return FlowLayoutPanel1
    End Function
    ''' <summary>
    ''' Counts BSTemplateQuestions children, which is the number of items and not the sum of their
    ''' TiShu.
    ''' </summary>
    Public Function BSHeJiTiaoShu() As Integer
        Dim shu As Integer = 0
        Try

            For Each mctrol As Control In FlowLayoutPanel1.Controls
                Try
                    If TypeOf (mctrol) Is BS.CG.WindowUI.BSTemplateQuestions Then
                        shu = shu + 1
                    End If
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
        Return shu
    End Function
#End Region
    ''' <summary>
    ''' Only a single left click starts a drag; double clicks and other buttons do nothing here. The
    ''' drag data is the item itself, which the DragDrop handler reads back by its type.
    ''' </summary>
    Private Sub BSTemplateQuestions_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Clicks = 1 Then
            ' Raises this list's own MouseDown with the item's event arguments, so the coordinates
            ' are relative to the item.
            MyBase.OnMouseDown(e)
            Dim lab As BS.CG.WindowUI.BSTemplateQuestions = TryCast(sender, BS.CG.WindowUI.BSTemplateQuestions)
            lab.DoDragDrop(lab, DragDropEffects.All)
        End If

    End Sub
    ''' <summary>
    ''' Accepts any data entering the panel; checking the type is left to the drop handler.
    ''' </summary>
    Private Sub FlowLayoutPanel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FlowLayoutPanel1.DragEnter
        e.Effect = DragDropEffects.All
    End Sub
    ''' <summary>
    ''' Carries every BSID in the new display order.
    ''' </summary>
    Public Event BSPaiXuChanged(ByVal lists As Long())
    Private Sub FlowLayoutPanel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FlowLayoutPanel1.DragDrop

        ' GetData returns Nothing when the dragged data is not a BSTemplateQuestions, which makes
        ' the drop do nothing.
        Dim dragLabel As BS.CG.WindowUI.BSTemplateQuestions = CType(e.Data.GetData(
        GetType(BS.CG.WindowUI.BSTemplateQuestions)), BS.CG.WindowUI.BSTemplateQuestions)

        ' The drop coordinates are screen-based, so they are converted to panel client coordinates
        ' before hit-testing.
        Dim pt As Point = FlowLayoutPanel1.PointToClient(New Point(e.X, e.Y))
        Dim obj As Control = Me.FlowLayoutPanel1.GetChildAtPoint(pt)

        ' A drop on empty space between items, or of foreign data, leaves the order unchanged.
        If obj Is Nothing OrElse dragLabel Is Nothing Then
        Else
            Dim idx As Integer = Me.FlowLayoutPanel1.Controls.GetChildIndex(obj,
            False)
            If dragLabel.Equals(obj) = False Then
                ' Inserts the dragged item at the target's index and shifts the others. For
                ' example, dropping A onto C in [A,B,C] gives [B,C,A], and dropping C onto A gives
                ' [C,A,B].
                Me.FlowLayoutPanel1.Controls.SetChildIndex(dragLabel, idx)

                Me.FlowLayoutPanel1.Invalidate()
                Dim i As Integer
                Dim item As BS.CG.WindowUI.BSTemplateQuestions
                Dim ids As Long()
                ' Builds the ID array one slot at a time with ReDim Preserve, following the new
                ' child order.
                For i = 0 To Me.FlowLayoutPanel1.Controls.Count - 1
                    item = Me.FlowLayoutPanel1.Controls.Item(i)
                    ReDim Preserve ids(i)
                    ids(i) = item.BSID
                Next
                RaiseEvent BSPaiXuChanged(ids)
                ' Renumbers the captions so the numbers follow the new order.
                Call ShowBianHao()

            End If
        End If
    End Sub
    Public Event BSDeleteLabel(ByRef mBSTemplateQuestions As BS.CG.WindowUI.BSTemplateQuestions)
    ''' <summary>
    ''' Only forwards the item's delete-menu request; this list does not remove the item, which is
    ''' left to BSDeleteLabel subscribers.
    ''' </summary>
    Public Sub mBSDeleteLabel(ByRef bsme As BS.CG.WindowUI.BSTemplateQuestions)
        RaiseEvent BSDeleteLabel(bsme)
    End Sub
End Class
