''' <summary>
''' The message items of a translation package (.TPE, as TranslationExportPackage writes it): the
''' MessageItems.xml rows with their msg_new_title, msg_new_text and msg_new_complete, and the
''' translation project they were exported for (MessageTranslationProject.xml).
''' </summary>
Public Class MessageItemsForTranslationsBO
    Inherits MessageItemsBO

    Private Const ItemsEntry As String = "MessageItems.xml"
    Private Const ProjectEntry As String = "MessageTranslationProject.xml"
    Private _PackageFile As String = ""
    Private _TranslationProject As DataTable

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New(Container)
    End Sub

    ''' <summary>
    ''' The package file; setting it reads the package's items into this object.
    ''' </summary>
    Public Property PackageFile() As String
        Get
            Return _PackageFile
        End Get
        Set(ByVal Value As String)
            Dim folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
            Dim items As New DataTable
            Dim package As New MicroFour.StrataFrame.IO.Compression.PackageFile(Value)
            Try
                package.ExtractFiles(folder)
            Finally
                package.Close()
            End Try
            items.ReadXml(System.IO.Path.Combine(folder, ItemsEntry))
            _TranslationProject = New DataTable
            _TranslationProject.ReadXml(System.IO.Path.Combine(folder, ProjectEntry))
            System.IO.Directory.Delete(folder, True)
            _PackageFile = Value
            Me.CurrentDataTable = items
        End Set
    End Property

    ''' <summary>
    ''' The translation project row of the package, with its return e-mail settings.
    ''' </summary>
    Public ReadOnly Property TranslationProject() As DataTable
        Get
            Return _TranslationProject
        End Get
    End Property

    ''' <summary>
    ''' The language the package is translated into (the project's mtp_tocodepage).
    ''' </summary>
    Public ReadOnly Property LanguageToLocaleID() As Integer
        Get
            Return CInt(_TranslationProject.Rows(0)("mtp_tocodepage"))
        End Get
    End Property

    Public Property msg_new_title() As String
        Get
            Return CType(CurrentRow("msg_new_title"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("msg_new_title") = Value
        End Set
    End Property

    Public Property msg_new_text() As String
        Get
            Return CType(CurrentRow("msg_new_text"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("msg_new_text") = Value
        End Set
    End Property

    Public Property msg_new_complete() As Boolean
        Get
            Return CType(CurrentRow("msg_new_complete"), Boolean)
        End Get
        Set(ByVal Value As Boolean)
            CurrentRow("msg_new_complete") = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the items, as they are now, and the translation project back into the package.
    ''' </summary>
    Public Sub SavePackage()
        Dim folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        System.IO.Directory.CreateDirectory(folder)
        CurrentDataTable.AcceptChanges()
        CurrentDataTable.WriteXml(System.IO.Path.Combine(folder, ItemsEntry), XmlWriteMode.WriteSchema, True)
        _TranslationProject.WriteXml(System.IO.Path.Combine(folder, ProjectEntry), XmlWriteMode.WriteSchema, True)
        Dim package As New MicroFour.StrataFrame.IO.Compression.PackageFile(_PackageFile, True, True, "Translations")
        package.AddFile(System.IO.Path.Combine(folder, ProjectEntry))
        package.AddFile(System.IO.Path.Combine(folder, ItemsEntry))
        package.Close()
        System.IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Lets the package go: the items are cleared and the file is no longer held.
    ''' </summary>
    Public Sub ClosePackage()
        Me.CurrentDataTable.Clear()
        _PackageFile = ""
    End Sub

End Class
