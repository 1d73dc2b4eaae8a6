''' <summary>
''' Reads and writes INI file values through the ANSI Windows profile APIs, with overloads that
''' target config.ini in the application's startup folder.
''' </summary>
Public Class BSini
#Region "API声明"
   Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
   Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
#End Region
   Public Shared Function GetINI(ByVal mypath As String, ByVal Section As String, ByVal KeyName As String, ByVal lpDefault As String) As String
       Dim RetVal As String
       ' RetVal starts as Nothing; LSet pads it to a 1000-space buffer for the API to fill, which
       ' limits how long a returned value can be.
       RetVal = LSet(RetVal, 1000)
       GetPrivateProfileString(Section, KeyName, lpDefault, RetVal, Len(RetVal), mypath)
       ' Trims the padding and drops one final character from what remains.
       Return Mid(RetVal.Trim, 1, Len(RetVal.Trim) - 1)
   End Function
   Public Shared Function WriteINI(ByVal mypath As String, ByVal Section As String, ByVal KeyName As String, ByVal Value As String) As Long
       ' Passes through the API's return value, which is nonzero on success.
       Return WritePrivateProfileString(Section, KeyName, Value, mypath)
   End Function
   Public Shared Function GetINI(ByVal Section As String, ByVal KeyName As String) As String
       ' A missing key falls back to an empty default.
       Return GetINI(Application.StartupPath & "\config.ini", Section, KeyName, "")
   End Function
   Public Shared Function WriteINI(ByVal Section As String, ByVal KeyName As String, ByVal Value As String) As Long
       Return WriteINI(Application.StartupPath & "\config.ini", Section, KeyName, Value)
   End Function
End Class
