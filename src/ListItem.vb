''' <summary>
''' Pairs display text with a Long value; ToString returns only the text, so a control that lists
''' objects by their string form shows Text while Value travels with the item.
''' </summary>
Public Class ListItem

    Private m_Text As String
    Private m_Value As Long

    Public Sub New()
        m_Text = String.Empty
        m_Value = 0L
    End Sub

    Public Sub New(ByVal text As String, ByVal value As Long)
        m_Text = text
        m_Value = value
    End Sub

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property

    Public Property Value() As Long
        Get
            Return m_Value
        End Get
        Set(ByVal value As Long)
            m_Value = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return m_Text
    End Function

End Class
