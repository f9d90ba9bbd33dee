Imports System.Windows.Forms
Imports System.Net.NetworkInformation
Imports Activate

''' <summary>The jobs of Activate, through ActivateMain as AppMain opens it.</summary>
Public Class ActivateTests

    Private Shared Function Detail(ByVal form As Form, ByVal name As String) As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem
        Return Find(Of MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow)(form, "LicenseDetail").Items(name)
    End Function

    <Fact>
    Public Sub OpensWithNothingActivatedTheAdaptersAndOnlyActivateOffered()
        OnUiThread(Sub()
                       Dim form As New ActivateMain()
                       form.Show()
                       Assert.Equal("No", Detail(form, "Activated").Value)
                       Assert.Equal(Color.DarkRed, Detail(form, "Activated").ValueColor)
                       Assert.StartsWith("Expired on ", Detail(form, "LicenseType").Value)
                       Assert.True(Detail(form, "LicenseType").ValueBold)
                       ' Counts the adapters the form should offer: each interface that is not
                       ' loopback and whose physical address has at least one nonzero byte. An
                       ' empty address fails Any as well, so a machine with lo, eth0 and a tunnel
                       ' with no address gives 1.
                       Dim adapters = NetworkInterface.GetAllNetworkInterfaces().Count(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso n.GetPhysicalAddress().GetAddressBytes().Any(Function(b) b <> 0))
                       Dim network = Find(Of ComboBox)(form, "cboNetwork")
                       Assert.Equal(adapters, network.Items.Count)
                       Assert.True(network.Enabled)
                       ' The activation choice shows its single entry, "Activate one or more
                       ' components", and stays disabled until something else enables it.
                       Dim activation = Find(Of ComboBox)(form, "cboActivationType")
                       Assert.Equal(1, activation.Items.Count)
                       Assert.Equal("Activate one or more components", activation.Text)
                       Assert.False(activation.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub StartLogsTheRefusedSessionAndEnablesStartAgain()
        OnUiThread(Sub()
                       Dim form As New ActivateMain()
                       form.Show()
                       Dim start = Find(Of Button)(form, "cmdNext")
                       start.PerformClick()
                       ' Start is disabled as soon as it is clicked and is enabled again only when
                       ' the session ends, so waiting for it marks the end of the run.
                       Assert.False(start.Enabled)
                       WaitUntil(Function() start.Enabled)
                       Dim log = Find(Of ListView)(form, "lvDetail").Items.Cast(Of ListViewItem)()
                       ' The refused session leaves exactly three log rows, in this order:
                       ' connect, error, disconnect. The error row's text must name the adapter
                       ' value selected in cboNetwork.
                       Assert.Equal({"plug.png", "error.png", "plug_delete.png"}, log.Select(Function(i) i.ImageKey).ToArray())
                       Assert.Contains(CStr(Find(Of ComboBox)(form, "cboNetwork").SelectedValue), log(1).Text)
                       Assert.Equal("Cancel", Find(Of Button)(form, "cmdCancel").Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ManualRequestShowsTheErrorThenSavesTheRequestAsHtml()
        Dim file = Path.Combine(NewFolder(), "License_Request.html")
        OnUiThread(Sub()
                       Dim form As New ActivateMain()
                       form.Show()
                       ' Both handlers are registered before the link is clicked, and the inner
                       ' one is registered only once the error box appears. The save dialog is
                       ' therefore expected after "Request Not Sent", and OK is clicked to let it
                       ' open.
                       WhenWindowOpens("Request Not Sent", Sub(box)
                                                               WhenWindowOpens("Manual License Activation", Sub(dialog)
                                                                                                               ' The file name box is found by its default text
                                                                                                               ' "License_Request.html" and given the full path in
                                                                                                               ' the new folder.
                                                                                                               Descendants(dialog).OfType(Of ComboBox)().First(Function(c) c.Text = "License_Request.html").Text = file
                                                                                                               Click(dialog, "Save")
                                                                                                           End Sub)
                                                               Click(box, "OK")
                                                           End Sub)
                       Dim link = Find(Of LinkLabel)(form, "lnkManual")
                       ' LinkLabel has no public way to click a link, so its protected
                       ' OnLinkClicked is invoked through reflection with the first link.
                       GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                   End Sub)
        ' Reads the file only after OnUiThread returns, when the dialog has saved it.
        Dim html = IO.File.ReadAllText(file)
        Assert.StartsWith("<html><body>", html)
        Assert.Contains("<strong>Manual Activation Request</strong>", html)
        Assert.Contains("<strong>Computer Name:</strong></td><td style='text-align: left'>" & Environment.MachineName, html)
    End Sub

    <Fact>
    Public Sub CancelEndsTheProgram()
        ' CodeBase is a file URI; LocalPath turns it into a path that mono can open.
        Dim exe = New Uri(GetType(ActivateMain).Assembly.CodeBase).LocalPath
        Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            ' After six seconds the program must still be running, which shows it waits for input
            ' rather than ending by itself.
            Thread.Sleep(6000)
            Assert.False(program.HasExited)
            ' Sends Tab then Space to the focused window. The program is then expected to exit
            ' within 15 seconds with exit code 0.
            Process.Start("xdotool", "key Tab space").WaitForExit()
            Assert.True(program.WaitForExit(15000))
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

End Class
