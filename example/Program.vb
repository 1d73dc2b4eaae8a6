''' <summary>
''' The one short start of the library: a form hosting its controls.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Dim form As New Form With {.Text = "DalnoNix", .Width = 640, .Height = 480}
        Dim answer As New Label With {.Location = New Point(130, 18), .AutoSize = True}
        Dim ask As New BS.CG.WindowUI.BSButton With {.Text = "DBoxGO", .Location = New Point(12, 12), .Size = New Size(100, 30)}
        AddHandler ask.Click, Sub() answer.Text = New DBoxGO().ShowDialog(form).ToString()
        Dim combo As New BS.Framework.WindowUI.Controls.BSComboBox With {.Location = New Point(12, 56)}
        combo.AddItme({"Apple", "Pear", "Plum"})
        Dim code As New RichTextBox With {.Location = New Point(330, 12), .Size = New Size(280, 60), .Text = "Dim n = 42 ' answer"}
        AddHandler form.Shown, Sub() Call New BSCodeSyntax.BSCSyntax().HighLightRichEdit(code)
        form.Controls.AddRange({ask, answer, combo, code})
        Application.Run(form)
    End Sub
End Module
