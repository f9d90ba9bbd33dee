' Drives a wizard-like form that activates or deactivates licensed components on this machine. On
' construction it fills the network adapter list, shows the current license details and offers
' only the actions that fit the current license state. Clicking Next clears the log and hands the
' chosen action and adapter address to the activation client. The client's events then append
' icon-tagged rows to the detail list. Its session-end event either re-enables the controls or,
' once activation completed or the license limit was hit, switches the form to a close-only state
' through two shared flags. A manual path emails an HTML request and falls back to saving it to
' disk.
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Extensibility
Imports MicroFour.StrataFrame.Licensing
Imports MicroFour.StrataFrame.Win32.Fusion
Imports System.Net.NetworkInformation
Imports System.Reflection
Imports System.IO
Imports System.Text
Imports MicroFour.StrataFrame.Messaging

Public Class ActivateMain
    Inherits StandardForm

    ''' <summary>
    ''' Set when a license file was registered or installed; read when the session ends to decide
    ''' whether the form may be used again.
    ''' </summary>
    Private _ActivationCompleted As Boolean = False
    ''' <summary>
    ''' Set by AddDetailItem when the service reports that the license is exceeded; like the
    ''' completion flag, it puts the form into close-only mode at session end.
    ''' </summary>
    Private _LicenseExceeded As Boolean = False


#Region "Main Control Loading, Data Loading, etc."

    ''' <summary>
    ''' The adapter list must be loaded before PopulateLicenseDetail, because that method ends by
    ''' selecting the adapter whose hashed address matches the license key, which needs the combo's
    ''' data source already bound.
    ''' </summary>
    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        LoadNetworkAdaptersCombo()
        PopulateLicenseDetail()
        LoadActivationTypeCombo()

    End Sub

    ''' <summary>
    ''' Builds a two-column table of usable adapters: the display text joins name and description,
    ''' and the value is the physical address string later sent to the service and put in the
    ''' request email. With no usable adapter, Next is disabled, since activation needs an address.
    ''' </summary>
    Private Sub LoadNetworkAdaptersCombo()

        Dim ChoiceFound As Boolean = False

        Dim dataTable As DataTable = New DataTable("NICS")
        dataTable.Columns.Add("desc", GetType(String))
        dataTable.Columns.Add("value", GetType(String))

        For Each NIC As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            If MicroFour.StrataFrame.Tools.Common.IsValidInterfaceType(NIC) Then

                Dim dataRow As DataRow = dataTable.NewRow()
                dataRow("desc") = NIC.Name & " (" & NIC.Description & ")"
                dataRow("value") = NIC.GetPhysicalAddress.ToString

                dataTable.Rows.Add(dataRow)

            End If
        Next

        cboNetwork.DisplayMember = "desc"
        cboNetwork.ValueMember = "value"
        ' DisplayMember and ValueMember are set before DataSource so the first binding already
        ' uses these columns.
        cboNetwork.DataSource = dataTable

        If dataTable.Rows.Count = 0 Then cmdNext.Enabled = False

    End Sub

    ''' <summary>
    ''' Shows either a license object passed in, such as the one delivered after registration, or a
    ''' newly constructed StrataLicense. Holding it as Object lets both be read through late binding
    ''' with the same member names.
    ''' </summary>
    Private Sub PopulateLicenseDetail(Optional ByVal License As Object = Nothing)

        Dim objLic As Object
        If Not License Is Nothing Then
            objLic = License
        Else
            objLic = New StrataLicense
        End If


        With LicenseDetail
            .BeginUpdate()

            ' Once the key is valid the adapter choice is locked, so it can no longer be changed
            ' on this form.
            If LicenseAuthentication.IsLicenseKeyValid(objLic) Then
                cboNetwork.Enabled = False
                .Items("Activated").Value = "Yes"

                ' Picks the suffix from the two component flags: both active gives both names, the
                ' toolkit alone gives only the toolkit, and every other combination falls through
                ' to the framework-only text.
                If objLic.IsDeploymentToolkitActivated AndAlso objLic.IsFrameworkActivated Then .Items("Activated").Value &= " - [Application Framework, Database Deployment Toolkit]" Else If objLic.IsDeploymentToolkitActivated AndAlso Not objLic.IsFrameworkActivated Then .Items("Activated").Value &= " - [Database Deployment Toolkit]" Else .Items("Activated").Value &= " - [Application Framework]"
                .Items("Activated").ValueColor = Color.DarkGreen
            Else
                .Items("Activated").Value = "No"
                .Items("Activated").ValueColor = Color.DarkRed
            End If

            .Items("SerialNumber").Value = objLic.SerialNumber

            ' An expiration date equal to this fixed date is shown as Unlimited; any other date is
            ' compared with the current time, and a past date is shown bold in red as expired.
            If CDate(objLic.ExpirationDate).Equals(#1/1/1800#) Then
                .Items("LicenseType").Value = "Unlimited"
                .Items("LicenseType").ValueBold = False
                .Items("LicenseType").ValueColor = SystemColors.WindowText
            Else
                If CDate(objLic.ExpirationDate) < Date.Now Then
                    .Items("LicenseType").Value = "Expired on " & CDate(objLic.ExpirationDate).ToLongDateString
                    .Items("LicenseType").ValueBold = True
                    .Items("LicenseType").ValueColor = Color.DarkRed
                Else
                    .Items("LicenseType").Value = "Expires on " & CDate(objLic.ExpirationDate).ToLongDateString
                    .Items("LicenseType").ValueBold = False
                    .Items("LicenseType").ValueColor = SystemColors.WindowText
                End If
            End If

            .Items("RegisteredCompany").Value = objLic.RegisteredCompany
            .Items("RegisteredUser").Value = objLic.RegisteredName
            .Items("RegistrationDate").Value = objLic.RegistrationDate.ToLongDateString

            ' EndUpdate closes the batch opened by BeginUpdate so the detail list redraws once
            ' with all values.
            .EndUpdate()

            ' Runs after the details are filled so the adapter selection follows the key of the
            ' license just displayed.
            SetNetworkAdapter(objLic.Key)

        End With


    End Sub

    ''' <summary>
    ''' Finds the adapter whose physical address, hashed by LicenseAuthentication.HashKey, equals
    ''' the license key, and selects it by value. If none matches, as with an unactivated license,
    ''' the first adapter is selected when the list has any.
    ''' </summary>
    Private Sub SetNetworkAdapter(ByVal Key As String)

        Dim Address As String = ""

        For Each NIC As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            If MicroFour.StrataFrame.Tools.Common.IsValidInterfaceType(NIC) Then
                If Key.Equals(LicenseAuthentication.HashKey(NIC.GetPhysicalAddress.ToString)) Then
                    Address = NIC.GetPhysicalAddress.ToString
                    Exit For
                End If
            End If

        Next

        If Address.Length > 0 Then
            cboNetwork.SelectedValue = Address
        Else
            If cboNetwork.Items.Count > 0 Then cboNetwork.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Offers Activate unless both components are active and Deactivate unless neither is, so at
    ''' least one row always exists. Example: framework active and toolkit not gives two rows and an
    ''' enabled combo; both active gives only Deactivate.
    ''' </summary>
    Private Sub LoadActivationTypeCombo()

        Dim lic As New StrataLicense
        Dim ShowActivate As Boolean = True
        Dim ShowDeactivate As Boolean = True

        Dim dataTable As DataTable = New DataTable("ActivationType")

        If Not lic.IsDeploymentToolkitActivated AndAlso Not lic.IsFrameworkActivated Then
            ShowDeactivate = False
        ElseIf lic.IsDeploymentToolkitActivated AndAlso lic.IsFrameworkActivated Then
            ShowActivate = False
        End If

        dataTable.Columns.Add("Display", GetType(String))
        dataTable.Columns.Add("Value", GetType(Integer))

        If ShowActivate = True Then
            Dim dataRow As DataRow = dataTable.NewRow()
            dataRow("Display") = "Activate one or more components"
            dataRow("Value") = ActivationType.Activate
            dataTable.Rows.Add(dataRow)
        End If

        If ShowDeactivate = True Then
            Dim dataRow As DataRow = dataTable.NewRow()
            dataRow("Display") = "Deactivate one or more components"
            dataRow("Value") = ActivationType.Deactivate
            dataTable.Rows.Add(dataRow)
        End If

        cboActivationType.DisplayMember = "Display"
        cboActivationType.ValueMember = "Value"
        cboActivationType.DataSource = dataTable

        ' A single choice is fixed, so the combo is disabled; SelectedIndex 0 still selects that
        ' one row.
        If cboActivationType.Items.Count <= 1 Then
            cboActivationType.Enabled = False
        End If

        cboActivationType.SelectedIndex = 0

    End Sub

#End Region

#Region "ActivationClient Event Handlers"

    ''' <summary>
    ''' Adds one log row whose icon key comes from the message type and whose Tag keeps the type, so
    ''' the download handler can recognise its own progress row. The LicenseExceeded type also sets
    ''' the flag read at session end, ActivationComplete rows are bolded, and types not listed get
    ''' no icon.
    ''' </summary>
    Private Sub AddDetailItem(ByVal Type As DetailMessageType, ByVal Message As String)

        Dim li As New ListViewItem(Message)

        Select Case Type
            Case DetailMessageType.ConnectingToService
                li.ImageKey = "plug.png"
            Case DetailMessageType.DisconnectedFromService
                li.ImageKey = "plug_delete.png"
            Case DetailMessageType.Error
                li.ImageKey = "error.png"
            Case DetailMessageType.Information
                li.ImageKey = "information.png"
            Case DetailMessageType.ReceivingFile
                li.ImageKey = "download.png"
            Case DetailMessageType.SendingFile
                li.ImageKey = "outbox_out.png"
            Case DetailMessageType.Pausing
                li.ImageKey = "media_pause.png"
            Case DetailMessageType.Success
                li.ImageKey = "check.png"
            Case DetailMessageType.LicenseExceeded
                li.ImageKey = "certificate_warning.png"
                _LicenseExceeded = True
            Case DetailMessageType.Downloading
                li.ImageKey = "earth_connection.png"
            Case DetailMessageType.LicenseReceived
                li.ImageKey = "certificate_information.png"
            Case DetailMessageType.LicenseActivated
                li.ImageKey = "certificate_ok.png"
            Case DetailMessageType.LicenseDeactivated
                li.ImageKey = "certificate_error.png"
            Case DetailMessageType.LicenseDeprovisioned
                li.ImageKey = "certificate_refresh.png"
            Case DetailMessageType.ActivationComplete
                li.ImageKey = "devenv_16.png"
                li.Font = New Font(li.Font, FontStyle.Bold)

        End Select

        li.Tag = Type

        lvDetail.Items.Add(li)
        ' Scrolls so the newest row stays visible.
        lvDetail.EnsureVisible(lvDetail.Items.Count - 1)

    End Sub

    ''' <summary>
    ''' Reads the action from the combo, which Next disabled but left unchanged for the session, to
    ''' choose the success text. The event argument is then displayed as the new license.
    ''' </summary>
    Private Sub MainActivationClient_LicenseFileRegistered(ByVal e As Object) Handles MainActivationClient.LicenseFileRegistered

        If CInt(cboActivationType.SelectedValue) = ActivationType.Activate Then
            AddDetailItem(DetailMessageType.Success, "Congratulations, your activation completed successfully!")
            AddDetailItem(DetailMessageType.ActivationComplete, "Visual Studio must be restarted for activation to take full affect!")
        Else
            AddDetailItem(DetailMessageType.Success, "Deactivation Completed Successfully!")
        End If

        _ActivationCompleted = True

        PopulateLicenseDetail(e)

    End Sub

    Private Sub MainActivationClient_FileReceived(ByVal e As MicroFour.StrataFrame.Extensibility.FileTransmissionEventArg) _
        Handles MainActivationClient.FileReceived

        AddDetailItem(DetailMessageType.Information, "Download Complete!")
        lvDetail.EnsureVisible(lvDetail.Items.Count - 1)

    End Sub

    ''' <summary>
    ''' Shows progress as bytes sent over file size as a percentage; for example, 512 of 2048 gives
    ''' 25%. While the last row is a ReceivingFile row, later events overwrite its text, so the log
    ''' keeps one progress line instead of one per chunk.
    ''' </summary>
    Private Sub MainActivationClient_ReceivingFile(ByVal e As MicroFour.StrataFrame.Extensibility.FileTransmissionEventArg) _
        Handles MainActivationClient.ReceivingFile


        Dim li As New ListViewItem("Downloading...")
        li.ImageKey = "download.png"
        li.Tag = DetailMessageType.ReceivingFile
        li.Text = "Downloading..." & CInt((e.SizeTransmitted / e.FileSize) * 100).ToString & "%"

        If lvDetail.Items(lvDetail.Items.Count - 1).Tag = DetailMessageType.ReceivingFile Then
            lvDetail.Items(lvDetail.Items.Count - 1).Text = li.Text
        Else
            lvDetail.Items.Add(li)
        End If

        lvDetail.EnsureVisible(lvDetail.Items.Count - 1)

    End Sub

    ''' <summary>
    ''' If nothing completed and the limit was not hit, the user may retry. In that case Next is
    ''' re-enabled, and the action combo is re-enabled only when it has more than one choice,
    ''' matching LoadActivationTypeCombo. Otherwise Next and the action choice are hidden and Cancel
    ''' becomes Close; Cancel is enabled in both cases.
    ''' </summary>
    Private Sub MainActivationClient_SessionEnded() Handles MainActivationClient.SessionEnded

        If _ActivationCompleted = False AndAlso _LicenseExceeded = False Then
            cmdNext.Enabled = True
            If cboActivationType.Items.Count > 1 Then
                cboActivationType.Enabled = True
            End If
        Else
            cmdCancel.Text = "Close"
            cmdNext.Visible = False
            cboActivationType.Visible = False
        End If

        cmdCancel.Enabled = True


    End Sub

    Private Sub MainActivationClient_DetailMessage(ByVal e As MicroFour.StrataFrame.Extensibility.DetailMessageEventArg) _
        Handles MainActivationClient.DetailMessage

        AddDetailItem(e.MessageType, e.Message)

    End Sub

#End Region

#Region "Control Event Handlers"

    ''' <summary>
    ''' Clears the previous log and locks the inputs until SessionEnded re-enables them; the
    ''' selected action value and adapter address are passed to the client.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        lvDetail.Items.Clear()
        cmdNext.Enabled = False
        cboActivationType.Enabled = False

        Me.MainActivationClient.Connect(cboActivationType.SelectedValue, cboNetwork.SelectedValue)

    End Sub

    ''' <summary>
    ''' End terminates the whole application at once rather than only closing this form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        End

    End Sub

    ''' <summary>
    ''' Replaces the license assembly in the global assembly cache with the given file, then
    ''' displays the license it contains and marks activation as completed.
    ''' </summary>
    Private Sub InstallLicenseFile(ByVal FileName As String)

        'Create a new InstallReference
        Dim irefs As InstallReference = New InstallReference(InstallReferenceGuid.OpaqueGuid, "StrataFrame License", "StrataFrame License")

        'Disable the Cancel button
        cmdCancel.Enabled = False

        'Uninstall the license assembly from the GAC
        AssemblyCache.UninstallAssembly("MicroFour StrataFrame License", irefs, AssemblyCacheUninstallDisposition.Uninstalled)

        'Open the target file and read its bytes into a byte() array: assemblyStream
        Dim fstream As FileStream = New FileStream(FileName, FileMode.Open, FileAccess.Read)
        ' VB array bounds are upper indexes, so Length minus one gives exactly Length bytes.
        Dim assemblyStream(fstream.Length - 1) As Byte
        fstream.Read(assemblyStream, 0, fstream.Length)
        fstream.Close()

        '  Load the bytes of the assembly and create an instance of its license class.
        Dim LicenseAsm As [Assembly] = [Assembly].Load(assemblyStream)
        ' Looks up the license type by full name, ignoring case and without throwing; the instance
        ' is then read by PopulateLicenseDetail through late binding.
        Dim objLicense As Object = Activator.CreateInstance(LicenseAsm.GetType("MicroFour.StrataFrame.Licensing.StrataLicense", False, True))

        ' Uses the same install reference as the uninstall step above, with Force so the new file
        ' is committed.
        AssemblyCache.InstallAssembly(FileName, irefs, AssemblyCommitFlags.Force)

        'Delete the license file
        If System.IO.File.Exists(FileName) Then System.IO.File.Delete(FileName)
        ' Removes the containing folder as well; Directory.Delete without the recursive flag
        ' succeeds only on an empty folder.
        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FileName)) Then System.IO.Directory.Delete(System.IO.Path.GetDirectoryName(FileName))

        'Show success
        _ActivationCompleted = True
        PopulateLicenseDetail(objLicense)


    End Sub

    Private Sub lnkManual_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkManual.LinkClicked

        GenerateAndSendRequestEmail()

    End Sub

    ''' <summary>
    ''' Builds an HTML table with the installed license's serial number and company, the selected
    ''' adapter address, the machine name and the current time, then tries to send it by SMTP. If
    ''' sending throws, the user is told and offered a save dialog that writes the same HTML to
    ''' disk.
    ''' </summary>
    Private Sub GenerateAndSendRequestEmail()

        Dim Template As New StringBuilder(2048)
        Dim lic As New StrataLicense
        Dim Message As String = ""

        ' The outer table frames a green header row, and the inner table holds one row per detail
        ' from CreateEmailDetailRow.
        Template.Append("<html><body><table cellpadding='2' cellspacing='0' width='100%' style='font-family: Verdana, Arial; font-size: 9pt; border: solid 1px #1c314c'>")
        Template.Append("<tr><td style='background-color: #005a00; color: #ffffff'>")
        Template.Append("<strong>Manual Activation Request</strong></td></tr><tr><td>")
        Template.Append("<table cellpadding='2' cellspacing='0' width='100%' style='font-family: Verdana, Arial; font-size: 9pt;'>")
        Template.Append(CreateEmailDetailRow("Serial Number:", lic.SerialNumber))
        Template.Append(CreateEmailDetailRow("Registered Company:", lic.RegisteredCompany))
        Template.Append(CreateEmailDetailRow("MAC Address:", cboNetwork.SelectedValue))
        Template.Append(CreateEmailDetailRow("Computer Name:", My.Computer.Name))
        Template.Append(CreateEmailDetailRow("Time Stamp:", Date.Now.ToLongDateString & " at " _
        & Date.Now.ToShortTimeString))
        Template.Append("</table></td></tr></table></body></html>")

        Dim msg As New System.Net.Mail.MailMessage( _
        New System.Net.Mail.MailAddress("administrator@vendor.example", _
        "StrataFrame.NET"), _
        New System.Net.Mail.MailAddress("sales@vendor.example"))

        With msg
            .Subject = "Manual License Activation Request"
            .Body = Template.ToString
            .IsBodyHtml = True
        End With

        Dim client As New System.Net.Mail.SmtpClient("mail.vendor.example")

        Try

            client.Send(msg)
            Message = "The request has been successfully sent.  Your request will be " _
            & "processed as quickly as possible.  It is our goal to give a very " _
            & "quick response to your request and we generally fullfil these requests " _
            & "within less than an hour, but please allow 24 hours for a response.  Thank " _
            & "you for your patience and we will be in touch soon."

            MessageForm.ShowMessage("License Request Submitted", Message, "", MessageFunction.OK, MessagingIcon.Information, MessagingSounds.Information)

        Catch ex As Exception

            Message = "The email could not be programmatically sent.  Once you have " _
            & "read this message, click OK and then please save the request to disk and " _
            & "manually send the document as an attachment to support@vendor.example .  We " _
            & "appologize for any inconvenience this may have caused you."

            MessageForm.ShowMessage("Request Not Sent", Message, "", MessageFunction.OK, _
            MessagingIcon.Error, MessagingSounds.Error)

            ' Only an OK result writes the file; cancelling the dialog leaves nothing saved.
            If SaveLicenseRequest.ShowDialog() = Windows.Forms.DialogResult.OK Then
                File.WriteAllText(SaveLicenseRequest.FileName, Template.ToString)
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Returns one table row with the title in a shaded, right-aligned cell and the value beside
    ''' it; both strings are inserted as given.
    ''' </summary>
    Private Function CreateEmailDetailRow(ByVal Title As String, ByVal Value As String) As String

        Dim tmp As New StringBuilder(1024)

        tmp.Append("<tr><td style='background-color: #66d566; color: #005a00; " _
        & "text-align: right; vertical-align: top; width: 150px;'><strong>")
        tmp.Append(Title)
        tmp.Append("</strong></td><td style='text-align: left'>")
        tmp.Append(Value)
        tmp.Append("</td></tr>")

        Return tmp.ToString

    End Function

#End Region

End Class
