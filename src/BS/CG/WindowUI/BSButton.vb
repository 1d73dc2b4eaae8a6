Namespace BS.CG.WindowUI
    ''' <summary>
    ''' The dialogs' and pagers' button: a BSLabels under the name the designers use.
    ''' </summary>
    Public Class BSButton
        Inherits BSLabels
    End Class
End Namespace
