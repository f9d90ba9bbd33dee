''' <summary>
''' Wizard form; MessageItems is its primary business object.
''' </summary>
Public Class CopyMissingKeysDialog

#Region "Private Fields"

    Private _FromLanguage As Integer
    Private _ProjectPk As Integer
    Private _ToLanguage As Integer

#End Region

#Region "Public Constructors"

    ''' <summary>
    ''' InitializeComponent creates every control, so it must run first.
    ''' </summary>
    Public Sub New(projectPk As Integer, fromLanguage As Integer, toLanguage As Integer)

        ' This call is required by the Windows Form Designer.
        Call InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Private Methods"

    Private Sub LoadMissingKeys()

    End Sub

#End Region

End Class
