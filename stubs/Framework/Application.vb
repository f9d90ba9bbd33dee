' Stand-in for the application framework's program start (MicroFour.StrataFrame.Application):
' raises the start-up events in order, then runs the first form they name as the main form.

Namespace MicroFour.StrataFrame.Application

    Public Class InitializingApplicationEventArgs
        Inherits EventArgs
        Public ReadOnly Property Forms As New List(Of Type)
    End Class

    Public Class ShowGatewayEventArgs
        Inherits EventArgs
        Public Property ShowGatewayAfterMainFormClose As Boolean = True
    End Class

    Public Class ShowLoginAndInitFormEventArgs
        Inherits EventArgs
    End Class

    Public Class UnhandledExceptionFoundEventArgs
        Inherits EventArgs
    End Class

    Public NotInheritable Class StrataFrameApplication

        Private Sub New()
        End Sub

        Public Shared Event SetDataSources()
        Public Shared Event InitializingApplication(ByVal e As InitializingApplicationEventArgs)
        Public Shared Event ShowGateway(ByVal e As ShowGatewayEventArgs)
        Public Shared Event ShowLoginAndInitializeForm(ByVal e As ShowLoginAndInitFormEventArgs)
        Public Shared Event UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)

        Private Shared _MainForm As System.Windows.Forms.Form

        ''' <summary>Creates the main form after the start-up events; RunApplication runs it.</summary>
        Public Shared Function CreateMainForm() As System.Windows.Forms.Form
            RaiseEvent SetDataSources()
            Dim init As New InitializingApplicationEventArgs()
            RaiseEvent InitializingApplication(init)
            RaiseEvent ShowGateway(New ShowGatewayEventArgs())
            RaiseEvent ShowLoginAndInitializeForm(New ShowLoginAndInitFormEventArgs())
            If init.Forms.Count = 0 Then Return Nothing
            _MainForm = CType(Activator.CreateInstance(init.Forms(0)), System.Windows.Forms.Form)
            Return _MainForm
        End Function

        Public Shared Sub RunApplication()
            AddHandler System.Windows.Forms.Application.ThreadException, Sub(sender, e) HandleException(e.Exception)
            Dim form = CreateMainForm()
            If form IsNot Nothing Then System.Windows.Forms.Application.Run(form)
        End Sub

        Private Shared Sub HandleException(ByVal ex As Exception)
            RaiseEvent UnhandledExceptionFound(New UnhandledExceptionFoundEventArgs())
            ShowRedExceptionDialog(ex)
        End Sub

        ''' <summary>Shows an exception in an error window; safe to call from a worker thread.</summary>
        Public Shared Sub ShowRedExceptionDialog(ByVal ex As Exception)
            If _MainForm IsNot Nothing AndAlso _MainForm.IsHandleCreated AndAlso _MainForm.InvokeRequired Then
                _MainForm.Invoke(New Action(Of Exception)(AddressOf ShowRedExceptionDialog), ex)
                Return
            End If
            Messaging.MessageForm.ShowMessage("Unhandled Exception", ex.ToString(), "", Messaging.MessageFunction.OK, Messaging.MessagingIcon.Error, Messaging.MessagingSounds.Error)
        End Sub

    End Class

End Namespace
