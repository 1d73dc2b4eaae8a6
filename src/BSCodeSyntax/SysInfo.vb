Namespace BSCodeSyntax
''' <summary>
''' The settings that BSCSyntax reads. Font settings are "name=value" lines separated by vbCrLf:
''' 前景 and 背景 an ARGB colour as an integer; 粗体字体样式, 斜体字体样式, 带下划线的字体样式 and
''' 带删除线的字体样式 turned on by 是. Keyword lists hold one word a line. Every settings line
''' holds "=". The defaults colour Visual Basic code.
''' </summary>
Public NotInheritable Class SysInfo
    ''' <summary>The font of quoted strings.</summary>
    Public Shared SyntaxDetail As String = "前景=" & Color.FromArgb(163, 21, 21).ToArgb()
    Public Shared CommentDetail As String = "前景=" & Color.FromArgb(0, 128, 0).ToArgb() & vbCrLf & "斜体字体样式=是"
    Public Shared NumberDetail As String = "前景=" & Color.FromArgb(9, 134, 88).ToArgb()
    ''' <summary>The font of keywords.</summary>
    Public Shared KeyWord0 As String = "前景=" & Color.FromArgb(0, 0, 255).ToArgb()
    Public Shared KeyWords0 As String = Join({"And", "As", "Boolean", "ByRef", "ByVal", "Case", "Class", "Dim", "Do", "Each", "Else", "ElseIf", "End", "False", "For", "Function", "If", "In", "Integer", "Is", "Loop", "New", "Next", "Not", "Nothing", "Or", "Private", "Public", "Return", "Select", "String", "Sub", "Then", "To", "True", "While"}, vbCrLf)
    ''' <summary>Keyword lists of the two code-block groups.</summary>
    Public Shared CodeBlock0 As String = "Region"
    Public Shared CodeBlock1 As String = "Namespace"
    ''' <summary>Quotes, comments, case and escape: 是 turns a switch on, an empty value leaves a flag unset.</summary>
    Public Shared OtherDetail As String = Join({"引用符启始=""", "引用符结束=", "多行引用=否", "行注释标记0='", "行注释标记1=REM", "块注释开始0=", "块注释结束0=", "块注释开始1=", "块注释结束1=", "大小写区分=否", "转义字符="}, vbCrLf)
End Class
End Namespace
