''' <summary>
''' What a translation project lists of a message item: its type, its key, and its title
''' (messages) or text (text values).
''' </summary>
Public Class MessageTitleAndText

    Private _ItemType As MicroFour.StrataFrame.Messaging.MessageItemType
    Private _MessageKey As String = ""
    Private _Text As String = ""

    Public Property ItemType() As MicroFour.StrataFrame.Messaging.MessageItemType
        Get
            Return _ItemType
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Messaging.MessageItemType)
            _ItemType = Value
        End Set
    End Property

    Public Property MessageKey() As String
        Get
            Return _MessageKey
        End Get
        Set(ByVal Value As String)
            _MessageKey = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
        End Set
    End Property

End Class
