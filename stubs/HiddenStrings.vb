' Stand-in: holders of the strings that the project hides from a reader. They are not decoded
' here; every member gives String.Empty, and the call sites stay as they are.
Friend Module 硬件信息透明文本框2
    Public Function StrName(index As Integer) As String
        Return String.Empty
    End Function
End Module

Friend Module fSxStKlmqHyEdGRUYu
    Public ReadOnly stf9490ae0202338496e As String = String.Empty
    Public ReadOnly stf46a9a5d76ec59b4c As String = String.Empty
End Module

Friend NotInheritable Class txt
    Public Shared ReadOnly 描述显示内容字段名 As String = String.Empty
    Public Shared ReadOnly 默认文本字体 As String = String.Empty
End Class

Friend NotInheritable Class FSA
    Public Shared ReadOnly Fh As String = String.Empty
End Class

Friend NotInheritable Class AISettings
    Public Shared ReadOnly FontName As String = String.Empty
End Class
