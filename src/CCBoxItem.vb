''' <summary>
''' Pairs a name with an integer value, both settable through properties or the two-argument
''' constructor, and renders the pair as "name:value" text.
''' </summary>
Public Class CCBoxItem
    Private val As Integer
    Private m_name As String
    Public Property Value() As Integer
        Get
            Return val
        End Get
        Set(ByVal value As Integer)
            val = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves the name Nothing and the value 0, so ToString gives ":0" until the properties are
    ''' set.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(name As String, val As Integer)
        m_name = name
        ' Me is required here because the parameter val hides the field of the same name.
        Me.val = val
    End Sub

    ''' <summary>
    ''' Name "Red" with value 3 gives "Red:3"; a Nothing name gives ":3".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("{0}:{1}", m_name, val)
    End Function
End Class
