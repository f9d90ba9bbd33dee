' Maps rows of dbo.MessageItems, items held per project and language as messages or text values,
' onto typed properties that read and write the current row. A shared constructor builds, once per
' process, the per-field tables that the StrataFrame base class reads back through the overridden
' properties. Fill and Get methods load or return subsets filtered by project, type, title,
' language or category, and other helpers move, delete and count items with direct SQL. Rule
' checking validates the current row against the database through GetKeyCount and GetEventIDCount,
' each first asking a MessageProjectsBO for the common repository key.
Imports MicroFour.StrataFrame.Business
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.ComponentModel
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame
Imports MicroFour.StrataFrame.Messaging

''' <summary>
''' Each instance works on one current row at a time. Every typed property below indexes CurrentRow
''' by column name, so a row must be current, after a fill or a new record, before any property is
''' read or written.
''' </summary>
Public Class MessageItemsBO
    Inherits MicroFour.StrataFrame.Business.BusinessLayer

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The designer-built fields are attached only after the base constructor has run, so
        ' RequiredFields is already available when InitializeComponent adds to it.
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Overload used when the object is dropped onto a form or component; the container it is added
    ''' to disposes it along with its other components.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New()

        ' Registering here ties this object's lifetime to the container, so disposing the
        ' container also disposes this business object.
        Container.Add(Me)

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose, not when called with
        ' disposing set to False.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases so the base class can release its own data regardless
        ' of the flag.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> Private Sub InitializeComponent()
        Dim field_msg_key As New MicroFour.StrataFrame.Business.RequiredField()
        Dim field_msg_text As New MicroFour.StrataFrame.Business.RequiredField()
        '
        'field_msg_key
        '
        field_msg_key.FieldName = "msg_key"
        field_msg_key.FieldType = System.Data.SqlDbType.Text
        '
        'field_msg_text
        '
        field_msg_text.FieldName = "msg_text"
        field_msg_text.FieldType = System.Data.SqlDbType.Text
        Me.RequiredFields.AddRange(New MicroFour.StrataFrame.Business.RequiredField() {field_msg_key, field_msg_text})

    End Sub

    ''' <summary>
    ''' Passes straight through to the base collection; the attributes keep it out of the property
    ''' grid and out of designer-generated code, so only InitializeComponent fills it, with msg_key
    ''' and msg_text.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
     Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
            MyBase.RequiredFields = Value
        End Set
    End Property
    ''' <summary>
    ''' Pass-through like RequiredFields, hidden from the designer in the same way; no parent
    ''' relationship is set anywhere in this class.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
     Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
            MyBase.ParentRelationship = Value
        End Set
    End Property

#End Region

#Region " IBusinessLayer Members "

    ''' <summary>
    ''' Inserted verbatim after SELECT by the FillAll and FillWithMissingKeys queries. Its column
    ''' order matches CreateTableSchema and the field enum, so adding a column means updating this
    ''' list, the schema, the typed property, the enum and every shared table together.
    ''' </summary>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[msg_pk],[msg_prj_pk],[msg_type],[msg_key],[msg_language],[msg_text],[msg_event],[msg_title],[msg_function],[msg_icon],[msg_timeout],[msg_sound],[msg_custombuttons],[msg_width],[msg_height],[msg_created],[msg_modified],[msg_Category],[msg_IsTranslated]"
        End Get
    End Property

    ''' <summary>
    ''' Reported to the base class as the database this table belongs to, alongside TableSchema and
    ''' TableName.
    ''' </summary>
    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrame"
        End Get
    End Property
    ''' <summary>
    ''' Held in one shared array, so every instance returns the same array object for its
    ''' single-field key, msg_pk.
    ''' </summary>
    Private Shared _PrimaryKeyFields() As String = {"msg_pk"}
    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property
    ''' <summary>
    ''' TableNameAndSchema, used by most queries in this class, is built from this name and
    ''' TableSchema.
    ''' </summary>
    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "MessageItems"
        End Get
    End Property

    ''' <summary>
    ''' Schema part of TableNameAndSchema.
    ''' </summary>
    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property

#End Region

#Region " Table Schema "

    ''' <summary>
    ''' Declaring columns(18) gives 19 slots, indexes 0 through 18, one per field in AllFieldNames.
    ''' The .NET types here must agree with the CType conversions in the typed properties, or reads
    ''' of the current row fail.
    ''' </summary>
    Protected Overrides Function CreateTableSchema() As DataColumn()
        Dim columns(18) As DataColumn
        columns(0) = New DataColumn("msg_pk", GetType(System.Int32))
        columns(1) = New DataColumn("msg_prj_pk", GetType(System.Int32))
        columns(2) = New DataColumn("msg_type", GetType(System.Int32))
        columns(3) = New DataColumn("msg_key", GetType(System.String))
        columns(4) = New DataColumn("msg_language", GetType(System.Int32))
        columns(5) = New DataColumn("msg_text", GetType(System.String))
        columns(6) = New DataColumn("msg_event", GetType(System.Int32))
        columns(7) = New DataColumn("msg_title", GetType(System.String))
        columns(8) = New DataColumn("msg_function", GetType(System.Int32))
        columns(9) = New DataColumn("msg_icon", GetType(System.Int32))
        columns(10) = New DataColumn("msg_timeout", GetType(System.Int32))
        columns(11) = New DataColumn("msg_sound", GetType(System.Int32))
        columns(12) = New DataColumn("msg_custombuttons", GetType(System.String))
        columns(13) = New DataColumn("msg_width", GetType(System.Int32))
        columns(14) = New DataColumn("msg_height", GetType(System.Int32))
        columns(15) = New DataColumn("msg_created", GetType(System.DateTime))
        columns(16) = New DataColumn("msg_modified", GetType(System.DateTime))
        columns(17) = New DataColumn("msg_Category", GetType(System.String))
        columns(18) = New DataColumn("msg_IsTranslated", GetType(System.Boolean))

        ' The base class uses these columns to shape the object's DataTable before any data is
        ' loaded.
        Return columns
    End Function

#End Region

#Region " AddBrokenRule Methods "

    ''' <summary>
    ''' Enum overload so rule code can name a field through MessageItemsBOFieldNames instead of a
    ''' string.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal Field As MessageItemsBOFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub

    ''' <summary>
    ''' String overload, the form the CheckRulesOnCurrentRow handler uses with field names such as
    ''' msg_key.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub

    ''' <summary>
    ''' Like AddBrokenRule, but passes a message key for the base class to resolve instead of
    ''' literal text.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As MessageItemsBOFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub

    ''' <summary>
    ''' String-named counterpart of the enum AddBrokenRuleByKey overload.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub

#End Region

#Region " Public Properties "


    ''' <summary>
    ''' Shared by all instances and filled once in the shared constructor, in the same order as
    ''' AllFieldNames.
    ''' </summary>
    Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)
    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property

    ''' <summary>
    ''' Shared per-field map of System.Data.DbType, filled in the shared constructor and read by the
    ''' base class through FieldDbTypes.
    ''' </summary>
    Private Shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
    Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property

    ''' <summary>
    ''' Shared map from field name to its enum value; it also holds CUSTOM_FIELD, which has no
    ''' column.
    ''' </summary>
    Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
    Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property

    ''' <summary>
    ''' Shared per-field length table read by the base class through FieldLengths.
    ''' </summary>
    Private Shared _FieldLengths As System.Collections.Generic.Dictionary(Of String, Integer)
    Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldLengths
        End Get
    End Property

    ''' <summary>
    ''' Shared per-field integer type codes read by the base class through FieldNativeDbTypes.
    ''' </summary>
    Private Shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String, Integer)
    Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property

    '''<summary>Primary Key</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Primary Key")> _
       Public Property msg_pk() As Integer
        Get
            ' A DBNull in the column cannot be converted to Integer and throws
            ' InvalidCastException; the other typed getters behave the same for their types.
            Return CType(Me.CurrentRow("msg_pk"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_pk") = Value
        End Set
    End Property

    '''<summary>Project Primary Key</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Project Primary Key")> _
       Public Property msg_prj_pk() As Integer
        Get
            Return CType(Me.CurrentRow("msg_prj_pk"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_prj_pk") = Value
        End Set
    End Property

    '''<summary>Message Type</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Message Type")> _
       Public Property msg_type() As Messaging.MessageItemType
        Get
            ' The stored integer is cast to MessageItemType without a range check, so a number
            ' with no named member comes back as that raw value.
            Return CType(Me.CurrentRow("msg_type"), Messaging.MessageItemType)
        End Get
        Set(ByVal Value As Messaging.MessageItemType)
            Me.CurrentRow("msg_type") = Value
        End Set
    End Property

    '''<summary>Unique Key Name</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Unique Key Name")> _
       Public Property msg_key() As String
        Get
            ' Read by GetKeyCount to find other rows with the same key and language; a required
            ' field, so a blank value is caught during rule checking.
            Return CType(Me.CurrentRow("msg_key"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("msg_key") = Value
        End Set
    End Property

    '''<summary>Language</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Language")> _
       Public Property msg_language() As Integer
        Get
            ' Compared with code-page integers by the language-filtered fills, GetKeyCount and
            ' GetEventIDCount.
            Return CType(Me.CurrentRow("msg_language"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_language") = Value
        End Set
    End Property

    '''<summary>Message Text</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Message Text")> _
       Public Property msg_text() As String
        Get
            Return CType(Me.CurrentRow("msg_text"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("msg_text") = Value
        End Set
    End Property

    '''<summary>Unique Event ID</summary>
    <BusinessFieldDisplayInEditor(), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
    Browsable(False), _
    Description("Unique Event ID")> _
    Public Property msg_event() As Integer
        Get
            ' Checked for zero and for duplicates among messages by the rule handler, and the
            ' column GetNextEventID takes the maximum of.
            Return CType(Me.CurrentRow("msg_event"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_event") = Value
        End Set
    End Property

    '''<summary>Message Title</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Message Title")> _
       Public Property msg_title() As String
        Get
            Return CType(Me.CurrentRow("msg_title"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("msg_title") = Value
        End Set
    End Property

    '''<summary>Message Function</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Message Function")> _
       Public Property msg_function() As Integer
        Get
            ' Compared with MessageFunctionType.Custom in the rule handler to decide whether
            ' custom button text is required.
            Return CType(Me.CurrentRow("msg_function"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_function") = Value
        End Set
    End Property

    '''<summary>Message Icon</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Message Icon")> _
       Public Property msg_icon() As Integer
        Get
            Return CType(Me.CurrentRow("msg_icon"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_icon") = Value
        End Set
    End Property

    '''<summary>Message Window Timeout</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Message Window Timeout")> _
       Public Property msg_timeout() As Integer
        Get
            Return CType(Me.CurrentRow("msg_timeout"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_timeout") = Value
        End Set
    End Property

    '''<summary>Message Sound</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Message Sound")> _
       Public Property msg_sound() As Integer
        Get
            Return CType(Me.CurrentRow("msg_sound"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_sound") = Value
        End Set
    End Property

    '''<summary>Custom Buttons Text</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Custom Buttons Text")> _
       Public Property msg_custombuttons() As String
        Get
            ' Trimmed in the rule handler for custom-function messages, so a DBNull here throws
            ' there rather than being treated as empty.
            Return CType(Me.CurrentRow("msg_custombuttons"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("msg_custombuttons") = Value
        End Set
    End Property

    '''<summary>Form Width</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Form Width")> _
       Public Property msg_width() As Integer
        Get
            Return CType(Me.CurrentRow("msg_width"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_width") = Value
        End Set
    End Property

    '''<summary>Form Height</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Form Height")> _
       Public Property msg_height() As Integer
        Get
            Return CType(Me.CurrentRow("msg_height"), Integer)
        End Get
        Set(ByVal Value As Integer)
            Me.CurrentRow("msg_height") = Value
        End Set
    End Property

    '''<summary>Created</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Created")> _
       Public Property msg_created() As DateTime
        Get
            ' Set once from the local clock by SetDefaultValues; nothing in this class updates it
            ' later.
            Return CType(Me.CurrentRow("msg_created"), DateTime)
        End Get
        Set(ByVal Value As DateTime)
            Me.CurrentRow("msg_created") = Value
        End Set
    End Property

    '''<summary>Last Modified</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Last Modified")> _
       Public Property msg_modified() As DateTime
        Get
            Return CType(Me.CurrentRow("msg_modified"), DateTime)
        End Get
        Set(ByVal Value As DateTime)
            ' Also set only by SetDefaultValues here, with its own Now call; keeping it current on
            ' save is left to callers.
            Me.CurrentRow("msg_modified") = Value
        End Set
    End Property

    '''<summary>Category</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Category")> _
       Public Property msg_Category() As String
        Get
            Return CType(Me.CurrentRow("msg_Category"), String)
        End Get
        Set(ByVal Value As String)
            Me.CurrentRow("msg_Category") = Value
        End Set
    End Property

    '''<summary>Imported From A Translation Package</summary>
    <BusinessFieldDisplayInEditor(), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), _
        Browsable(False), Description("Translated")> _
       Public Property msg_IsTranslated() As Boolean
        Get
            ' Stored as a Boolean column; a DBNull cannot be converted and throws like the other
            ' getters.
            Return CType(Me.CurrentRow("msg_IsTranslated"), Boolean)
        End Get
        Set(ByVal Value As Boolean)
            Me.CurrentRow("msg_IsTranslated") = Value
        End Set
    End Property

#End Region

#Region " Field Names "

    ''' <summary>
    ''' Members take the default values 0 to 19 in column order, msg_pk = 0 through msg_IsTranslated
    ''' = 18, then CUSTOM_FIELD = 19, which has no column and appears only in the shared enum table.
    ''' </summary>
    Public Enum MessageItemsBOFieldNames
        msg_pk
        msg_prj_pk
        msg_type
        msg_key
        msg_language
        msg_text
        msg_event
        msg_title
        msg_function
        msg_icon
        msg_timeout
        msg_sound
        msg_custombuttons
        msg_width
        msg_height
        msg_created
        msg_modified
        msg_Category
        msg_IsTranslated
        CUSTOM_FIELD
    End Enum

#End Region

#Region " GetFieldEnumType "

    ''' <summary>
    ''' Lets the base class convert between field names and this enum, for example when it builds
    ''' the field-security arguments.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(MessageItemsBOFieldNames)
    End Function

#End Region

#Region " GetFieldSecurityEventArgsType "

    ''' <summary>
    ''' The base class creates security arguments of this type, which is what makes the cast in
    ''' RaiseCheckFieldSecurityEvent hold.
    ''' </summary>
    Public Overrides Function GetFieldSecurityEventArgsType() As System.Type
        Return GetType(CheckMessageItemsBOFieldSecurityEventArgs)
    End Function

#End Region

#Region " Custom Field-Level Security Code "

#Region " CheckMessageItemsBOFieldSecurityEventArgs Class "

    ''' <summary>
    ''' Adds a typed view of the field being checked so handlers can compare it with
    ''' MessageItemsBOFieldNames members directly.
    ''' </summary>
    Public Class CheckMessageItemsBOFieldSecurityEventArgs
        Inherits MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs

        Public ReadOnly Property FieldToCheck() As MessageItemsBOFieldNames
            Get
                ' Converts the base field value to this class's enum; it is meaningful only when
                ' the base filled Field with one of these members.
                Return CType(Field, MessageItemsBOFieldNames)
            End Get
        End Property

    End Class

#End Region

#Region " CheckFieldSecurity Event "

    ''' <summary>
    ''' Raised once per field-security check with the derived arguments; handlers receive the field
    ''' as FieldToCheck.
    ''' </summary>
    Public Event CheckFieldSecurity(ByVal e As CheckMessageItemsBOFieldSecurityEventArgs)

#End Region

#Region " RaiseCheckFieldSecurityEvent "

    Protected Overrides Sub RaiseCheckFieldSecurityEvent(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs)
        ' The cast throws InvalidCastException if the base passes arguments of any other type than
        ' the one GetFieldSecurityEventArgsType names.
        RaiseEvent CheckFieldSecurity(CType(e, CheckMessageItemsBOFieldSecurityEventArgs))
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Each FieldPropertyDescriptor subclass below exposes one column to data binding; getting and
    ''' setting go through the typed property, so binding sees the same conversions, and the DBNull
    ''' failure, as code does.
    ''' </summary>
    Private Class Field_msg_pk_Descriptor
        Inherits FieldPropertyDescriptor

        ''' <summary>
        ''' Reported as PropertyType, so binding sees Integer for this field.
        ''' </summary>
        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            ' The name passed to the base must match the key the shared constructor registers this
            ' descriptor under.
            MyBase.New("msg_pk")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            ' Reads from whichever MessageItemsBO is passed in, so one descriptor instance serves
            ' every business object of this class.
            Return CType(component, MessageItemsBO).msg_pk
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' The incoming value must be convertible to Integer; anything else throws before the
            ' row is touched.
            CType(component, MessageItemsBO).msg_pk = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        ''' <summary>
        ''' All descriptors report the shared _ComponentType, the MessageItemsBO type itself.
        ''' </summary>
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as the msg_pk descriptor, for the project key.
    ''' </summary>
    Private Class Field_msg_prj_pk_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_prj_pk")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_prj_pk
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_prj_pk = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern; the property type is the MessageItemType enum, not the underlying Integer.
    ''' </summary>
    Private Class Field_msg_type_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Messaging.MessageItemType)

        Sub New()
            MyBase.New("msg_type")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_type
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' The bound value is converted to MessageItemType before assignment through the typed
            ' property.
            CType(component, MessageItemsBO).msg_type = CType(Value, Messaging.MessageItemType)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the key, as a String.
    ''' </summary>
    Private Class Field_msg_key_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(String)

        Sub New()
            MyBase.New("msg_key")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_key
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_key = CType(Value, String)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the language code page, as an Integer.
    ''' </summary>
    Private Class Field_msg_language_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_language")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_language
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_language = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the message text.
    ''' </summary>
    Private Class Field_msg_text_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(String)

        Sub New()
            MyBase.New("msg_text")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_text
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_text = CType(Value, String)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the event ID.
    ''' </summary>
    Private Class Field_msg_event_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_event")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_event
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_event = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the title.
    ''' </summary>
    Private Class Field_msg_title_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(String)

        Sub New()
            MyBase.New("msg_title")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_title
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_title = CType(Value, String)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the function setting.
    ''' </summary>
    Private Class Field_msg_function_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_function")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_function
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_function = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the icon setting.
    ''' </summary>
    Private Class Field_msg_icon_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_icon")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_icon
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_icon = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the timeout setting.
    ''' </summary>
    Private Class Field_msg_timeout_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_timeout")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_timeout
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_timeout = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the sound setting.
    ''' </summary>
    Private Class Field_msg_sound_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_sound")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_sound
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_sound = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the custom buttons text.
    ''' </summary>
    Private Class Field_msg_custombuttons_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(String)

        Sub New()
            MyBase.New("msg_custombuttons")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_custombuttons
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_custombuttons = CType(Value, String)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the form width.
    ''' </summary>
    Private Class Field_msg_width_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_width")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_width
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_width = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the form height.
    ''' </summary>
    Private Class Field_msg_height_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(Integer)

        Sub New()
            MyBase.New("msg_height")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_height
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_height = CType(Value, Integer)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern; the property type is DateTime.
    ''' </summary>
    Private Class Field_msg_created_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(DateTime)

        Sub New()
            MyBase.New("msg_created")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_created
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_created = CType(Value, DateTime)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for the last-modified DateTime.
    ''' </summary>
    Private Class Field_msg_modified_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As Type = GetType(DateTime)

        Sub New()
            MyBase.New("msg_modified")
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType(component, MessageItemsBO).msg_modified
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageItemsBO).msg_modified = CType(Value, DateTime)
        End Sub

        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return Me._PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return MessageItemsBO._ComponentType
            End Get
        End Property
    End Class

#Region "FixedUp"

    ''' <summary>
    ''' Shared by all instances, so the flag flips for the whole process, not per object.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            ' Reading returns the previous value and then sets the flag, so only the very first
            ' read in the process returns False and every later read returns True.
            Dim value As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return value
        End Get
    End Property

    ''' <summary>
    ''' The type every descriptor reports as its ComponentType.
    ''' </summary>
    Private Shared _ComponentType As Type = GetType(MessageItemsBO)
    ''' <summary>
    ''' Shared by all instances and filled once, read by the base class through PropertyDescriptors.
    ''' </summary>
    Private Shared _PropertyDescriptors As PropertyDescriptorDictionary

    ''' <summary>
    ''' Runs once, before the first use of MessageItemsBO, so every instance shares the same tables.
    ''' Each table is keyed by field name, and Add throws on a duplicate name, so each field may be
    ''' listed once per table.
    ''' </summary>
    Shared Sub New()

        ' The number given is only an initial capacity, not a limit on entries.
        _PropertyDescriptors = New PropertyDescriptorDictionary(22)

        ' Keys here are the exact column names; the base class looks descriptors up by those
        ' names.
        _PropertyDescriptors.Add("msg_pk", New Field_msg_pk_Descriptor)
        _PropertyDescriptors.Add("msg_prj_pk", New Field_msg_prj_pk_Descriptor)
        _PropertyDescriptors.Add("msg_type", New Field_msg_type_Descriptor)
        _PropertyDescriptors.Add("msg_key", New Field_msg_key_Descriptor)
        _PropertyDescriptors.Add("msg_language", New Field_msg_language_Descriptor)
        _PropertyDescriptors.Add("msg_text", New Field_msg_text_Descriptor)
        _PropertyDescriptors.Add("msg_event", New Field_msg_event_Descriptor)
        _PropertyDescriptors.Add("msg_title", New Field_msg_title_Descriptor)
        _PropertyDescriptors.Add("msg_function", New Field_msg_function_Descriptor)
        _PropertyDescriptors.Add("msg_icon", New Field_msg_icon_Descriptor)
        _PropertyDescriptors.Add("msg_timeout", New Field_msg_timeout_Descriptor)
        _PropertyDescriptors.Add("msg_sound", New Field_msg_sound_Descriptor)
        _PropertyDescriptors.Add("msg_custombuttons", New Field_msg_custombuttons_Descriptor)
        _PropertyDescriptors.Add("msg_width", New Field_msg_width_Descriptor)
        _PropertyDescriptors.Add("msg_height", New Field_msg_height_Descriptor)
        _PropertyDescriptors.Add("msg_created", New Field_msg_created_Descriptor)
        _PropertyDescriptors.Add("msg_modified", New Field_msg_modified_Descriptor)

        ' Capacity 17 is an initial size; the list grows to hold all 19 names, kept in
        ' AllFieldNames order.
        _AllFieldsList = New System.Collections.Generic.List(Of String)(17)
        _AllFieldsList.Add("msg_pk")
        _AllFieldsList.Add("msg_prj_pk")
        _AllFieldsList.Add("msg_type")
        _AllFieldsList.Add("msg_key")
        _AllFieldsList.Add("msg_language")
        _AllFieldsList.Add("msg_text")
        _AllFieldsList.Add("msg_event")
        _AllFieldsList.Add("msg_title")
        _AllFieldsList.Add("msg_function")
        _AllFieldsList.Add("msg_icon")
        _AllFieldsList.Add("msg_timeout")
        _AllFieldsList.Add("msg_sound")
        _AllFieldsList.Add("msg_custombuttons")
        _AllFieldsList.Add("msg_width")
        _AllFieldsList.Add("msg_height")
        _AllFieldsList.Add("msg_created")
        _AllFieldsList.Add("msg_modified")
        _AllFieldsList.Add("msg_Category")
        _AllFieldsList.Add("msg_IsTranslated")

        ' These DbType values mirror the .NET types chosen in CreateTableSchema, for example Int32
        ' for msg_pk and Boolean for msg_IsTranslated.
        _FieldDbTypes = New System.Collections.Generic.Dictionary(Of String, System.Data.DbType)(17)
        _FieldDbTypes.Add("msg_pk", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_prj_pk", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_type", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_key", Global.System.Data.DbType.String)
        _FieldDbTypes.Add("msg_language", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_text", Global.System.Data.DbType.String)
        _FieldDbTypes.Add("msg_event", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_title", Global.System.Data.DbType.String)
        _FieldDbTypes.Add("msg_function", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_icon", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_timeout", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_sound", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_custombuttons", Global.System.Data.DbType.String)
        _FieldDbTypes.Add("msg_width", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_height", Global.System.Data.DbType.Int32)
        _FieldDbTypes.Add("msg_created", Global.System.Data.DbType.DateTime)
        _FieldDbTypes.Add("msg_modified", Global.System.Data.DbType.DateTime)
        _FieldDbTypes.Add("msg_Category", Global.System.Data.DbType.String)
        _FieldDbTypes.Add("msg_IsTranslated", Global.System.Data.DbType.Boolean)

        ' Includes CUSTOM_FIELD alongside the 19 column names, so this map holds 20 entries.
        _FieldEnums = New BusinessLayerFieldEnumDictionary(18)
        _FieldEnums.Add("msg_pk", MessageItemsBOFieldNames.msg_pk)
        _FieldEnums.Add("msg_prj_pk", MessageItemsBOFieldNames.msg_prj_pk)
        _FieldEnums.Add("msg_type", MessageItemsBOFieldNames.msg_type)
        _FieldEnums.Add("msg_key", MessageItemsBOFieldNames.msg_key)
        _FieldEnums.Add("msg_language", MessageItemsBOFieldNames.msg_language)
        _FieldEnums.Add("msg_text", MessageItemsBOFieldNames.msg_text)
        _FieldEnums.Add("msg_event", MessageItemsBOFieldNames.msg_event)
        _FieldEnums.Add("msg_title", MessageItemsBOFieldNames.msg_title)
        _FieldEnums.Add("msg_function", MessageItemsBOFieldNames.msg_function)
        _FieldEnums.Add("msg_icon", MessageItemsBOFieldNames.msg_icon)
        _FieldEnums.Add("msg_timeout", MessageItemsBOFieldNames.msg_timeout)
        _FieldEnums.Add("msg_sound", MessageItemsBOFieldNames.msg_sound)
        _FieldEnums.Add("msg_custombuttons", MessageItemsBOFieldNames.msg_custombuttons)
        _FieldEnums.Add("msg_width", MessageItemsBOFieldNames.msg_width)
        _FieldEnums.Add("msg_height", MessageItemsBOFieldNames.msg_height)
        _FieldEnums.Add("msg_created", MessageItemsBOFieldNames.msg_created)
        _FieldEnums.Add("msg_modified", MessageItemsBOFieldNames.msg_modified)
        _FieldEnums.Add("msg_Category", MessageItemsBOFieldNames.msg_Category)
        _FieldEnums.Add("msg_IsTranslated", MessageItemsBOFieldNames.msg_IsTranslated)
        _FieldEnums.Add("CUSTOM_FIELD", MessageItemsBOFieldNames.CUSTOM_FIELD)

        ' Lengths are stored as given per field; msg_text and msg_custombuttons carry -1 where the
        ' other string fields carry 510, so they must stay in step with the database column
        ' definitions.
        _FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(17)
        _FieldLengths.Add("msg_pk", 4)
        _FieldLengths.Add("msg_prj_pk", 4)
        _FieldLengths.Add("msg_type", 4)
        _FieldLengths.Add("msg_key", 510)
        _FieldLengths.Add("msg_language", 4)
        _FieldLengths.Add("msg_text", -1)
        _FieldLengths.Add("msg_event", 4)
        _FieldLengths.Add("msg_title", 510)
        _FieldLengths.Add("msg_function", 4)
        _FieldLengths.Add("msg_icon", 4)
        _FieldLengths.Add("msg_timeout", 4)
        _FieldLengths.Add("msg_sound", 4)
        _FieldLengths.Add("msg_custombuttons", -1)
        _FieldLengths.Add("msg_width", 4)
        _FieldLengths.Add("msg_height", 4)
        _FieldLengths.Add("msg_created", 8)
        _FieldLengths.Add("msg_modified", 8)
        _FieldLengths.Add("msg_Category", 510)
        _FieldLengths.Add("msg_IsTranslated", 1)

        ' Integer type codes per field, kept in step with FieldDbTypes: fields sharing a DbType
        ' here share a code too.
        _FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(17)
        _FieldNativeDbTypes.Add("msg_pk", 8)
        _FieldNativeDbTypes.Add("msg_prj_pk", 8)
        _FieldNativeDbTypes.Add("msg_type", 8)
        _FieldNativeDbTypes.Add("msg_key", 12)
        _FieldNativeDbTypes.Add("msg_language", 8)
        _FieldNativeDbTypes.Add("msg_text", 12)
        _FieldNativeDbTypes.Add("msg_event", 8)
        _FieldNativeDbTypes.Add("msg_title", 12)
        _FieldNativeDbTypes.Add("msg_function", 8)
        _FieldNativeDbTypes.Add("msg_icon", 8)
        _FieldNativeDbTypes.Add("msg_timeout", 8)
        _FieldNativeDbTypes.Add("msg_sound", 8)
        _FieldNativeDbTypes.Add("msg_custombuttons", 12)
        _FieldNativeDbTypes.Add("msg_width", 8)
        _FieldNativeDbTypes.Add("msg_height", 8)
        _FieldNativeDbTypes.Add("msg_created", 4)
        _FieldNativeDbTypes.Add("msg_modified", 4)
        _FieldNativeDbTypes.Add("msg_Category", 12)
        _FieldNativeDbTypes.Add("msg_IsTranslated", 2)

    End Sub

    ''' <summary>
    ''' Returns the shared dictionary, so every instance exposes the same descriptor objects.
    ''' </summary>
    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

#End Region

#Region " Custom Fill Methods "

    ''' <summary>
    ''' Loads every item of one project across all types and languages. The key is an Integer, so
    ''' the WHERE clause holds only its digits, for example project 7 gives msg_prj_pk=7.
    ''' </summary>
    Public Sub FillAll(ByVal MessageProjectPK As Integer)
        FillDataTable("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE msg_prj_pk=" & MessageProjectPK.ToString)
    End Sub

    ''' <summary>
    ''' Narrows the project load to one language, with both values sent as Int parameters.
    ''' </summary>
    Public Sub FillAll(ByVal MessageProjectPK As Integer, ByVal CodePage As Integer)

        Dim cmd As New SqlCommand

        cmd.CommandText = "SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE msg_prj_pk = @msg_prj_pk AND msg_language = @msg_language"
        ' Parameters are added first and given values afterwards by name; the names must match the
        ' placeholders in the command text.
        cmd.Parameters.Add("@msg_prj_pk", SqlDbType.Int)
        cmd.Parameters.Add("@msg_language", SqlDbType.Int)

        cmd.Parameters("@msg_prj_pk").Value = MessageProjectPK
        cmd.Parameters("@msg_language").Value = CodePage

        ' The SqlCommand carries no connection; FillDataTable runs it through the business
        ' object's own data source.
        Me.FillDataTable(cmd)
    End Sub


    ''' <summary>
    ''' Whitespace-only titles count as no filter and load every title of that type, while a
    ''' non-blank title is sent untrimmed, so " App" matches only a title with that leading space. A
    ''' Nothing filter throws NullReferenceException at Trim.
    ''' </summary>
    Public Sub FillAll(ByVal MessageProjectPK As Integer, ByVal ItemType As MessageItemType, ByVal TitleFilter As String)
        If TitleFilter.Trim.Length > 0 Then
            Dim cmd As New SqlCommand
            cmd.Parameters.Add("@msg_title", SqlDbType.NVarChar)
            ' Only the title travels as a parameter; the project key and the type are spliced in
            ' as Integer text, for example msg_type=1 when the type's value is 1.
            cmd.CommandText = "SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE msg_prj_pk=" & MessageProjectPK.ToString & " AND msg_title = @msg_title AND msg_type=" & CInt(ItemType).ToString
            cmd.Parameters("@msg_title").Value = TitleFilter
            Me.FillDataTable(cmd)
        Else
            ' Without a title the query uses plain concatenated SQL with no parameters.
            Me.FillDataTable("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE msg_prj_pk=" & MessageProjectPK.ToString & " AND msg_type=" & CInt(ItemType).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Same title rule as the three-argument FillAll, with a language condition appended to both
    ''' branches.
    ''' </summary>
    Public Sub FillAll(ByVal MessageProjectPK As Integer, ByVal ItemType As MessageItemType, ByVal TitleFilter As String, ByVal LanguageCodePage As Integer)
        If TitleFilter.Trim.Length > 0 Then
            Dim cmd As New SqlCommand
            cmd.Parameters.Add("@msg_title", SqlDbType.NVarChar)
            cmd.CommandText = "SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE msg_prj_pk=" & MessageProjectPK.ToString & " AND msg_title = @msg_title AND msg_type=" & CInt(ItemType).ToString & " AND msg_language=" & LanguageCodePage.ToString
            cmd.Parameters("@msg_title").Value = TitleFilter
            Me.FillDataTable(cmd)
        Else
            Me.FillDataTable("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE msg_prj_pk=" & MessageProjectPK.ToString & " AND msg_type=" & CInt(ItemType).ToString & " AND msg_language=" & LanguageCodePage.ToString)
        End If
    End Sub

    ''' <summary>
    ''' After this fill the object's table holds only msg_title, so the other typed properties
    ''' cannot be read until a full fill replaces it.
    ''' </summary>
    Public Sub FillDistinctApplicationTitles(ByVal MessageProjectPK As Integer, ByVal ItemType As MessageItemType)

        Me.FillDataTable( _
            "SELECT DISTINCT msg_title FROM " & Me.TableNameAndSchema & " " & _
            "WHERE msg_prj_pk=" & MessageProjectPK.ToString & " AND " & _
            "msg_type=" & CInt(ItemType).ToString & " " & _
            "ORDER BY msg_title" _
            )

    End Sub

    ''' <summary>
    ''' Runs the same query as FillDistinctApplicationTitles but hands the rows back as a DataTable
    ''' instead of loading them into this object.
    ''' </summary>
    Public Function GetDistinctApplicationTitles(ByVal MessageProjectPK As Integer, ByVal ItemType As MessageItemType) As DataTable

        Return Me.GetDataTable( _
            "SELECT DISTINCT msg_title FROM " & Me.TableNameAndSchema & " " & _
            "WHERE msg_prj_pk=" & MessageProjectPK.ToString & " AND " & _
            "msg_type=" & CInt(ItemType).ToString & " " & _
            "ORDER BY msg_title" _
            )

    End Function

    ''' <summary>
    ''' Returns each language that has at least one item in the project, in no set order because the
    ''' query has no ORDER BY.
    ''' </summary>
    Public Function GetAllCodePages(ByVal MessageProjectPK As Integer) As Integer()
        ' An upper bound of -1 gives a zero-length array, so a project with no items yields an
        ' empty array, never Nothing.
        Dim aCPArray(-1) As Integer
        Dim i As Integer
        Dim dr As DataRow

        Dim CPtbl As DataTable = GetDataTable("SELECT DISTINCT msg_language FROM messageitems WHERE msg_prj_pk =" & MessageProjectPK.ToString)
        If CPtbl.Rows.Count > 0 Then
            ' Resizes to exactly one slot per distinct language, for example three languages give
            ' indexes 0 to 2.
            ReDim aCPArray(CPtbl.Rows.Count - 1)
            For i = 0 To CPtbl.Rows.Count - 1
                dr = CPtbl.Rows(i)
                ' The column value is converted to Integer on assignment; a NULL msg_language
                ' would throw here.
                aCPArray(i) = dr.Item("msg_language")
            Next
        End If
        ' The table is released once its values are copied, so only the Integer array leaves the
        ' method.
        CPtbl.Dispose()
        Return aCPArray
    End Function

    ''' <summary>
    ''' Loads one project's items of one type in one language, whatever their title.
    ''' </summary>
    Public Sub FillAll(ByVal MessageProjectPK As Integer, ByVal ItemType As MessageItemType, ByVal LanguageCodePage As Integer)
        ' Passing an empty title selects the no-title branch of the four-argument overload.
        FillAll(MessageProjectPK, ItemType, "", LanguageCodePage)
    End Sub

    ''' <summary>
    ''' The result has a single msg_Category column, distinct and sorted, limited to one project and
    ''' type.
    ''' </summary>
    Public Sub FillDistinctCategories(ByVal MessageProjectPK As Integer, ByVal ItemType As MessageItemType)
        ' As with the title fill, this object's table then holds only the msg_Category column.
        Dim cmd As New SqlCommand("SELECT DISTINCT msg_Category FROM " & TableNameAndSchema & " WHERE msg_prj_pk = @msg_prj_pk AND msg_type = @msg_type ORDER BY msg_Category")
        cmd.Parameters.Add("@msg_prj_pk", SqlDbType.Int).Value = MessageProjectPK
        cmd.Parameters.Add("@msg_type", SqlDbType.Int).Value = CInt(ItemType)
        Me.FillDataTable(cmd)
    End Sub

    ''' <summary>
    ''' Loads the project's items in the source language whose key and type have no row in the
    ''' destination language.
    ''' </summary>
    Public Sub FillWithMissingKeys(ByVal MessageProjectPK As Integer, ByVal SourceLanguage As Integer, ByVal DestinationLanguage As Integer)
        ' Items match on key and type, so a key that exists in the destination only under the
        ' other type still counts as missing. Example: source keys A, B and C, destination holding
        ' only A of the same type, loads B and C, sorted by key.
        Dim cmd As New SqlCommand("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " src WHERE src.msg_prj_pk = @msg_prj_pk AND src.msg_language = @source " & _
            "AND NOT EXISTS (SELECT 1 FROM " & TableNameAndSchema & " dest WHERE dest.msg_prj_pk = src.msg_prj_pk AND dest.msg_language = @destination " & _
            "AND dest.msg_key = src.msg_key AND dest.msg_type = src.msg_type) ORDER BY src.msg_key")
        cmd.Parameters.Add("@msg_prj_pk", SqlDbType.Int).Value = MessageProjectPK
        cmd.Parameters.Add("@source", SqlDbType.Int).Value = SourceLanguage
        cmd.Parameters.Add("@destination", SqlDbType.Int).Value = DestinationLanguage
        Me.FillDataTable(cmd)
    End Sub

    ''' <summary>
    ''' Loads the from-language items of a translation project's project whose row with the same
    ''' key and type in the to-language still holds the same text, so they are not translated yet.
    ''' </summary>
    Public Sub FillWithUntranslatedByMatchingSameText(ByVal TranslationProjectPK As Integer)
        ' The JOIN limits rows to the translation project's project and from-language; an unknown
        ' translation project key matches no row in MessageTranslationProjects, so nothing loads.
        ' dest.msg_text = src.msg_text is an exact comparison, and a NULL text on either side
        ' never matches.
        Dim cmd As New SqlCommand("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " src JOIN MessageTranslationProjects mtp ON mtp.mtp_pk = @mtp_pk " & _
            "AND src.msg_prj_pk = mtp.mtp_prj_pk AND src.msg_language = mtp.mtp_fromcodepage " & _
            "WHERE EXISTS (SELECT 1 FROM " & TableNameAndSchema & " dest WHERE dest.msg_prj_pk = src.msg_prj_pk AND dest.msg_language = mtp.mtp_tocodepage " & _
            "AND dest.msg_key = src.msg_key AND dest.msg_type = src.msg_type AND dest.msg_text = src.msg_text)")
        cmd.Parameters.Add("@mtp_pk", SqlDbType.Int).Value = TranslationProjectPK
        Me.FillDataTable(cmd)
    End Sub

    ''' <summary>
    ''' Type, key and title or text of each listed item, by its key: messages show their title,
    ''' text values their text. An empty list gives an empty dictionary.
    ''' </summary>
    Public Function GetAllMessagesAndTitles(ByVal MessagePKs As Integer()) As Dictionary(Of Integer, MessageTitleAndText)
        Dim result As New Dictionary(Of Integer, MessageTitleAndText)
        ' An empty array returns before any query runs; a Nothing array throws at Length.
        If MessagePKs.Length = 0 Then Return result
        Dim cmd As New SqlCommand
        Dim names As New List(Of String)
        ' One Int parameter per key, named by position: keys 5 and 9 give @pk0 and @pk1, so the
        ' clause reads IN (@pk0,@pk1).
        For i As Integer = 0 To MessagePKs.Length - 1
            names.Add("@pk" & i.ToString)
            cmd.Parameters.Add("@pk" & i.ToString, SqlDbType.Int).Value = MessagePKs(i)
        Next
        cmd.CommandText = "SELECT msg_pk, msg_type, msg_key, msg_title, msg_text FROM " & TableNameAndSchema & " WHERE msg_pk IN (" & String.Join(",", names) & ")"
        ' Keys with no row are simply absent from the dictionary, and a key listed twice yields
        ' one entry.
        For Each row As DataRow In Me.GetDataTable(cmd).Rows
            Dim item As New MessageTitleAndText
            ' The type is read as Integer and cast, so it also decides below which column becomes
            ' Text.
            item.ItemType = CType(CInt(row("msg_type")), MessageItemType)
            item.MessageKey = CStr(row("msg_key"))
            If item.ItemType = MessageItemType.Message Then
                ' CStr throws on DBNull, so a message with no title, or a text value with no text,
                ' fails the whole call.
                item.Text = CStr(row("msg_title"))
            Else
                item.Text = CStr(row("msg_text"))
            End If
            ' The indexer adds or overwrites, so repeated rows for one key cannot raise a
            ' duplicate-key exception.
            result(CInt(row("msg_pk"))) = item
        Next
        Return result
    End Function

#End Region

#Region " Custom Data Methods "

    ''' <summary>
    ''' Deletes, at once, the project's item with this key in this language (the name is spelt as
    ''' its caller spells it).
    ''' </summary>
    Public Sub DeleteByKeyAndLangauge(ByVal MessageProjectPK As Integer, ByVal LanguageCodePage As Integer, ByVal KeyName As String)
        ' Runs immediately against the database; rows already loaded into this object are left as
        ' they are. Any type matches, so a message and a text value sharing the key and language
        ' are both deleted.
        Dim cmd As New SqlCommand("DELETE FROM " & TableNameAndSchema & " WHERE msg_prj_pk = @msg_prj_pk AND msg_language = @msg_language AND msg_key = @msg_key")
        cmd.Parameters.Add("@msg_prj_pk", SqlDbType.Int).Value = MessageProjectPK
        cmd.Parameters.Add("@msg_language", SqlDbType.Int).Value = LanguageCodePage
        cmd.Parameters.Add("@msg_key", SqlDbType.NVarChar).Value = KeyName
        Me.ExecuteNonQuery(cmd)
    End Sub

    ''' <summary>
    ''' Moves one item into another project.
    ''' </summary>
    Public Shared Sub MoveItemToProject(ByVal MessagePK As Integer, ByVal MessageProjectPK As Integer)
        ' A temporary instance supplies TableNameAndSchema and the data source, and the Using
        ' block disposes it afterwards.
        Using items As New MessageItemsBO
            Dim cmd As New SqlCommand("UPDATE " & items.TableNameAndSchema & " SET msg_prj_pk = @msg_prj_pk WHERE msg_pk = @msg_pk")
            cmd.Parameters.Add("@msg_prj_pk", SqlDbType.Int).Value = MessageProjectPK
            cmd.Parameters.Add("@msg_pk", SqlDbType.Int).Value = MessagePK
            ' The affected row count is ignored, so an unknown MessagePK updates nothing and
            ' raises no error.
            items.ExecuteNonQuery(cmd)
        End Using
    End Sub

    ''' <summary>
    ''' One row of counts for a project: distinct keys and rows of messages, of text values, and of
    ''' both together.
    ''' </summary>
    Public Shared Function GetItemTotalsByProject(ByVal MessageProjectPK As Integer) As DataTable
        Using items As New MessageItemsBO
            ' CASE without ELSE yields NULL for other types, which COUNT DISTINCT ignores.
            ' Example: message rows keyed A and A in two languages plus one text row keyed B give
            ' UniqueMessageCount 1, TotalMessageCount 2, UniqueTextValueCount 1,
            ' TotalTextValueCount 1, UniqueKeyCount 2, TotalKeyCount 3. A project with no rows
            ' gives zeros, since COALESCE turns the empty SUMs into 0.
            Dim cmd As New SqlCommand("SELECT " & _
                "COUNT(DISTINCT CASE WHEN msg_type = @message THEN msg_key END) AS UniqueMessageCount, " & _
                "COALESCE(SUM(CASE WHEN msg_type = @message THEN 1 ELSE 0 END), 0) AS TotalMessageCount, " & _
                "COUNT(DISTINCT CASE WHEN msg_type = @text THEN msg_key END) AS UniqueTextValueCount, " & _
                "COALESCE(SUM(CASE WHEN msg_type = @text THEN 1 ELSE 0 END), 0) AS TotalTextValueCount, " & _
                "COUNT(DISTINCT msg_key) AS UniqueKeyCount, COUNT(*) AS TotalKeyCount " & _
                "FROM " & items.TableNameAndSchema & " WHERE msg_prj_pk = @msg_prj_pk")
            cmd.Parameters.Add("@msg_prj_pk", SqlDbType.Int).Value = MessageProjectPK
            ' The enum values are sent as Int parameters, so the SQL follows whatever numbers the
            ' enum holds.
            cmd.Parameters.Add("@message", SqlDbType.Int).Value = CInt(MessageItemType.Message)
            cmd.Parameters.Add("@text", SqlDbType.Int).Value = CInt(MessageItemType.Text)
            ' The Return runs the query before the Using block disposes the temporary instance.
            Return items.GetDataTable(cmd)
        End Using
    End Function

#End Region

#Region " Validation Methods "

    ''' <summary>
    ''' Checks the current row's own key and language.
    ''' </summary>
    Public Function GetKeyCount() As Integer
        Return Me.GetKeyCount(msg_key, msg_language)
    End Function

    ''' <summary>
    ''' Counts rows other than this record that share the key and language, across every item type.
    ''' Example: common repository 1 and this record in project 4 counts matches in projects 1 and
    ''' 4, ignoring one in project 6; a record in project 1 counts matches in any project.
    ''' </summary>
    Public Function GetKeyCount(ByVal KeyName As String, ByVal Language As Integer) As Integer
        Dim oCommand As New SqlCommand, oMPBO As New MessageProjectsBO
        Dim iCommonMessagesProjectID As Integer

        ' Each call fetches the common repository key through a temporary MessageProjectsBO, which
        ' is disposed at once.
        iCommonMessagesProjectID = oMPBO.GetCommonRepositoryPrimaryKey
        oMPBO.Dispose()

        With oCommand
            ' All five parameters are always added; the common-repository branch leaves @commonpk
            ' and @msg_prj_pk unused.
            .Parameters.Add(New SqlParameter("@msg_pk", SqlDbType.Int))
            .Parameters.Add(New SqlParameter("@commonpk", SqlDbType.Int))
            .Parameters.Add(New SqlParameter("@msg_prj_pk", SqlDbType.Int))
            .Parameters.Add(New SqlParameter("@msg_key", SqlDbType.NVarChar))
            .Parameters.Add(New SqlParameter("@msg_language", SqlDbType.Int))

            ' The project-scoped query is chosen whenever this record is outside the common
            ' repository.
            If Not (iCommonMessagesProjectID = msg_prj_pk) Then

                .CommandText = "SELECT Count(*) FROM MessageItems WHERE msg_pk != @msg_pk"
                .CommandText &= " AND (msg_prj_pk = @commonpk OR msg_prj_pk = @msg_prj_pk) AND "
                .CommandText &= "msg_key= @msg_key AND msg_language=@msg_language"

            Else
                .CommandText = "SELECT Count(*) FROM MessageItems WHERE msg_pk != @msg_pk"
                .CommandText &= " AND msg_key=@msg_key AND msg_language=@msg_language"
            End If

            ' The record's own key excludes it from the count, so re-checking a saved row does not
            ' count itself.
            .Parameters("@msg_pk").Value = msg_pk
            .Parameters("@commonpk").Value = iCommonMessagesProjectID
            .Parameters("@msg_prj_pk").Value = msg_prj_pk
            .Parameters("@msg_key").Value = KeyName
            .Parameters("@msg_language").Value = Language

            ' COUNT(*) always returns one row, so the scalar converts to an Integer count, 0 when
            ' nothing matches.
            Return CType(ExecuteScalar(oCommand), Integer)

        End With
    End Function

    ''' <summary>
    ''' Uses the current row's event ID and language; called only from the rule handler.
    ''' </summary>
    Private Function GetEventIDCount() As Integer
        Return GetEventIDCount(msg_event, msg_language)
    End Function

    ''' <summary>
    ''' Counts other Message-type rows with this event ID and language. Unlike GetKeyCount, the scope
    ''' is always the common repository project plus this record's project, even when this record is
    ''' in the common repository, where both arms of the OR name the same project. Rows of other
    ''' types never count, so a text value may hold the same number. Every value placed in the
    ''' SQL text here is an Integer.
    ''' </summary>
    Public Function GetEventIDCount(ByVal EventID As Integer, ByVal Language As Integer) As Integer
        Dim sSQL As String, iCommonMessagesProjectID As Integer
        Dim oMPBO As New MessageProjectsBO

        iCommonMessagesProjectID = oMPBO.GetCommonRepositoryPrimaryKey
        oMPBO.Dispose()

        ' The current msg_pk excludes this record itself, as in GetKeyCount.
        sSQL = "SELECT Count(*) FROM MessageItems WHERE msg_pk != " & Me.msg_pk.ToString
        sSQL &= " AND msg_type=" & CInt(MessageItemType.Message).ToString & " AND (msg_prj_pk = " & CStr(iCommonMessagesProjectID) & " OR "
        sSQL &= "msg_prj_pk =" & Me.msg_prj_pk.ToString & ") AND "
        sSQL &= "msg_event=" & EventID.ToString & " AND "
        sSQL &= "msg_language=" & Language.ToString
        Return CType(ExecuteScalar(sSQL), Integer)

    End Function

    ''' <summary>
    ''' The next event ID is one more than the highest msg_event in the common repository project
    ''' and this record's project, across all types and languages. Example: if the highest value
    ''' among those rows is 41, the result is 42. With no matching rows, MAX yields NULL, the
    ''' conversion throws, and the Catch returns 1. Any other failure of the query is raised.
    ''' The ID is not reserved, so two records numbered before either is saved can get the same
    ''' value, which the duplicate event-ID rule then reports.
    ''' </summary>
    Public Function GetNextEventID() As Integer
        Dim sSQL As String, oMPBO As New MessageProjectsBO
        Dim iNewID As Integer = 0, iCommonMessagesProjectID As Integer

        iCommonMessagesProjectID = oMPBO.GetCommonRepositoryPrimaryKey
        oMPBO.Dispose()
        ' Spans every type and language of both projects, so the same counter serves messages and
        ' text values alike.
        sSQL = "SELECT MAX(msg_event) FROM MessageItems WHERE "
        sSQL &= "(msg_prj_pk = " & iCommonMessagesProjectID & " OR "
        sSQL &= "msg_prj_pk =" & Me.msg_prj_pk.ToString & ")"

        Try
            ' A NULL maximum cannot be converted to Integer, which raises the InvalidCastException
            ' caught below.
            iNewID = CType(ExecuteScalar(sSQL), Integer)
            iNewID += 1
        Catch ex As InvalidCastException
            iNewID = 1 ' No rows returned
        End Try
        Return iNewID
    End Function

#End Region

#Region " CheckRulesOnCurrentRow Event Handlers "

    ''' <summary>
    ''' Runs for the current row during rule checking. The key rule applies to every message type;
    ''' the event-ID and custom-button rules apply only to messages.
    ''' </summary>
    Private Sub MessageItemsBO_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs) Handles Me.CheckRulesOnCurrentRow

        ' Runs a count query, plus the common-repository lookup, every time the current row is
        ' checked.
        If Me.GetKeyCount > 0 Then
            AddBrokenRule("msg_key", "A key with this name already exists.")
        End If

        ' Only message rows face the event-ID and custom-button rules; the key check above applies
        ' to all types.
        If msg_type = MessageItemType.Message Then

            ' Zero counts as no event ID. SetDefaultValues does not assign msg_event, so a new
            ' message needs one set, for example from GetNextEventID.
            If msg_event = 0 Then
                AddBrokenRule("msg_event", "Event ID is a required field.")
            End If

            ' This check also runs when the ID is 0, so a missing ID can be reported as a
            ' duplicate as well if other message rows hold 0. Both messages then land on msg_event.
            If Me.GetEventIDCount > 0 Then
                AddBrokenRule("msg_event", "An event ID with this value already exists.")
            End If

            ' AndAlso means Trim is reached only for custom-function messages; whitespace-only
            ' text counts as empty, and a DBNull throws when read.
            If msg_function = MessageFunctionType.Custom AndAlso msg_custombuttons.Trim.Length = 0 Then
                AddBrokenRule("msg_custombuttons", "When using a custom function type, the buttons must be specified.")
            End If

        End If

    End Sub


#End Region

#Region " SetDefaultValues Event Handlers "

    ''' <summary>
    ''' Defaults for a new record. Created and modified each take local time from a separate Now
    ''' call, so they can differ slightly. msg_key, msg_text, msg_event, msg_type and msg_prj_pk are
    ''' left to the caller. The first two are required fields, and msg_event is required for
    ''' messages.
    ''' </summary>
    Private Sub MessageItemsBO_SetDefaultValues() Handles Me.SetDefaultValues
        ' Only these nine fields get values; the summary above names those left to callers.
        msg_created = System.DateTime.Now
        msg_function = 1
        msg_icon = 1
        ' The integer 1033 becomes the language new records start with, compared by the same
        ' integer in the language filters and both duplicate checks.
        msg_language = 1033
        msg_modified = System.DateTime.Now
        msg_sound = 1
        ' Timeout, width and height start at zero, the same value SetDefaultValues gives all
        ' three.
        msg_timeout = 0
        msg_width = 0
        msg_height = 0

    End Sub

#End Region

End Class
