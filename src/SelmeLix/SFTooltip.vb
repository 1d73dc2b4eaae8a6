' Two event-argument types: one carries a Size that handlers can read and overwrite, the other
' gives a drawing handler a Graphics surface and target Rectangle, both fixed at construction.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace SelmeLix


#Region "EventArgs"

    Public Class PopupEventArgs
        Inherits EventArgs

        Public Sub New()
            ' default constructor
        End Sub

        Private _size As Size

        ''' <summary>
        ''' Holds the empty Size (0, 0) until a handler assigns a value.
        ''' </summary>
        Public Property Size As Size
            Get
                Return _size
            End Get
            Set
                _size = Value
            End Set
        End Property
    End Class


    Public Class DrawEventArgs
        Inherits EventArgs

        Private _g As Graphics
        Private _rect As Rectangle

        ''' <summary>
        ''' Both values are stored as given and exposed only read-only afterwards.
        ''' </summary>
        Public Sub New(g As Graphics, rect As Rectangle)
            Me._g = g
            Me._rect = rect
        End Sub

        Public ReadOnly Property Graphics() As Graphics
            Get
                Return _g
            End Get
        End Property

        Public ReadOnly Property Rectangle() As Rectangle
            Get
                Return _rect
            End Get
        End Property
    End Class
#End Region



End Namespace
