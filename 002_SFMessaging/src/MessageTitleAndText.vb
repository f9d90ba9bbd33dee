Imports MicroFour.StrataFrame.Messaging

''' <summary>
''' What a translation project lists of a message item: its type, its key, and its title
''' (messages) or text (text values).
''' </summary>
Public Class MessageTitleAndText
    Public Property ItemType As MessageItemType
    Public Property MessageKey As String
    Public Property Text As String
End Class
