' Binds the MessageProjects table to a business object whose typed properties read and write the
' columns of the current row. Shared lookup tables, built once in the shared constructor, describe
' each column's name, type, length and field enum to the base business layer. GetAll loads every
' project ordered by title. Before a save, required-field checks cover title and output path. The
' CheckRulesOnCurrentRow handler adds broken rules when another project already uses the title or
' when the output path is not an existing folder, and the SetDefaultValues handler gives new rows
' a type of 2 and the current local time.
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports MicroFour.StrataFrame
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Extensibility
Imports MicroFour.StrataFrame.Resources
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports System.IO


Public Class MessageProjectsBO
    Inherits BusinessLayer

    ''' <summary>
    ''' PrimaryKeyFields returns this array as is; GetTitleCount excludes the current row by this
    ''' key's value so a row never counts as its own duplicate.
    ''' </summary>
    Private Shared _PrimaryKeyFields() As String = {"prj_pk"}

#Region " Field Security "

    Public Delegate Sub CheckFieldSecurityEventHandler(ByVal e As CheckMessageProjectsBOFieldSecurityEventArgs)
    ''' <summary>
    ''' The event shadows the base one so handlers receive the typed args, which expose
    ''' FieldToCheck, instead of the base args.
    ''' </summary>
    Public Shadows Event CheckFieldSecurity As CheckFieldSecurityEventHandler

    ''' <summary>
    ''' Member order follows the column order used by AllFieldNames, CreateTableSchema and
    ''' _AllFieldsList; CUSTOM_FIELD has no column and appears only in _FieldEnums.
    ''' </summary>
    Public Enum MessageProjectsBOFieldNames
        prj_pk
        prj_title
        prj_type
        prj_outputpath
        prj_includecommon
        prj_created
        CUSTOM_FIELD
    End Enum

    Public Class CheckMessageProjectsBOFieldSecurityEventArgs
        Inherits CheckFieldSecurityEventArgs
        Public Shadows ReadOnly Property FieldToCheck() As MessageProjectsBOFieldNames
            Get
                ' The base Field value is cast to this enum, so a handler can compare against
                ' MessageProjectsBOFieldNames members directly.
                Return CType(MyBase.Field, MessageProjectsBOFieldNames)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Works together with RaiseCheckFieldSecurityEvent: the cast there succeeds only when e is of
    ''' the type reported here.
    ''' </summary>
    Public Overrides Function GetFieldSecurityEventArgsType() As System.Type
        Return GetType(CheckMessageProjectsBOFieldSecurityEventArgs)
    End Function

    Protected Overrides Sub RaiseCheckFieldSecurityEvent(ByVal e As CheckFieldSecurityEventArgs)

        ' CType throws InvalidCastException if e is any other type, so this method and
        ' GetFieldSecurityEventArgsType must change together.
        RaiseEvent CheckFieldSecurity(CType(e, CheckMessageProjectsBOFieldSecurityEventArgs))

    End Sub

#End Region

#Region " UI Property Descriptors "

    ''' <summary>
    ''' Shared by every instance and read only through AreCustomDescriptorsEvaluated, which flips it
    ''' to True on its first read.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    Private Shared _PropertyDescriptors As PropertyDescriptorDictionary
    ''' <summary>
    ''' Every nested field descriptor returns this as ComponentType, so all of them report
    ''' MessageProjectsBO as the component they describe.
    ''' </summary>
    Private Shared _ComponentType As Type = GetType(MessageProjectsBO)

#End Region

#Region " Sub New "

    Public Sub New()
        MyBase.New()
        'This call is required by the Win Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adding to the container before InitializeComponent means the container's own disposal also
    ''' disposes this object.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New()
        'This call is required by the Win Form Designer.
        Container.Add(Me)
        InitializeComponent()
    End Sub

#End Region

#Region " Component Designer Generated Code "

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Only a disposing call releases the components container; the base Dispose runs on both
    ''' paths.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'This method is required by the Win Form Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim prj_title As New MicroFour.StrataFrame.Business.RequiredField
        Dim prj_outputpath As New MicroFour.StrataFrame.Business.RequiredField

        prj_title.FieldName = "prj_title"
        prj_title.FieldType = System.Data.SqlDbType.Text
        prj_outputpath.FieldName = "prj_outputpath"
        prj_outputpath.FieldType = System.Data.SqlDbType.Text
        Me.RequiredFields.AddRange(New MicroFour.StrataFrame.Business.RequiredField() {prj_title, prj_outputpath})

    End Sub

    ''' <summary>
    ''' Hidden from the property grid and from designer serialization; it only passes through to the
    ''' base collection that InitializeComponent fills with prj_title and prj_outputpath.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
            MyBase.RequiredFields = Value
        End Set
    End Property

        <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
            MyBase.ParentRelationship = Value
        End Set
    End Property

#End Region

#Region " Properties "
    Private Shared _AllFieldsList As List(Of String)
    Private Shared _FieldDbTypes As Dictionary(Of String, DbType)
    Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary
    Private Shared _FieldLengths As Dictionary(Of String, Integer)
    Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)

    ''' <summary>
    ''' GetAll splices this bracketed list into its SELECT, so the names must stay in step with the
    ''' table's real columns and with CreateTableSchema.
    ''' </summary>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[prj_pk],[prj_title],[prj_type],[prj_outputpath],[prj_includecommon],[prj_created]"
        End Get
    End Property

    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrame"
        End Get
    End Property

    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property

    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "MessageProjects"
        End Get
    End Property

    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property

    ''' <summary>
    ''' The .NET types here must agree with the CType targets in the typed properties and with the
    ''' DbType entries in _FieldDbTypes, or reads and conversions fail.
    ''' </summary>
    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        ' The upper bound (6) - 1 = 5 gives six slots, indices 0 to 5, one per column.
        Dim Schema((6) - 1) As DataColumn

            Schema(0) = New DataColumn("prj_pk", GetType(System.Int32))
            Schema(1) = New DataColumn("prj_title", GetType(System.String))
            Schema(2) = New DataColumn("prj_type", GetType(System.Int32))
            Schema(3) = New DataColumn("prj_outputpath", GetType(System.String))
            Schema(4) = New DataColumn("prj_includecommon", GetType(System.Boolean))
            Schema(5) = New DataColumn("prj_created", GetType(System.DateTime))

        Return Schema
    End Function

    ''' <summary>
    ''' These overloads take either the enum member or a raw column name and pass it straight to the
    ''' base; CheckRulesOnCurrentRow uses the string form.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal Field As MessageProjectsBOFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub

    Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub

    ''' <summary>
    ''' Same pairing as AddBrokenRule, except the second argument is a message key rather than the
    ''' message text.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As MessageProjectsBOFieldNames, _
                  ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub

    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, _
                  ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub

    ''' <summary>
    ''' These overrides hand out the shared collections filled once in the shared constructor, so
    ''' every instance sees the same objects.
    ''' </summary>
    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property

    Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property

    Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property

    Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldLengths
        End Get
    End Property

    Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property

    <BusinessFieldDisplayInEditor(), Description("Primary Key"), Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property prj_pk() As System.Int32
    Get
            ' Reads go through CurrentRow, so the value belongs to whichever row the base layer
            ' currently points at; a DBNull in the column makes CType throw InvalidCastException,
            ' so the column must hold a value before it is read.
            Return CType(CurrentRow.Item("prj_pk"), System.Int32)
    End Get
    Set(ByVal Value As System.Int32)
            ' The value is written into the current DataRow, the same row the getters and the rule
            ' handler read.
            CurrentRow.Item("prj_pk") = Value
    End Set
    End Property

    <BusinessFieldDisplayInEditor(), Description("Title"), Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property prj_title() As System.String
    Get
            ' GetTitleCount reads this during rule checks; as with the other getters, CType throws
            ' if the column holds DBNull.
            Return CType(CurrentRow.Item("prj_title"), System.String)
    End Get
    Set(ByVal Value As System.String)
            CurrentRow.Item("prj_title") = Value
    End Set
    End Property

    <BusinessFieldDisplayInEditor(), Description("Project Type"), Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property prj_type() As System.Int32
    Get
        Return CType(CurrentRow.Item("prj_type"), System.Int32)
    End Get
    Set(ByVal Value As System.Int32)
        CurrentRow.Item("prj_type") = Value
    End Set
    End Property

    <BusinessFieldDisplayInEditor(), Description("Output Path"), Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public Property prj_outputpath() As System.String
    Get
        ' The rule handler passes this value to Directory.Exists.
        Return CType(CurrentRow.Item("prj_outputpath"), System.String)
    End Get
    Set(ByVal Value As System.String)
        CurrentRow.Item("prj_outputpath") = Value
    End Set
    End Property

    <BusinessFieldDisplayInEditor(), Description("Include Common Repository"), Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property prj_includecommon() As System.Boolean
    Get
        Return CType(CurrentRow.Item("prj_includecommon"), System.Boolean)
    End Get
    Set(ByVal Value As System.Boolean)
        CurrentRow.Item("prj_includecommon") = Value
    End Set
    End Property

    <BusinessFieldDisplayInEditor(), Description("Time Stamp"), Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property prj_created() As System.DateTime
    Get
        ' For new rows the SetDefaultValues handler fills this with DateTime.Now, which is local
        ' time.
        Return CType(CurrentRow.Item("prj_created"), System.DateTime)
    End Get
    Set(ByVal Value As System.DateTime)
        CurrentRow.Item("prj_created") = Value
    End Set
    End Property

    ''' <summary>
    ''' Reports MessageProjectsBOFieldNames as this object's field enum, the same enum that fills
    ''' _FieldEnums and that FieldToCheck casts to.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(MessageProjectsBOFieldNames)
    End Function

#End Region

#Region " Custom Property Descriptors "

    ''' <summary>
    ''' Each nested descriptor exposes one column to data binding by routing GetValue and SetValue
    ''' through the matching typed property, so bound reads and writes reach CurrentRow the same way
    ''' code does.
    ''' </summary>
    Private Class Field_prj_pk_Descriptor
        Inherits FieldPropertyDescriptor

        Public Sub New()
            MyBase.New("prj_pk")
        End Sub

        Public Overloads Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageProjectsBO).prj_pk
        End Function

        Public Overloads Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType turns Nothing into 0 and throws InvalidCastException for a value that cannot
            ' convert, such as the string "abc".
            CType(component, MessageProjectsBO).prj_pk = CType(Value, Integer)
        End Sub

        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_prj_title_Descriptor
        Inherits FieldPropertyDescriptor

        Public Sub New()
            MyBase.New("prj_title")
        End Sub

        Public Overloads Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageProjectsBO).prj_title
        End Function

        Public Overloads Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType of Nothing to String stays Nothing, and that is what reaches the property
            ' setter.
            CType(component, MessageProjectsBO).prj_title = CType(Value, String)
        End Sub

        Private _PropertyType As Type = GetType(String)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_prj_type_Descriptor
        Inherits FieldPropertyDescriptor

        Public Sub New()
            MyBase.New("prj_type")
        End Sub

        Public Overloads Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageProjectsBO).prj_type
        End Function

        Public Overloads Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageProjectsBO).prj_type = CType(Value, Integer)
        End Sub

        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_prj_outputpath_Descriptor
        Inherits FieldPropertyDescriptor

        Public Sub New()
            MyBase.New("prj_outputpath")
        End Sub

        Public Overloads Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageProjectsBO).prj_outputpath
        End Function

        Public Overloads Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageProjectsBO).prj_outputpath = CType(Value, String)
        End Sub

        Private _PropertyType As Type = GetType(String)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_prj_includecommon_Descriptor
        Inherits FieldPropertyDescriptor

        Public Sub New()
            MyBase.New("prj_includecommon")
        End Sub

        Public Overloads Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageProjectsBO).prj_includecommon
        End Function

        Public Overloads Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType turns Nothing into False, so clearing a bound value stores False rather than
            ' leaving the column empty.
            CType(component, MessageProjectsBO).prj_includecommon = CType(Value, Boolean)
        End Sub

        Private _PropertyType As Type = GetType(Boolean)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class

    Private Class Field_prj_created_Descriptor
        Inherits FieldPropertyDescriptor

        Public Sub New()
            MyBase.New("prj_created")
        End Sub

        Public Overloads Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageProjectsBO).prj_created
        End Function

        Public Overloads Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType turns Nothing into DateTime.MinValue, 1 January of year 1, which is then
            ' stored as the created time.
            CType(component, MessageProjectsBO).prj_created = CType(Value, DateTime)
        End Sub

        Private _PropertyType As Type = GetType(DateTime)
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property

    End Class


    ''' <summary>
    ''' Runs once, before the first use of the type, and fills every shared lookup table. Each key
    ''' must be spelled exactly like its column name. Dictionary.Add throws ArgumentException on a
    ''' repeated key, so adding a field means adding exactly one line to each table here.
    ''' </summary>
    Shared Sub New()
        ' Each constructor argument is only an initial capacity, six entries for six columns.
        _FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(6)
        _FieldLengths.Add("prj_pk", 4)
        _FieldLengths.Add("prj_title", 510)
        _FieldLengths.Add("prj_type", 4)
        _FieldLengths.Add("prj_outputpath", -1)
        _FieldLengths.Add("prj_includecommon", 1)
        _FieldLengths.Add("prj_created", 8)
        ' FieldNativeDbTypes returns these integer codes, one per column; nothing in this class
        ' reads them.
        _FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(6)
        _FieldNativeDbTypes.Add("prj_pk", 8)
        _FieldNativeDbTypes.Add("prj_title", 12)
        _FieldNativeDbTypes.Add("prj_type", 8)
        _FieldNativeDbTypes.Add("prj_outputpath", 12)
        _FieldNativeDbTypes.Add("prj_includecommon", 2)
        _FieldNativeDbTypes.Add("prj_created", 4)

        ' The base layer finds a descriptor by these keys; the capacity of 11 is only a starting
        ' size and adds no entries.
        _PropertyDescriptors = New PropertyDescriptorDictionary(11)
        _PropertyDescriptors.Add("prj_pk", New Field_prj_pk_Descriptor)
        _PropertyDescriptors.Add("prj_title", New Field_prj_title_Descriptor)
        _PropertyDescriptors.Add("prj_type", New Field_prj_type_Descriptor)
        _PropertyDescriptors.Add("prj_outputpath", New Field_prj_outputpath_Descriptor)
        _PropertyDescriptors.Add("prj_includecommon", New Field_prj_includecommon_Descriptor)
        _PropertyDescriptors.Add("prj_created", New Field_prj_created_Descriptor)

        _AllFieldsList = New System.Collections.Generic.List(Of String)(6)
        _AllFieldsList.Add("prj_pk")
        _AllFieldsList.Add("prj_title")
        _AllFieldsList.Add("prj_type")
        _AllFieldsList.Add("prj_outputpath")
        _AllFieldsList.Add("prj_includecommon")
        _AllFieldsList.Add("prj_created")
        _FieldDbTypes = New System.Collections.Generic.Dictionary(Of String, System.Data.DbType)(6)
        _FieldDbTypes.Add("prj_pk", DbType.Int32)
        _FieldDbTypes.Add("prj_title", DbType.String)
        _FieldDbTypes.Add("prj_type", DbType.Int32)
        _FieldDbTypes.Add("prj_outputpath", DbType.String)
        _FieldDbTypes.Add("prj_includecommon", DbType.Boolean)
        _FieldDbTypes.Add("prj_created", DbType.DateTime)
        ' Seven entries because CUSTOM_FIELD is mapped too, though it appears in neither
        ' _AllFieldsList nor the table schema.
        _FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(7)
        _FieldEnums.Add("prj_pk", CType(MessageProjectsBOFieldNames.prj_pk, System.Enum))
        _FieldEnums.Add("prj_title", CType(MessageProjectsBOFieldNames.prj_title, System.Enum))
        _FieldEnums.Add("prj_type", CType(MessageProjectsBOFieldNames.prj_type, System.Enum))
        _FieldEnums.Add("prj_outputpath", CType(MessageProjectsBOFieldNames.prj_outputpath, System.Enum))
        _FieldEnums.Add("prj_includecommon", CType(MessageProjectsBOFieldNames.prj_includecommon, System.Enum))
        _FieldEnums.Add("prj_created", CType(MessageProjectsBOFieldNames.prj_created, System.Enum))
        _FieldEnums.Add("CUSTOM_FIELD", CType(MessageProjectsBOFieldNames.CUSTOM_FIELD, System.Enum))
    End Sub

    ''' <summary>
    ''' The getter has a side effect: the first read anywhere returns False and sets the shared
    ''' flag, so every later read, on any instance, returns True; a caller that reads it twice in a
    ''' row sees False and then True.
    ''' </summary>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            Dim Value As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return Value
        End Get
    End Property

    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

#End Region

#Region " Load Methods "

    Public Sub GetAll()
        ' Builds the SELECT from AllFieldNames and the schema-qualified table name and sorts
        ' ascending by title; for example, stored titles "Beta" and "Alpha" load as Alpha and then
        ' Beta.
        Me.FillDataTable("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " ORDER BY prj_title")
    End Sub

#End Region

#Region " Save Methods "
    ''' <summary>
    ''' Counts the rows, other than the current one, whose title equals the current title, so saving
    ''' an unchanged existing project yields 0. For example, with stored rows (1, "Alpha") and (2,
    ''' "Beta"), renaming row 2 to "Alpha" matches row 1 and returns 1.
    ''' </summary>
    Private Function GetTitleCount() As Integer
        Dim cmd As New SqlClient.SqlCommand
        cmd.Parameters.Add("@prj_title", System.Data.SqlDbType.NVarChar)
        cmd.Parameters.Add("@prj_pk", System.Data.SqlDbType.Int)
        ' The title and key travel as parameters rather than being concatenated into the text, so
        ' quotes in a title do not change the statement. This query names the table without the
        ' dbo schema, unlike GetAll.
        cmd.CommandText = "SELECT Count(*) FROM MessageProjects WHERE prj_title=@prj_title AND prj_pk != @prj_pk"
        cmd.Parameters("@prj_title").Value = Me.prj_title
        cmd.Parameters("@prj_pk").Value = Me.prj_pk
        ' ExecuteScalar returns the single COUNT(*) value, which CType turns into an Integer.
        Return CType(ExecuteScalar(cmd), Integer)
    End Function

#End Region

#Region " Business Logic Methods "

    ''' <summary>
    ''' Handles CheckRulesOnCurrentRow for the row being validated. The two checks run
    ''' independently, so one row can collect both broken rules at once.
    ''' </summary>
    Private Sub MessageProjectsBO_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs) Handles Me.CheckRulesOnCurrentRow
        Dim prjTitleCount As Integer
        ' Costs one database round trip each time the current row is checked.
        prjTitleCount = GetTitleCount()
        ' Any count above zero means another row already has this exact title.
        If prjTitleCount > 0 Then
            Me.AddBrokenRule("prj_title", "A project with the specified name already exists.")
        End If

        ' Directory.Exists returns False for Nothing, an empty string, a path to a file, a missing
        ' folder, or a folder the process cannot access, so each of these adds the broken rule.
        If Directory.Exists(Me.prj_outputpath) = False Then
            Me.AddBrokenRule("prj_outputpath", "The output path must be a valid folder location.")
        End If

    End Sub

    ''' <summary>
    ''' Handles SetDefaultValues by giving a new row type 2 and the local creation time;
    ''' prj_includecommon is not set here.
    ''' </summary>
    Private Sub MessageProjectsBO_SetDefaultValues() Handles Me.SetDefaultValues
        Me.prj_type = 2
        Me.prj_created = DateTime.Now
    End Sub

    Public Function GetCommonRepositoryPrimaryKey() As Integer
        ' Delegates to a shared method on another type and returns its result unchanged; it
        ' neither reads nor changes the current row.
        Return Extensibility.BusinessObjects.DTEMessageProjects.GetCommonRepositoryPrimaryKey()
    End Function

#End Region


End Class
