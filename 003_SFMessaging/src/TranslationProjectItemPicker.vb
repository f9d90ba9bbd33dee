' Shows a dialog for picking which message items of a message project belong to a translation
' project. On Shown it links the two business objects, shows a wait window and starts a timer
' whose tick requeries the list. ListPopulating supplies the query parameters, RowPopulating
' formats each row, and AfterRequery checks the items already in this translation project. Once
' _Shown is set, checking or unchecking a row adds or deletes a MessageTranslationItems row. Save
' and Cancel only set DialogResult.
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Messaging

Public Class TranslationProjectItemPicker

#Region " Member Variables "

  Private _MessageTranslationProjectPK As Integer = 0
  Private _MessageProjectPK As Integer = 0
  ''' <summary>
  ''' Off-screen rich text box that RowPopulating uses to turn stored RTF into plain text.
  ''' </summary>
  Private _RTF As New MicroFour.StrataFrame.UI.Windows.Forms.RichTextbox
  ''' <summary>
  ''' Stays False until AfterRequery has applied the initial checks, so ItemChecked does not add
  ''' rows for items that are already present.
  ''' </summary>
  Private _Shown As Boolean = False
  Private _Language As Integer

#End Region

#Region " Private Methods "

  ''' <summary>
  ''' Clears every check first, then checks each listed item that matches an untranslated item with
  ''' the same text. After _Shown is set, the clearing also deletes the existing translation rows
  ''' through ItemChecked.
  ''' </summary>
  Private Sub cmdSameText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSameText.Click

    Dim bo As MessageItemsBO

    SetAllItemsCheckedState(False)

    Using SameTexts As New MessageItemsBO
      SameTexts.FillWithUntranslatedByMatchingSameText(_MessageTranslationProjectPK)

      For Each bo In SameTexts.GetEnumerable
        For Each li As ListViewItem In lstItems.Items
          ' Stops at the first list row whose tag matches the item's primary key.
          If CType(li.Tag, Integer) = bo.msg_pk Then
            li.Checked = True
            Exit For
          End If
        Next
      Next
    End Using

  End Sub

  Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick

    ' The timer is disabled first so the tick runs only once. Deferring the requery lets the form
    ' and the wait window paint before the list fills.
    tmStart.Enabled = False

    lstItems.Requery()

  End Sub

  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

    DialogResult = Windows.Forms.DialogResult.Cancel

  End Sub

  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

    DialogResult = Windows.Forms.DialogResult.OK

  End Sub

  Private Sub TranslationProjectItemPicker_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    ' The parent link is set before the timer fires, so it is in place when AfterRequery calls
    ' Seek.
    MessageTranslationItems.ParentBusinessObject = MessageTranslationProjects

    MyWaitWindow.ShowWaitWindow()
    tmStart.Enabled = True

  End Sub

  Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click

    SetAllItemsCheckedState(True)

  End Sub

  Private Sub cmdSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectNone.Click

    SetAllItemsCheckedState(False)

  End Sub

  Private Sub cmdTextValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTextValues.Click

    If cmdTextValues.Checked Then
      cmdMessages.Checked = False
    Else
      cmdMessages.Checked = True
    End If

  End Sub

  Private Sub cmdMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMessages.Click

    If cmdMessages.Checked Then
      cmdTextValues.Checked = False
    Else
      cmdTextValues.Checked = True
    End If

  End Sub

  Private Sub lstItems_AfterRequery() Handles lstItems.AfterRequery

    For Each lvi As ListViewItem In lstItems.Items
      ' Seek takes a filter string; a row tagged 42 looks for "mti_msg_pk=42".
      If MessageTranslationItems.Seek("mti_msg_pk=" & CType(lvi.Tag, Integer).ToString) Then
        lvi.Checked = True
        lvi.ForeColor = System.Drawing.Color.Black
      End If
    Next

    MyWaitWindow.HideWaitWindow()

    ' Set last, so the checks applied above do not reach the ItemChecked logic.
    _Shown = True

  End Sub

  Private Sub lstItems_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstItems.ItemChecked

    If _Shown Then
      If e.Item.Checked Then
        e.Item.ForeColor = System.Drawing.Color.Black
        ' Each newly checked item gets a fresh row keyed by the message primary key stored in its
        ' tag.
        MessageTranslationItems.NewRow()
        MessageTranslationItems.mti_msg_pk = CType(e.Item.Tag, Integer)
      Else
        If MessageTranslationItems.Seek("mti_msg_pk=" & CType(e.Item.Tag, Integer).ToString) Then
          MessageTranslationItems.DeleteCurrentRow(True)
        End If

        ' reset color formatting
        If e.Item.SubItems(3).Text.Equals("Yes", StringComparison.OrdinalIgnoreCase) Then
          e.Item.ForeColor = System.Drawing.Color.DarkGray
        End If
      End If
    End If

  End Sub

  Private Sub lstItems_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles lstItems.ListPopulating

    ' The parameters are indexed by position: 0 is the message project, 1 is the item type and 2
    ' is the language.
    e.Parameters(0).Value = _MessageProjectPK
    If cmdMessages.Checked Then
      e.Parameters(1).Value = MessageItemType.Message
    Else
      e.Parameters(1).Value = MessageItemType.Text
    End If
    e.Parameters(2).Value = _Language

  End Sub

  Private Sub lstItems_RowPopulating(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.RowPopulatingEventArgs) Handles lstItems.RowPopulating

    Dim bo As MessageItemsBO = CType(e.BusinessObject, MessageItemsBO)

    e.UseGroup = True

    If bo.msg_type = MessageItemType.Message Then
      e.ImageKey = "message.png"
      _RTF.Rtf = bo.msg_text
      ' Message text is shown as plain text cut to 200 characters; a 350-character message shows
      ' its first 200.
      If _RTF.Text.Length > 200 Then
        e.Values.ItemByColumnIndex(2).DisplayValue = _RTF.Text.Substring(0, 200)
      Else
        e.Values.ItemByColumnIndex(2).DisplayValue = _RTF.Text
      End If
      e.GroupHeaderText = bo.msg_title
    Else
      e.ImageKey = "text.png"
      e.Values.ItemByColumnIndex(2).DisplayValue = bo.msg_text
      If bo.msg_title.Length > 0 Then
        e.GroupHeaderText = bo.msg_title
      Else
        e.GroupHeaderText = "Uncategorized Values"
      End If
    End If

    ' Column 3 reads "Yes", and the row turns gray, when IsInExistingProject reports the item for
    ' this message and translation project.
    If MessageTranslationItems.IsInExistingProject(bo.msg_pk, _MessageTranslationProjectPK) Then
      e.Values.ItemByColumnIndex(3).DisplayValue = "Yes"
      e.RowForeColor = System.Drawing.Color.DarkGray
    Else
      e.Values.ItemByColumnIndex(3).DisplayValue = "No"
    End If

  End Sub

#End Region

#Region " Public Methods "

  Public Sub New(ByVal MessageProjectPK As Integer, _
                 ByVal MessageType As MicroFour.StrataFrame.Messaging.MessageItemType, _
                 ByVal Language As Integer, _
                 ByVal MessageTranslationProjectPK As Integer)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _MessageProjectPK = MessageProjectPK
    _Language = Language
    _MessageTranslationProjectPK = MessageTranslationProjectPK

    ' The type that was not passed in is disabled, so the list starts on the type given by the
    ' caller.
    If MessageType = MessageItemType.Message Then
      cmdMessages.Checked = True
      cmdTextValues.Checked = False
      cmdTextValues.Enabled = False
    Else
      cmdMessages.Checked = False
      cmdTextValues.Checked = True
      cmdMessages.Enabled = False
    End If

  End Sub

#End Region

#Region " Private Methods "

  ''' <summary>
  ''' Setting Checked raises ItemChecked, so once _Shown is True this also adds or deletes
  ''' translation rows.
  ''' </summary>
  Private Sub SetAllItemsCheckedState(ByVal [CheckedState] As Boolean)

    For Each li As ListViewItem In lstItems.Items
      li.Checked = [CheckedState]
    Next

  End Sub

#End Region

End Class
