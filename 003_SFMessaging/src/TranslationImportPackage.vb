' Imports translated message keys from a package file into the message store through a wizard. The
' user picks a package file, whose extension is forced to TPE, and Finish checks that it exists,
' locks navigation and opens the importing page. Activating that page starts bwWork, which runs
' BeginImport off the UI thread and passes status text and percentages back through SetProgress.
' When the worker ends, Cancel becomes Close and a successful run moves to the completion page.
' That page shows the imported key count, or a failure whose broken rules a one-shot timer loads
' into a list.
Imports System.IO
Imports System.Threading
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Messaging

Public Class TranslationImportPackage
    Inherits StandardForm

    Private _3DES As New MicroFour.StrataFrame.Security.Encryption.TripleDESWrapper
    Private Const SMTP_USED As String = "SMTPUsed"
    Private Const SMTP_SERVER As String = "SMTPServer"
    Private Const SMTP_USER As String = "SMTPUser"
    Private Const SMTP_PASSWORD As String = "SMTPPassword"
    Private Const SMTP_FROMADDRESS As String = "SMTPFrom"
    Private Const SMTP_TOADDRESS As String = "SMTPTo"
    Private Const SMTP_PORT As String = "SMTPPort"
    Private Const SMTP_SSL As String = "SMTPSSL"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub PageComplete_PageActivated(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.PageEventArgs) Handles PageComplete.PageActivated
        SetCompleteStatus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If PackageFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtPackageFile.Text = PackageFile.FileName
            ' Any other extension is swapped, so "keys.xml" becomes "keys.TPE" while "keys.tpe" is
            ' kept as is. The text box then holds a path that may not exist, which Finish checks
            ' before importing.
            If IO.Path.GetExtension(txtPackageFile.Text).Replace(".", "").Equals("TPE", StringComparison.OrdinalIgnoreCase) = False Then
                txtPackageFile.Text = System.IO.Path.ChangeExtension(txtPackageFile.Text, "TPE")
            End If
        End If
    End Sub

    Private Sub PageSettings_PageActivated(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.PageEventArgs) Handles PageSettings.PageActivated
        SetImportDetails()
    End Sub

    Private Sub WizardControl1_FinishClicked() Handles WizardControl1.FinishClicked
        Dim blnShowError As Boolean = False
        Try
            ' An empty path also fails this check, and any exception here shows the same error box
            ' instead of starting the import.
            If IO.File.Exists(txtPackageFile.Text) = False Then
                blnShowError = True
            Else
                WizardControl1.ShowBackButton = False
                WizardControl1.ShowNextButton = False
                ' Cancel stays disabled while the import runs. bwWork_RunWorkerCompleted restores
                ' it.
                WizardControl1.SetNavigationButtonStatus(MicroFour.StrataFrame.UI.WizardNavigationButtons.Cancel, MicroFour.StrataFrame.UI.WizardNavigationButtonStatus.Disabled)
                ' Activating this page starts the background import through
                ' PageExporting_PageActivated.
                WizardControl1.SetActivePage(PageExporting)
            End If
        Catch ex As Exception
            blnShowError = True
        End Try

        If blnShowError = True Then
            InfoBox.ErrorBox("Invalid File Specified", "The file specified for the package file does not exist.", Me, MicroFour.StrataFrame.Messaging.MessagingCardinalPosition.MiddleCenter)
        End If
    End Sub

    Private Sub bwWork_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwWork.DoWork
        BeginImport()
    End Sub

    Private Sub bwWork_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwWork.ProgressChanged
        ' UserState carries the message string that SetProgress passes along with the percentage.
        lblMessage.Text = CStr(e.UserState)
        prgProgress.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It re-enables Cancel as Close, which FinishClicked disabled. A failed
    ''' import, whose error BeginImport has shown, stays on the importing page.
    ''' </summary>
    Private Sub bwWork_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwWork.RunWorkerCompleted
        WizardControl1.CancelButtonSettings.ButtonText = "&Close"
        WizardControl1.SetNavigationButtonStatus(MicroFour.StrataFrame.UI.WizardNavigationButtons.Cancel, MicroFour.StrataFrame.UI.WizardNavigationButtonStatus.Normal)
        If e.Error Is Nothing Then
            WizardControl1.SetActivePage(PageComplete)
        End If
    End Sub

    Private Sub PageExporting_PageActivated(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.PageEventArgs) Handles PageExporting.PageActivated
        ' The import starts only when this page becomes active, which FinishClicked triggers once
        ' the file exists.
        bwWork.RunWorkerAsync()
    End Sub

    Private Sub SetImportDetails()
        ' Only the path box's colour is reset here, and no other settings are loaded.
        txtPackageFile.BackColor = Color.White
    End Sub

    Private Sub BeginImport()
        Try
            SetProgress("Opening package file, please wait...", 0)

            MessageItemsForTranslations.PackageFile = txtPackageFile.Text
            With MessageItemsForTranslations
                If .MoveFirst = True Then
                    Do
                        ' Progress comes from the row position over the row count. For example,
                        ' index 3 of 400 rows gives ceiling(0.75) = 1 percent, and index 399 gives
                        ' ceiling(99.75) = 100.
                        SetProgress("Importing translated keys, please wait...", CInt(Math.Ceiling((CDbl(.CurrentRowIndex) / CDbl(.Count)) * 100)))
                        ' Rows not marked complete are skipped entirely, so they are neither
                        ' deleted nor imported.
                        If .msg_new_complete = True Then
                            'First, delete the translated key if it is existing already.
                            MessageItems.DeleteByKeyAndLangauge(.msg_prj_pk, .LanguageToLocaleID, .msg_key)

                            'Then, create the new translated key.
                            MessageItems.NewRow()
                            ' Every column except the key, created, version and modified columns
                            ' is copied by name from the package row. The skipped columns keep
                            ' what NewRow gave them.
                            For Each dcColumn As DataColumn In MessageItems.CurrentDataTable.Columns
                                If dcColumn.ColumnName.Equals("msg_pk", StringComparison.OrdinalIgnoreCase) = False AndAlso dcColumn.ColumnName.Equals("msg_created", StringComparison.OrdinalIgnoreCase) = False AndAlso dcColumn.ColumnName.Equals("msg_Version", StringComparison.OrdinalIgnoreCase) = False AndAlso dcColumn.ColumnName.Equals("msg_modified", StringComparison.OrdinalIgnoreCase) = False Then
                                    ' A package without a category column gets an empty category
                                    ' here, and other columns are read from the package as is.
                                    If dcColumn.ColumnName.Equals("msg_Category", StringComparison.OrdinalIgnoreCase) = True AndAlso .CurrentDataTable.Columns.Contains("msg_Category") = False Then
                                        'The package does not contain this column, so leave it empty.
                                        MessageItems(dcColumn.ColumnName) = ""
                                    Else
                                        MessageItems(dcColumn.ColumnName) = .Item(dcColumn.ColumnName)
                                    End If
                                End If
                            Next
                            ' These assignments overwrite the copied values. The row is marked
                            ' translated and tagged with the target locale, its title is replaced
                            ' only for Message-type items, and its text always is.
                            MessageItems.msg_IsTranslated = True
                            MessageItems.msg_language = .LanguageToLocaleID
                            If .msg_type = MicroFour.StrataFrame.Messaging.MessageItemType.Message Then
                                MessageItems.msg_title = .msg_new_title
                            End If
                            MessageItems.msg_text = .msg_new_text

                            ' Rows are saved in batches whenever the count reaches a multiple of
                            ' 200, such as 200 or 400.
                            If MessageItems.Count Mod 200 = 0 Then
                                SetProgress("Validating records...", 100)
                                MessageItems.Save()
                            End If

                        End If
                    Loop While .MoveNext = True
                    ' This final save stores the rows left over from the last partial batch.
                    SetProgress("Validating records...", 100)
                    MessageItems.Save()
                End If
            End With
            SetProgress("Formatting import results...", 100)
            ' The pause keeps the last status on screen before the completion page replaces it.
            Thread.Sleep(2000)
        Catch ex As Exception
            MicroFour.StrataFrame.Application.StrataFrameApplication.ShowRedExceptionDialog(ex)
            ' Rethrowing sets e.Error in RunWorkerCompleted, so the wizard stays on the importing
            ' page.
            Throw
        Finally
            ' The package is closed whether the import succeeded or failed.
            MessageItemsForTranslations.ClosePackage()
        End Try

    End Sub

    Private Sub SetProgress(ByVal Message As String, ByVal Percent As Integer)
        ' This requires bwWork to allow progress reporting, and Percent must stay within the
        ' progress bar's 0 to 100 range.
        bwWork.ReportProgress(Percent, Message)
    End Sub

    Private Sub SetCompleteStatus()
        ' With no broken rules, the count of rows now held in MessageItems is reported as
        ' imported.
        If MessageItems.BrokenRules.Count = 0 Then
            tdComplete.Items("KeysImported").Value = MessageItems.Count.ToString("n0")
        Else
            tdComplete.Items("Result").Value = "Failed"
            tdComplete.Items("Result").ValueColor = Color.DarkRed
            tdComplete.Items("KeysImported").Value = "0"
            PageComplete.WatermarkImage = imgHeaders.Images(1)
            lblCompleteTitle.Text = "Import Failed"
            ' The timer defers filling the rules list until after the completion page has been
            ' shown.
            tmRules.Enabled = True
        End If
    End Sub

    Private Sub LoadBrokenRules()
        Dim lvItem As ListViewItem
        grpBroken.Visible = True
        lstRules.Refresh()
        lstRules.BeginUpdate()
        lstRules.Items.Clear()
        ' ToArray takes a fixed set of rules to loop over while MoveAbsolute changes the current
        ' row.
        For Each brkRule As MicroFour.StrataFrame.Business.BrokenRule In MessageItems.BrokenRules.ToArray

            ' Moving to the rule's row lets msg_key name the key that failed validation.
            MessageItems.MoveAbsolute(brkRule.RowIndex)
            lvItem = New ListViewItem(MessageItems.msg_key)
            lvItem.SubItems.Add(brkRule.FieldName)
            lvItem.SubItems.Add(brkRule.Description)
            lstRules.Items.Add(lvItem)
        Next
        lstRules.EndUpdate()
    End Sub

    Private Sub tmRules_Tick(sender As Object, e As EventArgs) Handles tmRules.Tick
        ' The timer is turned off first, so the list is loaded only once per failure.
        tmRules.Enabled = False
        LoadBrokenRules()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        MsgBox(lstRules.Columns.Count.ToString)
    End Sub
End Class
