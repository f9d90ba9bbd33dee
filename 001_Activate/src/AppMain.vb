' Starts the program by subscribing handlers to StrataFrameApplication events and then handing
' control to RunApplication, which raises them; the handlers register ActivateMain in the form
' list and switch off showing the gateway after the main form closes.
Imports System.Windows.Forms
Imports MicroFour.StrataFrame.Application

Public NotInheritable Class AppMain

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()

        ' These subscriptions must come before RunApplication, because events raised before a
        ' handler is attached would go unanswered.
        AddHandler StrataFrameApplication.ShowGateway, AddressOf ShowGateway
        AddHandler StrataFrameApplication.InitializingApplication, AddressOf InitApplication
        AddHandler StrataFrameApplication.UnhandledExceptionFound, AddressOf UnhandledExceptionFound
        AddHandler StrataFrameApplication.ShowLoginAndInitializeForm, AddressOf ShowLoginAndInitMainForm

        StrataFrameApplication.RunApplication()

        End
    End Sub

    Private Shared Sub GetConnectionString()

    End Sub

    Private Shared Sub ShowGateway(ByVal e As ShowGatewayEventArgs)
        e.ShowGatewayAfterMainFormClose = False
    End Sub

    Private Shared Sub ShowLoginAndInitMainForm(ByVal e As ShowLoginAndInitFormEventArgs)

    End Sub

    Private Shared Sub InitApplication(ByVal e As InitializingApplicationEventArgs)
        e.Forms.Add(GetType(ActivateMain))
    End Sub

    Private Shared Sub UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)

    End Sub
End Class
