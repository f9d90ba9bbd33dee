Imports MicroFour.StrataFrame.Application
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.Messaging.InfoBox
Imports MicroFour.Licensing

Public Class AppMain

    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        ' These handlers are attached before RunApplication so that they are in place when it
        ' starts the application.
        AddHandler StrataFrameApplication.InitializingApplication, AddressOf InitApplication
        AddHandler StrataFrameApplication.SetDataSources, AddressOf SetDataSources
        AddHandler StrataFrameApplication.ShowGateway, AddressOf ShowGateway
        ' The license path is also set before RunApplication, for the same reason.
        LicenseInfo.LicenseAssemblyPath = LicenseInfo.GetStrataFrameLicensePath
        StrataFrameApplication.RunApplication()
        End
    End Sub

    Private Shared Sub SetDataSources()
        'configure connections
        ConnectionManager.ApplicationKey = "StrataFrameDataStore"
        ConnectionManager.ApplicationDefaultTitle = "StrataFrame Data Store"
        ConnectionManager.ApplicationDefaultDescription = "This application connection is used by all StrataFrame design-time components."
        'add our required connection strings for this app
        ConnectionManager.AddRequiredDataSourceItem("", "SQL Connection", DataSourceTypeOptions.SqlDataSource, "StrataFrame", "This connection is used by all design-time components and houses the business object mappings, meta-data, messaging, and localization data.")
        'show all the user an option to select the connection and configure it before loading the main screen
        ConnectionManager.SetConnections()
    End Sub

    Private Shared Sub ShowGateway(ByVal e As ShowGatewayEventArgs)
        ' With False, the gateway does not reopen after the main form closes, so closing the main
        ' form ends the application.
        e.ShowGatewayAfterMainFormClose = False
    End Sub

    '''<summary>
    ''' Event to configure initial settings of the application.
    ''' </summary>
    ''' <param name="e">Events specifying arguments indicating initial settings of the application.</param>
    Private Shared Sub InitApplication(ByVal e As InitializingApplicationEventArgs)
        'position the dialogs on the bottom right
        ErrorBoxSettings.CardinalPosition = MessagingCardinalPosition.BottomRight
        TipBoxSettings.CardinalPosition = MessagingCardinalPosition.BottomRight
        AlertBoxSettings.CardinalPosition = MessagingCardinalPosition.BottomRight
        NotifyBoxSettings.CardinalPosition = MessagingCardinalPosition.BottomRight
        WarningBoxSettings.CardinalPosition = MessagingCardinalPosition.BottomRight
        ' Only error boxes get this effect; the other boxes keep their default.
        ErrorBoxSettings.SpecialEffect = InfoBoxSpecialEffect.Disappear
        'add our gateway form type
        e.Forms.Add(GetType(MessageMain))
    End Sub

End Class
