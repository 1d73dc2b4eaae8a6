''' <summary>
''' The one short start of the library: a form hosting its controls.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Dim form As New Form With {.Text = "DalnoNix", .Width = 900, .Height = 560}
        Dim answer As New Label With {.Location = New Point(130, 18), .AutoSize = True}
        Dim ask As New BS.CG.WindowUI.BSButton With {.Text = "DBoxGO", .Location = New Point(12, 12), .Size = New Size(100, 30)}
        ' Each click builds a new DBoxGO, shows it with form as its owner, and writes whatever
        ' ShowDialog returns into the label as text.
        AddHandler ask.Click, Sub() answer.Text = New DBoxGO().ShowDialog(form).ToString()
        Dim combo As New BS.Framework.WindowUI.Controls.BSComboBox With {.Location = New Point(12, 56), .Height = 32}
        combo.AddItme({"Apple", "Pear", "Plum"})
        Dim code As New RichTextBox With {.Location = New Point(330, 12), .Size = New Size(280, 60), .Text = "Dim n = 42 ' answer"}
        ' Highlighting waits for Shown, so it runs once the form and the RichTextBox have been
        ' created and displayed rather than while they are still being set up.
        AddHandler form.Shown, Sub() Call New BSCodeSyntax.BSCSyntax().HighLightRichEdit(code)
        Dim grid As New BS2020DataGridView With {.Location = New Point(12, 110), .Size = New Size(870, 400), .BSShowCheck = True}
        Dim range As New Label With {.Location = New Point(330, 84), .AutoSize = True}
        Dim pick As New BS.CG.WindowUI.BSButton With {.Text = "BSTimeForm", .Location = New Point(220, 52), .Size = New Size(100, 30)}
        ' Each click builds a fresh picker with both dates set to today, so no earlier choice
        ' carries over.
        AddHandler pick.Click, Sub()
                                   Dim picker As New BSTimeForm(Today, Today)
                                   ' The two values the picker raises are joined into the range
                                   ' label as "a - b".
                                   AddHandler picker.BSGetDatetime, Sub(a, b) range.Text = a & " - " & b
                                   ' The client point (0, Height) is the button's bottom-left
                                   ' corner, so the popup opens directly below the button in
                                   ' screen coordinates.
                                   Call New SuperContextMenu.PoperContainer(picker).Show(pick.PointToScreen(New Point(0, pick.Height)))
                               End Sub
        Dim check As New BSCheckBoxX With {.Location = New Point(640, 12), .BSCheck = True}
        Dim dots As New BSProgressBar With {.Location = New Point(640, 56), .Size = New Size(240, 20), .BSBackColor = Color.DodgerBlue}
        dots.BSStart()
        form.Controls.AddRange({ask, answer, combo, code, grid, pick, range, check, dots})
        Dim table As New DataTable
        ' Columns added by name alone are String columns, so each ID is stored as its text.
        table.Columns.Add("ID")
        table.Columns.Add("Name")
        For i = 1 To 25
            table.Rows.Add(i, "Item " & i)
        Next
        ' The grid is filled after it is already on the form, with 25 rows of the form (n, "Item
        ' n").
        grid.AddSetData(table)
        Application.Run(form)
    End Sub
End Module
