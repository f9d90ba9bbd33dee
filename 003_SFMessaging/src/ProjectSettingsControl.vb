Option Strict On
Option Explicit On
Option Infer On


Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Messaging

Public Class ProjectSettingsControl
    Inherits UserControl

#Region "   ...     Variables  ...   "

    ' Properties
    Public Property IsRepository() As Boolean
        Get
            Return _IsRepository
        End Get
        Set(ByVal Value As Boolean)
            ' Set the value
            _IsRepository = Value
            ' Disable the info group if repository
            grpInfo.Enabled = Not _IsRepository
        End Set
    End Property
    ''' <summary>
    ''' Setting it to True disables the General group.
    ''' </summary>
    Private _IsRepository As Boolean = False

#End Region


#Region "   ...     Methods and Functions   ...   "

    ' Construction
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Load the images
        LoadImages()

    End Sub

    ' Public functions and methods
    Public Sub RequeryList()

        ' Requery the list view
        lstLanguages.Requery()

    End Sub

#End Region


#Region "   ...     Events  ...   "

    ' Control Events
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        ' Show the dialog
        If fldOutputPath.ShowDialog = DialogResult.OK Then
            ' Set the output path
            txtOutputPath.Text = fldOutputPath.SelectedPath.Trim
        End If

    End Sub

    ''' <summary>
    ''' The sort is only needed while the list copies rows, so it is cleared here and does not stay
    ''' on MessageLanguages.
    ''' </summary>
    Private Sub lstLanguages_AfterRequery() Handles lstLanguages.AfterRequery

        ' Reset the sort
        MessageLanguages.Sort = ""

    End Sub

    ''' <summary>
    ''' On Cancel the dialog's changes are rolled back and the list is not requeried. Any other
    ''' result requeries it.
    ''' </summary>
    Private Sub lstLanguages_ChildFormResults(ByVal sender As Object, ByVal e As ListViewChildFormResultsEventArgs) Handles lstLanguages.ChildFormResults

        ' Did we get a good response?
        If e.Results = DialogResult.Cancel Then

            ' No, reset to the prior snapshotted state
            MessageLanguages.RestoreCurrentDataTableSnapshot(False)

        Else

            ' Yes, requery the list
            e.Requery = True

        End If

    End Sub

    ''' <summary>
    ''' The sort must be set before the population method runs, because it copies the rows through
    ''' the default view. The two parameters fill the CopyDataFrom call set in the designer: the
    ''' source object, then the copy type.
    ''' </summary>
    Private Sub lstLanguages_ListPopulating(ByVal e As ListPopulatingEventArgs) Handles lstLanguages.ListPopulating

        ' Set the sort
        MessageLanguages.Sort = "lng_isolanguage, lng_baselanguage desc"

        ' Set the information for the call
        e.Parameters(0).Value = MessageLanguages
        e.Parameters(1).Value = BusinessCloneDataType.ClearAndFillFromDefaultView

    End Sub

    Private Sub lstLanguages_RowPopulating(ByVal e As RowPopulatingEventArgs) Handles lstLanguages.RowPopulating

        ' Create a strongly typed variable that refers to the business object
        Dim bsoLanguage As MessageLanguagesBO = DirectCast(e.BusinessObject, MessageLanguagesBO)

        ' Base languages use the code page plus "D" as their image key, so code page 1033 caches
        ' "1033" and "1033D" as separate flags. Each key is added only once.
        If bsoLanguage.lng_baselanguage = True Then
            ' Does the default language image exist?
            If imgList.Images.ContainsKey(bsoLanguage.lng_codepage.ToString + "D") = False Then

                ' No, add it to the list
                imgList.Images.Add(bsoLanguage.lng_codepage.ToString + "D", Basics.GetFlagIconByLocaleId(bsoLanguage.lng_codepage, True))

            End If

            ' Set the image as the current code page name
            e.ImageKey = bsoLanguage.lng_codepage.ToString() + "D"
        Else
            ' Does the image state exist?
            If imgList.Images.ContainsKey(bsoLanguage.lng_codepage.ToString()) = False Then

                ' No, add it to the list
                imgList.Images.Add(bsoLanguage.lng_codepage.ToString(), Basics.GetFlagIconByLocaleId(bsoLanguage.lng_codepage, False))

            End If

            ' Set the image as the current code page name
            e.ImageKey = bsoLanguage.lng_codepage.ToString()
        End If

        ' Set the display with specific information
        e.Values.ItemByColumnIndex(1).DisplayValue = CStr(MessagingBasics.GetSpecificLanguages(New Int32() {bsoLanguage.lng_codepage}).Rows(0)("lng_display"))

        ' Dereference the object
        bsoLanguage = Nothing

    End Sub
#End Region

#Region "   ...     Misc    ...     "

    ''' <summary>
    ''' These named keys cannot clash with the numeric code-page keys added per row.
    ''' </summary>
    Private Sub LoadImages()

        ' Add the images for the different file types
        imgList.Images.Add("Rtf", My.Resources.Rtf_16)
        imgList.Images.Add("Text", My.Resources.Text_16)
        imgList.Images.Add("Language", My.Resources.Language_16)
        imgList.Images.Add("LanguageDefault", My.Resources.Language_Def_16)
        imgList.Images.Add("MessageFolder", My.Resources.Message_16)
        imgList.Images.Add("TextFolder", My.Resources.Text_Folder_16)
        imgList.Images.Add("Category", My.Resources.Folder_16)
        imgList.Images.Add("Settings", My.Resources.Settings_16)

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)

        ' Call the base event
        MyBase.OnLoad(e)

        ' Set the parent for the languages
        lstLanguages.BusinessObject = MessageLanguages
        ' The list is rebound here from MessageProjects to MessageLanguages, after the base load.
        MessageLanguages.ParentBusinessObject = MessageProjects

    End Sub

#End Region

End Class
