' Stand-in for COM's Scripting.Dictionary, which BSTools.Getpy makes with CreateObject: only the
' members Getpy calls. Items and Keys come back in the order the entries were added.
Namespace Scripting
    <Runtime.InteropServices.ProgId("Scripting.Dictionary")>
    Public Class Dictionary
        Private ReadOnly _keys As New Collections.Generic.List(Of Object)
        Private ReadOnly _items As New Collections.Generic.List(Of Object)

        Public Sub Add(key As Object, item As Object)
            If _keys.Contains(key) Then Throw New ArgumentException("This key is already associated with an element of this collection")
            _keys.Add(key)
            _items.Add(item)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _keys.Count
            End Get
        End Property

        Public Function Items() As Object()
            Return _items.ToArray()
        End Function

        Public Function Keys() As Object()
            Return _keys.ToArray()
        End Function
    End Class
End Namespace
