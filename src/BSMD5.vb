' Computes MD5 hashes as 32-character lowercase hex strings, one helper for a file's bytes and one
' for a string's bytes. Both return an empty string instead of throwing when anything fails.
Imports System
Imports System.Text
Public Class BSMD5
    'MD5编码方法，返回编码后的字符串
    Public Shared Function Getmd5(ByVal Path As String) As String
        Try
            ' ReadWrite sharing lets a file that another process holds open for writing still be
            ' read.
            Using file As System.IO.FileStream = New System.IO.FileStream(Path, System.IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                ' The whole file is loaded into memory and read with a single Read call.
                Dim bytes(file.Length - 1) As Byte
                file.Read(bytes, 0, file.Length)
                file.Close()
                file.Dispose()
                Dim md5 As System.Security.Cryptography.MD5 = New System.Security.Cryptography.MD5CryptoServiceProvider()
                Dim md5value() As Byte = md5.ComputeHash(bytes)
                ' BitConverter yields pairs such as "AB-CD-..."; removing the dashes and
                ' lowercasing gives the plain hex digest.
                Dim myStr As String = System.BitConverter.ToString(md5value)
                myStr = myStr.Replace("-", "")
                myStr = myStr.ToLower
                Return myStr
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Shared Function Getstrmd5(ByVal str As String) As String
        Try
            Dim md5 As System.Security.Cryptography.MD5 = New System.Security.Cryptography.MD5CryptoServiceProvider()
            ' Encoding.Default is the system ANSI code page on .NET Framework, so non-ASCII input
            ' can hash differently on machines with different code pages.
            Dim md5value() As Byte = md5.ComputeHash(System.Text.Encoding.Default.GetBytes(str))
            Dim myStr As String = System.BitConverter.ToString(md5value)
            myStr = myStr.Replace("-", "")
            myStr = myStr.ToLower
            Return myStr
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
