Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.Win32
Imports MicroFour.StrataFrame.IO.Compression
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Strings
Imports MicroFour.StrataFrame.Security.Encryption

Public Class TranslationExportPackage
    Inherits StandardForm

    Private _3DES As New TripleDESWrapper
    Private Const SMTP_USED = "SMTPUsed"
    Private Const SMTP_SERVER = "SMTPServer"
    Private Const SMTP_USER = "SMTPUser"
    Private Const SMTP_PASSWORD = "SMTPPassword"
    Private Const SMTP_FROMADDRESS = "SMTPFrom"
    Private Const SMTP_TOADDRESS = "SMTPTo"
    Private Const SMTP_PORT = "SMTPPort"
    Private Const SMTP_SSL As String = "SMTPSSL"

#Region " Initialization "
    Public Sub New(ByVal TranslationMessageProjectPK As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MessageTranslationProjects.FillByPrimaryKey(TranslationMessageProjectPK)

    End Sub
#End Region

    Private Sub PageComplete_PageActivated(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.PageEventArgs) Handles PageComplete.PageActivated
        Call SetCompleteStatus()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        '-----------------------------------------------------------
        'DESCRIPTION:
        '   Shows the user a save file dialog so they can select
        '   the target file location and name
        '-----------------------------------------------------------

        If PackageFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtPackageFile.Text = PackageFile.FileName

            'Even if the user entered an extension over ride it to TPE
            If System.IO.Path.GetExtension(txtPackageFile.Text).Replace(".", "").Equals("TPE", StringComparison.OrdinalIgnoreCase) = False Then
                txtPackageFile.Text = System.IO.Path.ChangeExtension(txtPackageFile.Text, "TPE")
            End If
        End If
    End Sub

    Private Sub PageSettings_PageActivated(ByVal e As PageEventArgs) Handles PageSettings.PageActivated
        '--------------------------------------------
        'DESCRIPTION:
        '   When the setting screen is shown set up 
        '   the details for the project so that the 
        '   user can configure them.
        '--------------------------------------------
        Call SetExportDetails()
    End Sub

    Private Sub WizardControl1_FinishClicked() Handles WizardControl1.FinishClicked
        '-----------------------------------------------------------
        'DESCRIPTION:
        '   Initialize and begin the export of the package
        '-----------------------------------------------------------
        Dim Ex As System.Exception
        Dim FolderNotExists As Boolean = False

        Try
            'Verify that the folder that the package specified will 
            'actually be written to
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(txtPackageFile.Text)) = False Then
                FolderNotExists = True
            Else
                'Hide the next and back buttons and disable the finish button
                WizardControl1.ShowBackButton = False
                WizardControl1.ShowNextButton = False
                WizardControl1.SetNavigationButtonStatus(WizardNavigationButtons.FinishButton, WizardNavigationButtonStatus.Disabled)

                'Save the registry settings for SMTP values
                RegistryExport.WriteValue(SMTP_USED, CInt(chkSMTP.Checked))
                If chkSMTP.Checked Then
                    RegistryExport.WriteValue(SMTP_SERVER, txtSMTPServer.Text)
                    RegistryExport.WriteValue(SMTP_USER, txtSMTPUser.Text)
                    RegistryExport.WriteValue(SMTP_PASSWORD, _3DES.Encrypt(txtSMTPPassword.Text))
                    RegistryExport.WriteValue(SMTP_FROMADDRESS, txtFromEmail.Text)
                    RegistryExport.WriteValue(SMTP_TOADDRESS, txtToEmail.Text)
                    RegistryExport.WriteValue(SMTP_PORT, Convert.ToInt32(txtSMTPPort.Value))
                    RegistryExport.WriteValue(SMTP_SSL, CInt(chkSMTPSSL.Checked))
                End If

                'When we begin export...go to this panel
                WizardControl1.SetActivePage(PageExporting)
            End If
        Catch Ex
            FolderNotExists = True
        End Try

        If FolderNotExists Then
            InfoBox.ErrorBox("Invalid Folder Specified", "The folder specified for the package file does not exist.", Me, MessagingCardinalPosition.Topmost)
        End If
    End Sub


    Private Sub bwWork_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwWork.DoWork
        '-----------------------------------------------------
        'DESCRIPTION:
        '   Wrap the call to the export package in a background worker thread for
        '   reporting progress
        '-----------------------------------------------------
        Call BeginExport()
    End Sub

    Private Sub bwWork_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwWork.ProgressChanged
        '--------------------------------------------------------------------
        'DESCRIPTION:
        '   Called to indicate a change in the progress state
        'PARAMETERS:
        '   e   to get the user state
        '   e   to get the percent complete
        '--------------------------------------------------------------------
        lblMessage.Text = CStr(e.UserState)
        prgProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub bwWork_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwWork.RunWorkerCompleted
        '--------------------------------------------------------------------
        'DESCRIPTION:
        '   When the process completes, move to the complete screen; a failed
        '   export shows its error and stays on the exporting screen
        '--------------------------------------------------------------------
        WizardControl1.CancelButtonSettings.ButtonText = "&Close"
        WizardControl1.SetNavigationButtonStatus(WizardNavigationButtons.FinishButton, WizardNavigationButtonStatus.Enabled)
        If e.Error Is Nothing Then
            WizardControl1.SetActivePage(PageComplete)
        Else
            InfoBox.ErrorBox("Export Failed", e.Error.Message, Me, MessagingCardinalPosition.Topmost)
        End If
    End Sub

    Private Sub PageExporting_PageActivated(ByVal e As PageEventArgs) Handles PageExporting.PageActivated
        '--------------------------------------------------------------------
        'DESCRIPTION:
        '   When we activate the exporting page launch the export process
        '   in the background
        '--------------------------------------------------------------------
        bwWork.RunWorkerAsync()
    End Sub

    Private Sub chkSMTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSMTP.CheckedChanged
        If chkSMTP.Checked Then
            txtSMTPPassword.Enabled = True
            txtSMTPUser.Enabled = True
            txtSMTPPassword.Enabled = True
            txtFromEmail.Enabled = True
            txtToEmail.Enabled = True
            txtSMTPServer.Enabled = True
            txtSMTPPort.Enabled = True
            chkSMTPSSL.Enabled = True
        Else
            txtSMTPPassword.Enabled = False
            txtSMTPUser.Enabled = False
            txtSMTPPassword.Enabled = False
            txtFromEmail.Enabled = False
            txtToEmail.Enabled = False
            txtSMTPServer.Enabled = False
            txtSMTPPort.Enabled = False
            chkSMTPSSL.Enabled = False
        End If
    End Sub

    Private Sub SetExportDetails()
        '-----------------------------------------------------------
        'DESCRIPTION:
        '   Set up the export details for project settings
        '-----------------------------------------------------------
        Dim SMTPPass As String

        'Set up for package name...unique package names are 
        'not forced as it is expected on long term installs that multiple
        'packages are distributed for relese to languages as the project
        'takes months to translate, etc.                       

        'Normally padded with white and not stateful so when
        'the settings page is activated if it is red set it
        'back to white
        txtPackageFile.BackColor = Color.White

        'Set the project title
        tdProject.Items.Item("ProjectTitle").Value = Me.MessageTranslationProjects.mtp_title

        'Set the number of message items in the project
        MessageItems.Filter = "msg_type=" & CInt(MessageItemType.Message).ToString
        tdProject.Items.Item("MessageItems").Value = MessageItems.Count.ToString("n0")

        '...and the number of text values
        MessageItems.Filter = "msg_type=" & CInt(MessageItemType.Text).ToString
        tdProject.Items.Item("TextValueItems").Value = MessageItems.Count.ToString("n0")

        'Set the filter back to empty
        MessageItems.Filter = ""

        'Set the SMTP information
        chkSMTP.Checked = RegistryExport.ReadInt32(SMTP_USED, 0)
        txtSMTPServer.Text = RegistryExport.ReadString(SMTP_SERVER, "")
        txtSMTPUser.Text = RegistryExport.ReadString(SMTP_USER, "")
        SMTPPass = RegistryExport.ReadString(SMTP_PASSWORD, "")

        If SMTPPass.Length > 0 Then
            txtSMTPPassword.Text = _3DES.Decrypt(SMTPPass)
        Else
            txtSMTPPassword.Text = ""
        End If

        txtFromEmail.Text = RegistryExport.ReadString(SMTP_FROMADDRESS, "")
        txtToEmail.Text = RegistryExport.ReadString(SMTP_TOADDRESS, "")
        txtSMTPPort.Value = RegistryExport.ReadInt32(SMTP_PORT, 25)
        chkSMTPSSL.Checked = RegistryExport.ReadInt32(SMTP_SSL, 0)

    End Sub


    Private Sub BeginExport()
        '-------------------------------------------------
        'DESCRIPTION:
        '   Export the process
        '-------------------------------------------------
        Dim Package As New PackageFile(CStr(Me.Invoke(New Func(Of String)(Function() txtPackageFile.Text))), True, True, "Translations")
        Dim TempMessageItems As String = AddBS(My.Computer.FileSystem.SpecialDirectories.Temp) & "MessageItems.xml"
        Dim TempTranslationProjects As String = AddBS(My.Computer.FileSystem.SpecialDirectories.Temp) & "MessageTranslationProject.xml"
        Dim MIStream As New System.IO.FileStream(TempMessageItems, System.IO.FileMode.Create, IO.FileAccess.ReadWrite)
        Dim TPStream As New System.IO.FileStream(TempTranslationProjects, System.IO.FileMode.Create, IO.FileAccess.ReadWrite)
        Dim Current As Integer = 0

        Try
            'To translate a package a few changes are needed. But make sure that 
            'the table we are working with does not have records!
            SetProgress("Modifying tables for translation...", 0)
            'A second export from the complete page finds the columns already added
            If MessageItems.CurrentDataTable.Columns.Contains("msg_new_title") = False Then
                MessageItems.CurrentDataTable.Columns.Add("msg_new_title", GetType(String))
                MessageItems.CurrentDataTable.Columns.Add("msg_new_text", GetType(String))
                MessageItems.CurrentDataTable.Columns.Add("msg_new_complete", GetType(Boolean))
            End If

            'Set the values to empty strings
            If MessageItems.MoveFirst = True Then
                Do
                    MessageItems.Item("msg_new_title") = ""
                    MessageItems.Item("msg_new_text") = ""
                    MessageItems.Item("msg_new_complete") = False

                    Current += 1
                    SetProgress("Initializing keys for export...", Math.Ceiling(Current / MessageItems.Count * 100))
                Loop While MessageItems.MoveNext = True

                'Accept the changes
                MessageItems.CurrentDataTable.AcceptChanges()
            End If

            'Write the message items table to a stream for the package
            SetProgress("Adding message items package, please wait...", 100)
            MessageItems.CurrentDataTable.WriteXml(MIStream, Data.XmlWriteMode.WriteSchema, True)
            MIStream.Close()

            'Write the translation project table
            SetProgress("Adding translation items package, please wait...", 100)
            If MessageTranslationProjects.CurrentDataTable.Columns.Contains("mtp_SMTP") = False Then
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTP", GetType(Boolean))
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTPServer", GetType(String))
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTPUser", GetType(String))
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTPPassword", GetType(String))
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTPFromAddress", GetType(String))
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTPToAddress", GetType(String))
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTPPort", GetType(Integer))
                MessageTranslationProjects.CurrentDataTable.Columns.Add("mtp_SMTPSSL", GetType(Boolean))
            End If

            Dim dRow As DataRow = MessageTranslationProjects.CurrentRow
            'The settings are read from the controls on the window's own thread
            Me.Invoke(New MethodInvoker(Sub()
                                            dRow("mtp_SMTP") = chkSMTP.Checked
                                            dRow("mtp_SMTPServer") = txtSMTPServer.Text
                                            dRow("mtp_SMTPUser") = txtSMTPUser.Text
                                            dRow("mtp_SMTPPassword") = _3DES.Encrypt(txtSMTPPassword.Text)
                                            dRow("mtp_SMTPFromAddress") = txtFromEmail.Text
                                            dRow("mtp_SMTPToAddress") = txtToEmail.Text
                                            dRow("mtp_SMTPPort") = txtSMTPPort.Value
                                            dRow("mtp_SMTPSSL") = chkSMTPSSL.Checked
                                        End Sub))

            MessageTranslationProjects.CurrentDataTable.WriteXml(TPStream, Data.XmlWriteMode.WriteSchema, True)
            TPStream.Close()

            SetProgress("Preparing for package, please wait...", 100)
            System.Threading.Thread.Sleep(2000)
            SetProgress("Creating translation package, please wait...", 100)


            'Export the message translation project table
            Package.AddFile(TempTranslationProjects)
            Package.AddFile(TempMessageItems)

            SetProgress("Export complete...", 100)
            System.Threading.Thread.Sleep(2000)
            Package.Close()
        Finally
            MIStream.Close()
            TPStream.Close()
            Package.Close()
        End Try

    End Sub

    Private Sub SetProgress(ByVal Message As String, ByVal Percent As Integer)
        '--------------------------------------------------------------------
        'DESCRIPTION:
        '   Provide an easy method for reportign progress within
        '   the export routine
        'PARAMETERS:
        '   Message     is the message to set
        '   Percent     is the percent of progress to have completed
        '--------------------------------------------------------------------
        bwWork.ReportProgress(Percent, Message)
    End Sub

    Private Sub SetCompleteStatus()
        '---------------------------------------------------
        'DESCRIPTION:
        '   Shows the number of keys exported and the
        '   size of the package file
        '---------------------------------------------------
        tdComplete.Items.Item("KeysExported").Value = MessageItems.Count.ToString("n0")
        tdComplete.Items.Item("FileSize").Value = My.Computer.FileSystem.GetFileInfo(txtPackageFile.Text).Length.ToString("n0") & " bytes"
    End Sub

End Class
