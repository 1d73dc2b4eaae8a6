''' <summary>
''' The one short start of the library: a form hosting its controls.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Dim form As New Form With {.Text = "DalnoNix", .Width = 900, .Height = 560}
        Dim answer As New Label With {.Location = New Point(130, 18), .AutoSize = True}
        Dim ask As New BS.CG.WindowUI.BSButton With {.Text = "DBoxGO", .Location = New Point(12, 12), .Size = New Size(100, 30)}
        AddHandler ask.Click, Sub() answer.Text = New DBoxGO().ShowDialog(form).ToString()
        Dim combo As New BS.Framework.WindowUI.Controls.BSComboBox With {.Location = New Point(12, 56)}
        combo.AddItme({"Apple", "Pear", "Plum"})
        Dim code As New RichTextBox With {.Location = New Point(330, 12), .Size = New Size(280, 60), .Text = "Dim n = 42 ' answer"}
        AddHandler form.Shown, Sub() Call New BSCodeSyntax.BSCSyntax().HighLightRichEdit(code)
        Dim grid As New BS2020DataGridView With {.Location = New Point(12, 110), .Size = New Size(870, 400), .BSShowCheck = True}
        form.Controls.AddRange({ask, answer, combo, code, grid})
        Dim table As New DataTable
        table.Columns.Add("ID")
        table.Columns.Add("Name")
        For i = 1 To 25
            table.Rows.Add(i, "Item " & i)
        Next
        grid.AddSetData(table)
        Application.Run(form)
    End Sub
End Module
