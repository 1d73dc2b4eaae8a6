<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shows controls and dialogs on real forms, as a host does, and pumps their messages.
''' </summary>
Friend Module UI
    ''' <summary>Shows a form holding the controls, runs the check, then closes it.</summary>
    Public Sub OnForm(check As Action(Of Form), ParamArray controls As Control())
        Using f As New Form With {.Text = "Test", .Width = 700, .Height = 500, .StartPosition = FormStartPosition.Manual}
            f.Controls.AddRange(controls)
            f.Show()
            Pump()
            check(f)
            f.Close()
        End Using
    End Sub

    ''' <summary>Shows dlg modally and runs act once it is on screen; returns its answer.</summary>
    Public Function ShowModal(dlg As Form, act As Action) As DialogResult
        AddHandler dlg.Shown, Sub() dlg.BeginInvoke(act)
        Return dlg.ShowDialog()
    End Function

    ''' <summary>The child control that the designer named name.</summary>
    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Calls a control's protected On... method, as Windows Forms does on input.</summary>
    Public Sub Raise(ctrl As Control, onMethod As String, e As EventArgs)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        ctrl.GetType().GetMethod(onMethod, flags, Nothing, {e.GetType()}, Nothing).Invoke(ctrl, {e})
    End Sub

    ''' <summary>Whether the box lets the typed character through.</summary>
    Public Function Accepts(box As Control, c As Char) As Boolean
        Dim e As New KeyPressEventArgs(c)
        Raise(box, "OnKeyPress", e)
        Return Not e.Handled
    End Function

    ''' <summary>A click at (x, y): down, up, Click and MouseClick, in Windows' order.</summary>
    Public Sub ClickAt(ctrl As Control, Optional x As Integer = 5, Optional y As Integer = 5, Optional button As MouseButtons = MouseButtons.Left)
        Dim e As New MouseEventArgs(button, 1, x, y, 0)
        Raise(ctrl, "OnMouseDown", e)
        Raise(ctrl, "OnMouseUp", e)
        Raise(ctrl, "OnClick", CType(e, EventArgs))
        Raise(ctrl, "OnMouseClick", e)
        Pump(10)
    End Sub

    ''' <summary>Runs act, answering each DBoxGO and DBoxOK that opens meanwhile with OK.</summary>
    Public Sub AnsweringOK(act As Action)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of Form).Where(Function(d) (TypeOf d Is DBoxGO OrElse TypeOf d Is DBoxOK) AndAlso d.Visible).ToArray()
                                       Find(Of Button)(f, "BsButton1").PerformClick()
                                   Next
                               End Sub
            t.Start()
            act()
            t.Stop()
        End Using
    End Sub

    ''' <summary>Lets queued messages and timers run for ms milliseconds.</summary>
    Public Sub Pump(Optional ms As Integer = 50)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Now < until
    End Sub
End Module
