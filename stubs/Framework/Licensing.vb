' Stand-in for the application framework's licensing, activation and machine helpers
' (MicroFour.StrataFrame.Licensing, MicroFour.Licensing, MicroFour.StrataFrame.Extensibility,
' MicroFour.StrataFrame.Win32.Fusion, MicroFour.StrataFrame.Tools). No licence is installed on
' this machine and none is made: nothing here reports a licence as valid, and the stand-in of the
' vendor's activation service always refuses.
Imports System.Net.NetworkInformation

Namespace MicroFour.StrataFrame.Licensing

    ''' <summary>The installed licence. None is installed, so every component reads as not activated.</summary>
    Public Class StrataLicense
        Public ReadOnly Property IsFrameworkActivated As Boolean
        Public ReadOnly Property IsDeploymentToolkitActivated As Boolean
        Public ReadOnly Property SerialNumber As String = ""
        Public ReadOnly Property RegisteredCompany As String = ""
        Public ReadOnly Property RegisteredName As String = ""
        Public ReadOnly Property Key As String = ""
        Public ReadOnly Property ExpirationDate As Date
        Public ReadOnly Property RegistrationDate As Date
    End Class

    Public NotInheritable Class LicenseAuthentication

        Private Sub New()
        End Sub

        ''' <summary>
        ''' A key is valid only when the vendor signed it for this machine; the stand-in has no
        ''' way to verify a vendor signature, so it holds no key valid.
        ''' </summary>
        Public Shared Function IsLicenseKeyValid(ByVal license As Object) As Boolean
            Return False
        End Function

        ''' <summary>The hexadecimal SHA-256 hash of a network address string.</summary>
        Public Shared Function HashKey(ByVal macAddress As String) As String
            Using sha = System.Security.Cryptography.SHA256.Create()
                Return BitConverter.ToString(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(macAddress))).Replace("-", "")
            End Using
        End Function

    End Class

End Namespace

Namespace MicroFour.Licensing

    Public NotInheritable Class LicenseInfo

        Private Sub New()
        End Sub

        ''' <summary>Where the program looks for the framework's licence assembly.</summary>
        Public Shared Property LicenseAssemblyPath As String = ""

        Public Shared ReadOnly Property GetStrataFrameLicensePath As String
            Get
                Return System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(LicenseInfo).Assembly.Location), "MicroFour StrataFrame License.dll")
            End Get
        End Property

    End Class

End Namespace

Namespace MicroFour.StrataFrame.Extensibility

    Public Enum ActivationType
        Activate = 1
        Deactivate = 2
    End Enum

    Public Enum DetailMessageType
        ConnectingToService
        DisconnectedFromService
        [Error]
        Information
        ReceivingFile
        SendingFile
        Pausing
        Success
        LicenseExceeded
        Downloading
        LicenseReceived
        LicenseActivated
        LicenseDeactivated
        LicenseDeprovisioned
        ActivationComplete
    End Enum

    Public Class DetailMessageEventArg
        Inherits EventArgs
        Public Property MessageType As DetailMessageType
        Public Property Message As String
    End Class

    Public Class FileTransmissionEventArg
        Inherits EventArgs
        Public Property SizeTransmitted As Long
        Public Property FileSize As Long
    End Class

    ''' <summary>
    ''' Plain stand-in for the client of the vendor's activation service, which can't be reached
    ''' from here: every session connects, is refused, disconnects and ends, and no licence file is
    ''' ever received or registered.
    ''' </summary>
    Public Class ActivationClient
        Inherits System.ComponentModel.Component

        Public Event DetailMessage(ByVal e As DetailMessageEventArg)
        Public Event ReceivingFile(ByVal e As FileTransmissionEventArg)
        Public Event FileReceived(ByVal e As FileTransmissionEventArg)
        Public Event LicenseFileRegistered(ByVal e As Object)
        Public Event SessionEnded()

        Public Property SynchronizingObject As System.ComponentModel.ISynchronizeInvoke

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Starts a session in the background; its events reach the form on its own thread.</summary>
        Public Sub Connect(ByVal activation As Object, ByVal macAddress As Object)
            Dim action = If(CInt(activation) = ActivationType.Deactivate, "deactivation", "activation")
            System.Threading.ThreadPool.QueueUserWorkItem(
                Sub()
                    Post(Sub() RaiseEvent DetailMessage(New DetailMessageEventArg With {.MessageType = DetailMessageType.ConnectingToService, .Message = "Connecting to the activation service..."}))
                    Post(Sub() RaiseEvent DetailMessage(New DetailMessageEventArg With {.MessageType = DetailMessageType.Error, .Message = "The activation service refused the " & action & " request for adapter " & CStr(macAddress) & "."}))
                    Post(Sub() RaiseEvent DetailMessage(New DetailMessageEventArg With {.MessageType = DetailMessageType.DisconnectedFromService, .Message = "Disconnected from the activation service."}))
                    Post(Sub() RaiseEvent SessionEnded())
                End Sub)
        End Sub

        Private Sub Post(ByVal raise As Action)
            If SynchronizingObject IsNot Nothing AndAlso SynchronizingObject.InvokeRequired Then
                SynchronizingObject.Invoke(raise, Nothing)
            Else
                raise()
            End If
        End Sub

    End Class

End Namespace

Namespace MicroFour.StrataFrame.Win32.Fusion

    Public Enum AssemblyCacheUninstallDisposition
        Unknown
        Uninstalled
    End Enum

    Public Enum AssemblyCommitFlags
        Force
    End Enum

    Public NotInheritable Class InstallReferenceGuid
        Private Sub New()
        End Sub
        Public Shared ReadOnly OpaqueGuid As New Guid("2ec93463-b0c3-45e1-8364-327e96aea856")
    End Class

    Public Class InstallReference
        Public Sub New(ByVal scheme As Guid, ByVal identifier As String, ByVal description As String)
        End Sub
    End Class

    ''' <summary>Plain stand-in: there is no global assembly cache here to install a licence into.</summary>
    Public NotInheritable Class AssemblyCache

        Private Sub New()
        End Sub

        Public Shared Sub UninstallAssembly(ByVal name As String, ByVal reference As InstallReference, ByRef disposition As AssemblyCacheUninstallDisposition)
            disposition = AssemblyCacheUninstallDisposition.Unknown
        End Sub

        Public Shared Sub InstallAssembly(ByVal path As String, ByVal reference As InstallReference, ByVal flags As AssemblyCommitFlags)
            Throw New PlatformNotSupportedException("There is no global assembly cache to install " & path & " into.")
        End Sub

    End Class

End Namespace

Namespace MicroFour.StrataFrame.Tools

    Public NotInheritable Class Common

        Private Sub New()
        End Sub

        ''' <summary>True for an adapter with a physical address (not the loopback or a tunnel).</summary>
        Public Shared Function IsValidInterfaceType(ByVal nic As NetworkInterface) As Boolean
            If nic.NetworkInterfaceType = NetworkInterfaceType.Loopback OrElse nic.NetworkInterfaceType = NetworkInterfaceType.Tunnel Then Return False
            Dim address = nic.GetPhysicalAddress().GetAddressBytes()
            Return address.Length > 0 AndAlso address.Any(Function(b) b <> 0)
        End Function

        ''' <summary>"TextString" becomes "Text String".</summary>
        Public Shared Function SplitAtCaps(ByVal value As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(value, "(?<=[a-z0-9])(?=[A-Z])", " ")
        End Function

    End Class

End Namespace
