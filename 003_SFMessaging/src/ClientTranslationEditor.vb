''' <summary>
''' The translator's side of a translation package: opens a .TPE file, lists its items with the
''' source key, type, title and text, lets the new title, new text and completed flag be filled,
''' and saves them back into the package. When the package carries return e-mail settings, the
''' saved package is mailed back with them.
''' </summary>
Public Class ClientTranslationEditor

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        ' A cancelled dialog leaves the package that is already open unchanged.
        If dlgOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' Setting PackageFile extracts and reads the package at once and replaces the BO's table,
        ' so an unreadable file throws before the header or the list change.
        MessageItemsForTranslations.PackageFile = dlgOpen.FileName
        grdHeader.DetailText = dlgOpen.FileName
        LoadItems()
    End Sub

    Private Sub LoadItems()
        lstItems.BeginUpdate()
        lstItems.Items.Clear()
        For Each item As MessageItemsForTranslationsBO In MessageItemsForTranslations.GetEnumerable()
            Dim row As New ListViewItem(item.msg_key)
            If item.msg_type = MicroFour.StrataFrame.Messaging.MessageItemType.Message Then
                row.SubItems.Add("Message")
                row.SubItems.Add(item.msg_title)
                ' Only message text is run through RtfToText for the list; text values are shown
                ' as stored.
                row.SubItems.Add(RtfToText(item.msg_text))
            Else
                row.SubItems.Add("Text Value")
                row.SubItems.Add(item.msg_title)
                row.SubItems.Add(item.msg_text)
            End If
            ' The Tag keeps msg_pk so the selection handler can move the BO back to this row.
            row.Tag = item.msg_pk
            lstItems.Items.Add(row)
        Next
        lstItems.EndUpdate()
        cmdSave.Enabled = lstItems.Items.Count > 0
        ' Selecting the first row raises SelectedIndexChanged, which positions the BO and sets
        ' txtNewTitle.
        If lstItems.Items.Count > 0 Then lstItems.Items(0).Selected = True
    End Sub

    Private Sub lstItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged
        ' The event also fires when the selection is cleared; the BO then stays on its current
        ' row.
        If lstItems.SelectedItems.Count = 0 Then Exit Sub
        MessageItemsForTranslations.NavigateToPrimaryKey(lstItems.SelectedItems(0).Tag)
        txtNewTitle.Enabled = MessageItemsForTranslations.msg_type = MicroFour.StrataFrame.Messaging.MessageItemType.Message
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The package is saved before mailing, so the mail carries the written file and the save
        ' stands even when sending fails.
        MessageItemsForTranslations.SavePackage()
        Dim project As DataRow = MessageItemsForTranslations.TranslationProject.Rows(0)
        ' A project table without the mtp_SMTP column is treated as having no return mail.
        If project.Table.Columns.Contains("mtp_SMTP") AndAlso CBool(project("mtp_SMTP")) Then
            Try
                SendPackage(project)
                MicroFour.StrataFrame.Messaging.InfoBox.AlertBox("Package Sent", "The package was saved and sent to " & CStr(project("mtp_SMTPToAddress")) & ".", Me)
            Catch ex As Exception
                MicroFour.StrataFrame.Messaging.InfoBox.ErrorBox("Package Not Sent", "The package was saved, but it could not be sent: " & ex.Message, Me)
            End Try
        Else
            MicroFour.StrataFrame.Messaging.InfoBox.AlertBox("Package Saved", "The translations were saved to the package.", Me)
        End If
    End Sub

    ''' <summary>
    ''' Mails the package with the return e-mail settings it carries.
    ''' </summary>
    Private Sub SendPackage(ByVal project As DataRow)
        ' The attachment holds the package file open until it is disposed.
        Using mail As New System.Net.Mail.MailMessage(CStr(project("mtp_SMTPFromAddress")), CStr(project("mtp_SMTPToAddress"))), package As New System.Net.Mail.Attachment(MessageItemsForTranslations.PackageFile)
            mail.Subject = "Translation Package: " & CStr(project("mtp_title"))
            mail.Body = "The translated package is attached."
            mail.Attachments.Add(package)
            Using client As New System.Net.Mail.SmtpClient(CStr(project("mtp_SMTPServer")), CInt(project("mtp_SMTPPort")))
                client.EnableSsl = CBool(project("mtp_SMTPSSL"))
                ' With an empty user name no credentials are set; the stored password is decrypted
                ' only when a user is given.
                If CStr(project("mtp_SMTPUser")).Length > 0 Then
                    client.Credentials = New System.Net.NetworkCredential(CStr(project("mtp_SMTPUser")), New MicroFour.StrataFrame.Security.Encryption.TripleDESWrapper().Decrypt(CStr(project("mtp_SMTPPassword"))))
                End If
                client.Send(mail)
            End Using
        End Using
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Only an opened package is cleared. Setting DialogResult closes the form when it is shown
        ' as a dialog.
        If MessageItemsForTranslations.PackageFile.Length > 0 Then MessageItemsForTranslations.ClosePackage()
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
