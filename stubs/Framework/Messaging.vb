' Stand-in for the application framework's messaging (MicroFour.StrataFrame.Messaging): message
' items shown as modal message windows, toast-like info boxes, and language helpers over
' System.Globalization.
Imports System.Globalization

Namespace MicroFour.StrataFrame.Messaging

    ''' <summary>The stored msg_type: 1 for messages, 2 for text values.</summary>
    Public Enum MessageItemType
        Message = 1
        Text = 2
    End Enum

    Public Enum MessageFunction
        OK = 1
        OKCancel = 2
        YesNo = 3
        YesNoCancel = 4
        RetryCancel = 5
        CustomButtons = 6
    End Enum

    ''' <summary>What the user chose; Custom equals MessageFunction.CustomButtons.</summary>
    Public Enum MessageFunctionType
        OK = 1
        Cancel = 2
        Yes = 3
        No = 4
        Retry = 5
        Custom = 6
        Custom1 = 7
        Custom2 = 8
        Custom3 = 9
    End Enum

    Public Enum MessagingIcon
        Information = 1
        [Error] = 2
        Generic = 3
        Information_Large = 4
        Success = 5
        SuccessLow = 6
    End Enum

    Public Enum MessagingSounds
        Information = 1
        [Error] = 2
        Question = 3
    End Enum

    Public Enum MessageHeightSize
        SmallHeight = 0
        MediumHeight = 1
        LargeHeight = 2
    End Enum

    Public Enum MessageWidthSize
        SmallWidth = 0
        MediumWidth = 1
        LargeWidth = 2
    End Enum

    Public Enum MessagingCardinalPosition
        [Default]
        BottomRight
        BottomCenter
        MiddleCenter
        Middle
        Center
        Topmost
    End Enum

    Public Enum InfoBoxSpecialEffect
        None
        Disappear
    End Enum

    Public Class MessageItem
        Public Property ButtonCaptions As String = ""
        Public Property EventID As String = ""
        Public Property MessageFunctionality As MessageFunction = MessageFunction.OK
        Public Property MessageHeight As MessageHeightSize
        Public Property MessageWidth As MessageWidthSize
        Public Property MessageIcon As MessagingIcon = MessagingIcon.Information
        Public Property MessageSound As MessagingSounds = MessagingSounds.Information
        Public Property Text As String = ""
        Public Property TimeOut As Integer
        Public Property Title As String = ""
        Public ReadOnly Property ReplacementValues As New List(Of Object)
    End Class

    ''' <summary>Shows a message item as a modal window and returns the button the user chose.</summary>
    Public NotInheritable Class MessageForm

        Private Sub New()
        End Sub

        Public Shared Function ShowMessage(ByVal title As String, ByVal message As String, ByVal eventId As String, ByVal functionality As MessageFunction, ByVal icon As MessagingIcon, ByVal sound As MessagingSounds) As MessageFunctionType
            Return ShowMessage(New MessageItem With {.Title = title, .Text = message, .EventID = eventId, .MessageFunctionality = functionality, .MessageIcon = icon, .MessageSound = sound})
        End Function

        Public Shared Function ShowMessage(ByVal item As MessageItem) As MessageFunctionType
            Using form As New MessageWindow(item)
                form.ShowDialog()
                Return form.Result
            End Using
        End Function

        ''' <summary>The text with {0}, {1}, ... (in RTF \{0\} or \{0}, ...) replaced by the item's replacement values.</summary>
        Friend Shared Function ReplaceValues(ByVal text As String, ByVal values As IList(Of Object)) As String
            For i = values.Count - 1 To 0 Step -1
                For Each placeholder In {"\{" & i & "\}", "\{" & i & "}", "{" & i & "}"}
                    text = text.Replace(placeholder, Convert.ToString(values(i)))
                Next
            Next
            Return text
        End Function

    End Class

    Friend Class MessageWindow
        Inherits System.Windows.Forms.Form

        Public Result As MessageFunctionType

        Public Sub New(ByVal item As MessageItem)
            Text = item.Title
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(380 + 120 * CInt(item.MessageWidth), 170 + 90 * CInt(item.MessageHeight))
            Dim picture As New System.Windows.Forms.PictureBox With {.Image = MessagingBasics.LoadMessageIcon(item.MessageIcon), .Location = New Point(12, 12), .Size = New Size(32, 32)}
            Dim body As New System.Windows.Forms.RichTextBox With {.ReadOnly = True, .TabStop = False, .BorderStyle = System.Windows.Forms.BorderStyle.None, .BackColor = BackColor, .Location = New Point(56, 12), .Size = New Size(ClientSize.Width - 68, ClientSize.Height - 64), .Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right}
            Dim content = MessageForm.ReplaceValues(item.Text, item.ReplacementValues)
            If content.StartsWith("{\rtf") Then body.Rtf = content Else body.Text = content
            Dim buttons As New System.Windows.Forms.FlowLayoutPanel With {.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft, .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 40, .Padding = New System.Windows.Forms.Padding(6)}
            Dim choices As New List(Of KeyValuePair(Of String, MessageFunctionType))
            Select Case item.MessageFunctionality
                Case MessageFunction.OKCancel : choices.AddRange({Pair("OK", MessageFunctionType.OK), Pair("Cancel", MessageFunctionType.Cancel)})
                Case MessageFunction.YesNo : choices.AddRange({Pair("Yes", MessageFunctionType.Yes), Pair("No", MessageFunctionType.No)})
                Case MessageFunction.YesNoCancel : choices.AddRange({Pair("Yes", MessageFunctionType.Yes), Pair("No", MessageFunctionType.No), Pair("Cancel", MessageFunctionType.Cancel)})
                Case MessageFunction.RetryCancel : choices.AddRange({Pair("Retry", MessageFunctionType.Retry), Pair("Cancel", MessageFunctionType.Cancel)})
                Case MessageFunction.CustomButtons
                    Dim captions = item.ButtonCaptions.Split(";"c)
                    For i = 0 To Math.Min(captions.Length, 3) - 1
                        choices.Add(Pair(captions(i), CType(MessageFunctionType.Custom1 + i, MessageFunctionType)))
                    Next
                Case Else : choices.Add(Pair("OK", MessageFunctionType.OK))
            End Select
            Result = choices(choices.Count - 1).Value
            For i = choices.Count - 1 To 0 Step -1
                Dim choice = choices(i)
                Dim button As New System.Windows.Forms.Button With {.Text = choice.Key, .AutoSize = True, .MinimumSize = New Size(80, 26)}
                AddHandler button.Click, Sub()
                                             Result = choice.Value
                                             Close()
                                         End Sub
                buttons.Controls.Add(button)
                button.TabIndex = i
                If i = 0 Then AcceptButton = button
            Next
            Controls.AddRange(New System.Windows.Forms.Control() {picture, body, buttons})
            If item.TimeOut > 0 Then
                Dim timer As New System.Windows.Forms.Timer With {.Interval = item.TimeOut * 1000}
                AddHandler timer.Tick, Sub()
                                           timer.Stop()
                                           Close()
                                       End Sub
                timer.Start()
            End If
        End Sub

        Private Shared Function Pair(ByVal caption As String, ByVal value As MessageFunctionType) As KeyValuePair(Of String, MessageFunctionType)
            Return New KeyValuePair(Of String, MessageFunctionType)(caption, value)
        End Function

    End Class

    Public Class InfoBoxSettings
        Public Property CardinalPosition As MessagingCardinalPosition = MessagingCardinalPosition.BottomRight
        Public Property SpecialEffect As InfoBoxSpecialEffect = InfoBoxSpecialEffect.Disappear
    End Class

    ''' <summary>Small non-modal notes that show at a screen position and disappear after a few seconds.</summary>
    Public Class InfoBox
        Inherits System.Windows.Forms.Form

        Public Shared ReadOnly Property ErrorBoxSettings As New InfoBoxSettings
        Public Shared ReadOnly Property AlertBoxSettings As New InfoBoxSettings
        Public Shared ReadOnly Property TipBoxSettings As New InfoBoxSettings
        Public Shared ReadOnly Property NotifyBoxSettings As New InfoBoxSettings
        Public Shared ReadOnly Property WarningBoxSettings As New InfoBoxSettings

        Public Shared Sub ErrorBox(ByVal title As String, ByVal message As String, Optional ByVal owner As System.Windows.Forms.IWin32Window = Nothing, Optional ByVal position As MessagingCardinalPosition = MessagingCardinalPosition.Default)
            ShowBox(title, message, ErrorBoxSettings, position, MessagingIcon.Error)
        End Sub

        Public Shared Sub AlertBox(ByVal title As String, ByVal message As String, Optional ByVal owner As System.Windows.Forms.IWin32Window = Nothing, Optional ByVal tag As Object = Nothing, Optional ByVal position As MessagingCardinalPosition = MessagingCardinalPosition.Default, Optional ByVal icon As MessagingIcon = MessagingIcon.Information)
            ShowBox(title, message, AlertBoxSettings, position, icon)
        End Sub

        Private Shared Sub ShowBox(ByVal title As String, ByVal message As String, ByVal settings As InfoBoxSettings, ByVal position As MessagingCardinalPosition, ByVal icon As MessagingIcon)
            Dim box As New InfoBox(title, message, icon)
            Dim area = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            Select Case If(position = MessagingCardinalPosition.Default, settings.CardinalPosition, position)
                Case MessagingCardinalPosition.BottomRight : box.Location = New Point(area.Right - box.Width - 8, area.Bottom - box.Height - 8)
                Case MessagingCardinalPosition.BottomCenter : box.Location = New Point(area.Left + (area.Width - box.Width) \ 2, area.Bottom - box.Height - 8)
                Case MessagingCardinalPosition.Topmost : box.Location = New Point(area.Left + (area.Width - box.Width) \ 2, area.Top + 8)
                Case Else : box.Location = New Point(area.Left + (area.Width - box.Width) \ 2, area.Top + (area.Height - box.Height) \ 2)
            End Select
            If settings.SpecialEffect = InfoBoxSpecialEffect.Disappear Then
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 4000}
                AddHandler timer.Tick, Sub()
                                           timer.Dispose()
                                           box.Close()
                                       End Sub
                timer.Start()
            End If
            box.Show()
        End Sub

        Private Sub New(ByVal title As String, ByVal message As String, ByVal icon As MessagingIcon)
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            StartPosition = System.Windows.Forms.FormStartPosition.Manual
            ShowInTaskbar = False
            TopMost = True
            Text = title
            Size = New Size(320, 110)
            Controls.Add(New System.Windows.Forms.PictureBox With {.Image = MessagingBasics.LoadMessageIcon(icon), .Location = New Point(8, 8), .Size = New Size(32, 32)})
            Controls.Add(New System.Windows.Forms.Label With {.Text = message, .Location = New Point(48, 8), .Size = New Size(256, 64)})
        End Sub

    End Class

    ''' <summary>Languages by Windows locale id (the code page column of the tables).</summary>
    Public NotInheritable Class MessagingBasics

        Private Sub New()
        End Sub

        Public Shared Function GetISOLanguageName(ByVal codePage As Integer) As String
            Return New CultureInfo(codePage).ThreeLetterISOLanguageName
        End Function

        Public Shared Function GetLanguageDisplayName(ByVal codePage As Integer) As String
            Return New CultureInfo(codePage).DisplayName
        End Function

        ''' <summary>One row per locale id: lng_display (its name) and lng_codepage.</summary>
        Public Shared Function GetSpecificLanguages(ByVal codePages As Integer()) As DataTable
            Dim table As New DataTable("Languages")
            table.Columns.Add("lng_display", GetType(String))
            table.Columns.Add("lng_codepage", GetType(Integer))
            For Each codePage In codePages
                table.Rows.Add(GetLanguageDisplayName(codePage), codePage)
            Next
            Return table
        End Function

        Public Shared Sub LoadListWithAllLanguages(ByVal combo As System.Windows.Forms.ComboBox)
            Dim codePages = CultureInfo.GetCultures(CultureTypes.SpecificCultures).Where(Function(c) c.LCID <> 4096 AndAlso c.LCID <> 127).OrderBy(Function(c) c.DisplayName).Select(Function(c) c.LCID).Distinct().ToArray()
            LoadListWithSpecificLanguages(combo, codePages)
        End Sub

        Public Shared Sub LoadListWithSpecificLanguages(ByVal combo As System.Windows.Forms.ComboBox, ByVal codePages As Integer())
            combo.DisplayMember = "lng_display"
            combo.ValueMember = "lng_codepage"
            combo.DataSource = GetSpecificLanguages(codePages)
        End Sub

        Public Shared Function LoadMessageIcon(ByVal icon As MessagingIcon) As Bitmap
            Select Case icon
                Case MessagingIcon.Error : Return SystemIcons.Error.ToBitmap()
                Case MessagingIcon.Generic : Return SystemIcons.Question.ToBitmap()
                Case MessagingIcon.Success, MessagingIcon.SuccessLow : Return SystemIcons.Shield.ToBitmap()
                Case Else : Return SystemIcons.Information.ToBitmap()
            End Select
        End Function

    End Class

End Namespace
