''' <summary>
''' Designer-backed control class whose constructor only runs InitializeComponent.
''' </summary>
Friend Class BSComboBox

    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

End Class
