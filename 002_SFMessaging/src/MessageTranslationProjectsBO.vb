' Maps rows of the dbo.MessageTranslationProjects table onto a StrataFrame business object,
' exposing each column as a typed property that reads and writes CurrentRow. A shared constructor
' builds the field lists, type maps, lengths, enum map and property descriptors once per type, and
' every instance reads them through its overridden properties. Each instance constructor runs
' InitializeComponent, which registers four required fields, and then AddHandlers. AddHandlers
' wires up a rule that rejects equal from and to code pages, and a default that stamps the
' creation time. FillAll loads every row ordered by title.
Option Strict On
Option Explicit On

Imports System
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data

''' <summary>
''' Business object for one table. The instance holds only designer components; all column metadata
''' lives in shared fields built once in the shared constructor.
''' </summary>
<Serializable()> _
Public Class MessageTranslationProjectsBO
    Inherits MicroFour.StrataFrame.Business.BusinessLayer

    'IMPORTANT: If you add fields that are Forign Keys in a child table
    '           make sure you check all relevent Parent and Child 
    '           relationships of this table for proper cascading updates

    'This class is based on a Component.  The following code is
    'Required by the Component Designer

    'Component overrides dispose to run the code in the Business
    'Layer Base Class before performing it's own cleanup process

    'You can modify your code in the Dispose procedure at your 
    'own discretion.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose. The base class cleanup
        ' always runs afterwards, whichever way this was called.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base dispose comes last, so the base class can still use this instance's state while
        ' the local components are released first.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Compnent Designer
    Private components As System.ComponentModel.IContainer

    'Required by the Component Designer
    'Modify this procedure in the Component Designer only
    'Otherwise, make sure it does not get changed
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        Dim _mtp_prj_pk As New MicroFour.StrataFrame.Business.RequiredField()
        Dim _mtp_title As New MicroFour.StrataFrame.Business.RequiredField()
        Dim _mtp_fromcodepage As New MicroFour.StrataFrame.Business.RequiredField()
        Dim _mtp_tocodepage As New MicroFour.StrataFrame.Business.RequiredField()
        
        '
        '_mtp_prj_pk
        '
        _mtp_prj_pk.FieldName = "mtp_prj_pk"
        _mtp_prj_pk.FieldType = System.Data.SqlDbType.Int
        '
        '_mtp_title
        '
        _mtp_title.FieldName = "mtp_title"
        _mtp_title.FieldType = System.Data.SqlDbType.Text
        '
        '_mtp_fromcodepage
        '
        _mtp_fromcodepage.FieldName = "mtp_fromcodepage"
        _mtp_fromcodepage.FieldType = System.Data.SqlDbType.Int
        '
        '_mtp_tocodepage
        '
        _mtp_tocodepage.FieldName = "mtp_tocodepage"
        _mtp_tocodepage.FieldType = System.Data.SqlDbType.Int
        Me.RequiredFields.AddRange(New MicroFour.StrataFrame.Business.RequiredField() {_mtp_prj_pk, _mtp_title, _mtp_fromcodepage, _mtp_tocodepage})
        'NOTE: The following procedure is required by the Component Designer
        'It can be modified using the Component Designer.  Do not modify it
        'using the code editor.
    End Sub

    ''' <summary>
    ''' Hidden from the property grid and from designer serialization. The required-field list is
    ''' filled in code by InitializeComponent with mtp_prj_pk, mtp_title, mtp_fromcodepage and
    ''' mtp_tocodepage. mtp_pk and mtp_created are not in that list.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
            MyBase.RequiredFields() = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the base relationship. It is hidden from the designer in the same
    ''' way as RequiredFields.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
            MyBase.ParentRelationship = Value
        End Set
    End Property

#Region " Business Layer Overrides "
    ''' <summary>
    ''' The bracketed column list must name the same six columns, in the same order, as
    ''' CreateTableSchema, AllFieldsList and the enum.
    ''' </summary>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[mtp_pk],[mtp_prj_pk],[mtp_title],[mtp_fromcodepage],[mtp_tocodepage],[mtp_created]"
        End Get
    End Property
    ''' <summary>
    ''' Fixed database key string that the base class receives for this table.
    ''' </summary>
    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrame"
        End Get
    End Property
    ''' <summary>
    ''' Returns the shared single-element array that holds only mtp_pk. Every instance gets the same
    ''' array object.
    ''' </summary>
    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property
    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "MessageTranslationProjects"
        End Get
    End Property
    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property
    ''' <summary>
    ''' Builds the in-memory column set with CLR types matching the property getters. mtp_title is
    ''' String, mtp_created is DateTime, and the rest are Int32.
    ''' </summary>
    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        ' In VB the bound 5 gives six slots, indices 0 to 5, one for each column.
        Dim _schemaArray(5) As System.Data.DataColumn
        _schemaArray(0) = New System.Data.DataColumn("mtp_pk", GetType(System.Int32))
        _schemaArray(1) = New System.Data.DataColumn("mtp_prj_pk", GetType(System.Int32))
        _schemaArray(2) = New System.Data.DataColumn("mtp_title", GetType(System.String))
        _schemaArray(3) = New System.Data.DataColumn("mtp_fromcodepage", GetType(System.Int32))
        _schemaArray(4) = New System.Data.DataColumn("mtp_tocodepage", GetType(System.Int32))
        _schemaArray(5) = New System.Data.DataColumn("mtp_created", GetType(System.DateTime))
       
        Return _schemaArray
    End Function

    ''' <summary>
    ''' One member per column in table order, plus CUSTOM_FIELD, which has no column. It is the type
    ''' that broken rules and field security refer to.
    ''' </summary>
    Enum MessageTranslationProjectsBOFieldNames
        mtp_pk
        mtp_prj_pk
        mtp_title
        mtp_fromcodepage
        mtp_tocodepage
        mtp_created
        ''' <summary>
        ''' CUSTOM_FIELD appears only in the enum and in _FieldEnums, which is why that map holds
        ''' seven entries while the other maps hold six.
        ''' </summary>
        CUSTOM_FIELD
    End Enum
    ''' <summary>
    ''' These overloads forward unchanged to the base. The enum versions let callers such as the
    ''' code-page rule name a field without a string literal.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal Field as MessageTranslationProjectsBOFieldNames, ByVal ErrorMessage as string)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub
    Protected Overloads Sub AddBrokenRule(ByVal FieldName as string, ByVal ErrorMessage as string)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub
    ''' <summary>
    ''' The key versions take a message key rather than literal text. The lookup of that key is left
    ''' to the base class.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field as MessageTranslationProjectsBOFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub
    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName as string, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub
    ''' <summary>
    ''' The shared field metadata accessors below hand out the same collections to every instance. A
    ''' change made through one instance's reference is therefore seen by all instances.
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
    ''' <summary>
    ''' Maps column names to enum members, including CUSTOM_FIELD, so a string field name can be
    ''' turned back into MessageTranslationProjectsBOFieldNames.
    ''' </summary>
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

#End Region

#Region " BO Field Definitions "

    ''' <summary>
    ''' The getter has no DBNull check, so CInt throws InvalidCastException if mtp_pk is DBNull in
    ''' the current row.
    ''' </summary>
    <System.ComponentModel.Description("Primary Key")> _
     <System.ComponentModel.Browsable(False)> _
     <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
     <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property mtp_pk() As Integer
        Get
            Return CInt(CurrentRow("mtp_pk"))
        End Get
        Set(ByVal Value As Integer)
            CurrentRow("mtp_pk") = Value
        End Set
    End Property

    ''' <summary>
    ''' Like mtp_pk, a DBNull value makes CInt throw rather than return a default.
    ''' </summary>
    <System.ComponentModel.Description("Message Project Key")> _
     <System.ComponentModel.Browsable(False)> _
     <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
     <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property mtp_prj_pk() As Integer
        Get
            Return CInt(CurrentRow("mtp_prj_pk"))
        End Get
        Set(ByVal Value As Integer)
            CurrentRow("mtp_prj_pk") = Value
        End Set
    End Property

    <System.ComponentModel.Description("Translation Project Title")> _
     <System.ComponentModel.Browsable(false)> _
     <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
     <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property mtp_title() As String
        Get
            ' CType from DBNull to String throws InvalidCastException, so a row whose title is
            ' still DBNull cannot be read through this property.
            Return CType(CurrentRow("mtp_title"), String)
        End Get
        Set(ByVal Value As String)
            CurrentRow("mtp_title") = Value
        End Set
    End Property

    <System.ComponentModel.Description("Language From Code Page")> _
     <System.ComponentModel.Browsable(False)> _
     <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
     <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property mtp_fromcodepage() As Integer
        Get
            ' Unlike the key and title getters, both code-page getters turn DBNull into 0. A row
            ' with no code page set therefore reads as 0 instead of throwing.
            Dim _myData As Object = CurrentRow("mtp_fromcodepage")
            ' Returning 0 for DBNull feeds straight into the equality rule. A new row with neither
            ' code page set reads 0 and 0 and fails validation.
            If _myData Is System.DBNull.Value Then Return 0
            Return CInt(_myData)
        End Get
        Set(ByVal Value As Integer)
            CurrentRow("mtp_fromcodepage") = Value
        End Set
    End Property

    <System.ComponentModel.Description("Langauge To Code Page")> _
     <System.ComponentModel.Browsable(False)> _
     <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
     <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property mtp_tocodepage() As Integer
        Get
            ' Same DBNull-to-0 mapping as mtp_fromcodepage. Both sides of the rule are
            ' null-tolerant in the same way.
            Dim _myData As Object = CurrentRow("mtp_tocodepage")
            If _myData Is System.DBNull.Value Then Return 0
            Return CInt(_myData)
        End Get
        Set(ByVal Value As Integer)
            CurrentRow("mtp_tocodepage") = Value
        End Set
    End Property

    <System.ComponentModel.Description("Time Stamp")> _
     <System.ComponentModel.Browsable(False)> _
     <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditorAttribute()> _
     <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property mtp_created() As System.DateTime
        Get
            ' SetDefaultValues fills this field on new rows. A row that gets no value there still
            ' holds DBNull, and this CType then throws.
            Return CType(CurrentRow("mtp_created"), System.DateTime)
        End Get
        Set(ByVal Value As System.DateTime)
            CurrentRow("mtp_created") = Value
        End Set
    End Property

#End Region

#Region " Field Security " 

    ''' <summary>
    ''' Returns the field enum type, so field references for this object use
    ''' MessageTranslationProjectsBOFieldNames.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(MessageTranslationProjectsBOFieldNames)
    End Function
    ''' <summary>
    ''' Returns the derived args type, which is the type RaiseCheckFieldSecurityEvent casts incoming
    ''' arguments to.
    ''' </summary>
    Public Overrides Function GetFieldSecurityEventArgsType() As System.Type
        Return GetType(CheckMessageTranslationProjectsBOFieldSecurityEventArgs)
    End Function
    ''' <summary>
    ''' Shadows the base event, so subscribers receive the typed args and can read FieldToCheck as
    ''' an enum value.
    ''' </summary>
    Public Shadows Event CheckFieldSecurity( _
        ByVal e As CheckMessageTranslationProjectsBOFieldSecurityEventArgs)
    Protected Overrides Sub RaiseCheckFieldSecurityEvent(ByVal e As CheckFieldSecurityEventArgs)
        ' The CType throws InvalidCastException if e is not a
        ' CheckMessageTranslationProjectsBOFieldSecurityEventArgs. Callers must pass the derived
        ' type.
        RaiseEvent CheckFieldSecurity(CType(e, CheckMessageTranslationProjectsBOFieldSecurityEventArgs))
    End Sub
    ''' <summary>
    ''' Adds only a typed view of the base Field value. Everything else comes from
    ''' CheckFieldSecurityEventArgs.
    ''' </summary>
    Public Class CheckMessageTranslationProjectsBOFieldSecurityEventArgs
        Inherits CheckFieldSecurityEventArgs
        Public ReadOnly Property FieldToCheck() As MessageTranslationProjectsBOFieldNames
            Get
                ' Converts the base Field value to this object's enum, so handlers can compare
                ' against MessageTranslationProjectsBOFieldNames members directly.
                Return CType(MyBase.Field, MessageTranslationProjectsBOFieldNames)
            End Get
        End Property
    End Class

#End Region

#Region " BO Property Descriptors " 

    ''' <summary>
    ''' Shared array that holds the one key column. It is returned as-is by PrimaryKeyFields.
    ''' </summary>
    Private Shared _PrimaryKeyFields() As String = New String() {"mtp_pk"}

    Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)
    Private Shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
    Private Shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
    Private Shared _FieldLengths As System.Collections.Generic.Dictionary(Of String, Integer)
    Private Shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String, Integer)

    ''' <summary>
    ''' Starts False. Only the AreCustomDescriptorsEvaluated getter changes it, and the getter sets
    ''' it True on its first read.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    ''' <summary>
    ''' Filled in the shared constructor with one descriptor per column, keyed by column name.
    ''' </summary>
    Private Shared _PropertyDescriptors As PropertyDescriptorDictionary
    ''' <summary>
    ''' Shared by every descriptor class below as its ComponentType, so all six report
    ''' MessageTranslationProjectsBO as the owning type.
    ''' </summary>
    Private Shared _ComponentType As Type = GetType(MessageTranslationProjectsBO)

    ''' <summary>
    ''' Runs once, before the type is first used. It builds every shared map, so their keys must
    ''' stay in step with AllFieldNames, CreateTableSchema and the enum when a column is added.
    ''' </summary>
    Shared Sub New()
        ' Eleven is the initial capacity. Six descriptors are added.
        _PropertyDescriptors = New PropertyDescriptorDictionary(11)
        _PropertyDescriptors.Add("mtp_pk", New Field_mtp_pk_Descriptor())
        _PropertyDescriptors.Add("mtp_prj_pk", New Field_mtp_prj_pk_Descriptor())
        _PropertyDescriptors.Add("mtp_title", New Field_mtp_title_Descriptor())
        _PropertyDescriptors.Add("mtp_fromcodepage", New Field_mtp_fromcodepage_Descriptor())
        _PropertyDescriptors.Add("mtp_tocodepage", New Field_mtp_tocodepage_Descriptor())
        _PropertyDescriptors.Add("mtp_created", New Field_mtp_created_Descriptor())
        ' The list order follows table order, which matches AllFieldNames and CreateTableSchema.
        _AllFieldsList = New System.Collections.Generic.List(Of String)(6)
        _AllFieldsList.Add("mtp_pk")
        _AllFieldsList.Add("mtp_prj_pk")
        _AllFieldsList.Add("mtp_title")
        _AllFieldsList.Add("mtp_fromcodepage")
        _AllFieldsList.Add("mtp_tocodepage")
        _AllFieldsList.Add("mtp_created")
        _FieldDbTypes = New System.Collections.Generic.Dictionary(Of String, System.Data.DbType)(6)
        _FieldDbTypes.Add("mtp_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("mtp_prj_pk", System.Data.DbType.Int32)
        _FieldDbTypes.Add("mtp_title", System.Data.DbType.AnsiString)
        _FieldDbTypes.Add("mtp_fromcodepage", System.Data.DbType.Int32)
        _FieldDbTypes.Add("mtp_tocodepage", System.Data.DbType.Int32)
        _FieldDbTypes.Add("mtp_created", System.Data.DbType.DateTime)
        ' Capacity seven matches the seven entries: six columns plus CUSTOM_FIELD.
        _FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(7)
        _FieldEnums.Add("mtp_pk", MessageTranslationProjectsBOFieldNames.mtp_pk)
        _FieldEnums.Add("mtp_prj_pk", MessageTranslationProjectsBOFieldNames.mtp_prj_pk)
        _FieldEnums.Add("mtp_title", MessageTranslationProjectsBOFieldNames.mtp_title)
        _FieldEnums.Add("mtp_fromcodepage", MessageTranslationProjectsBOFieldNames.mtp_fromcodepage)
        _FieldEnums.Add("mtp_tocodepage", MessageTranslationProjectsBOFieldNames.mtp_tocodepage)
        _FieldEnums.Add("mtp_created", MessageTranslationProjectsBOFieldNames.mtp_created)
        _FieldEnums.Add("CUSTOM_FIELD", MessageTranslationProjectsBOFieldNames.CUSTOM_FIELD)
        ' Per-column length values, listed in table order for the same six columns.
        _FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(6)
        _FieldLengths.Add("mtp_pk", 4)
        _FieldLengths.Add("mtp_prj_pk", 4)
        _FieldLengths.Add("mtp_title", 512)
        _FieldLengths.Add("mtp_fromcodepage", 4)
        _FieldLengths.Add("mtp_tocodepage", 4)
        _FieldLengths.Add("mtp_created", 8)
        ' Per-column integer codes, listed in table order for the same six columns.
        _FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(6)
        _FieldNativeDbTypes.Add("mtp_pk", 8)
        _FieldNativeDbTypes.Add("mtp_prj_pk", 8)
        _FieldNativeDbTypes.Add("mtp_title", 22)
        _FieldNativeDbTypes.Add("mtp_fromcodepage", 8)
        _FieldNativeDbTypes.Add("mtp_tocodepage", 8)
        _FieldNativeDbTypes.Add("mtp_created", 4)
    End Sub

    ''' <summary>
    ''' The getter changes state as it reads. The first read returns False, and every later read
    ''' from any instance returns True, because the flag is shared.
    ''' </summary>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            ' The old value is saved before the flag is set, so the caller sees False exactly once
            ' per type.
            Dim _returnValue As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return _returnValue
        End Get
    End Property

    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

    ''' <summary>
    ''' Each descriptor reads and writes one column through the typed property on the business
    ''' object. Data binding therefore goes through the same getters and setters, including their
    ''' DBNull behavior.
    ''' </summary>
    Private Class Field_mtp_pk_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("mtp_pk")
        End Sub
        ''' <summary>
        ''' Casts the component to the business object; a different object type makes the CType
        ''' throw. The value is then read through mtp_pk.
        ''' </summary>
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, MessageTranslationProjectsBO)).mtp_pk
        End Function
        ''' <summary>
        ''' CType converts the incoming object to Integer before the property setter writes it to
        ''' CurrentRow. A value that cannot be converted throws.
        ''' </summary>
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageTranslationProjectsBO).mtp_pk() = CType(Value, Integer)
        End Sub
        ''' <summary>
        ''' Reports Integer, matching the property type and the Int32 schema column.
        ''' </summary>
        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return _PropertyType
            End Get
        End Property
        ''' <summary>
        ''' Returns the shared _ComponentType instead of holding a copy per descriptor.
        ''' </summary>
        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as the mtp_pk descriptor, for mtp_prj_pk, with an Integer property type.
    ''' </summary>
    Private Class Field_mtp_prj_pk_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("mtp_prj_pk")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, MessageTranslationProjectsBO)).mtp_prj_pk
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageTranslationProjectsBO).mtp_prj_pk() = CType(Value, Integer)
        End Sub
        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for mtp_title, with a String property type, so reads of a DBNull title throw
    ''' through the getter.
    ''' </summary>
    Private Class Field_mtp_title_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("mtp_title")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, MessageTranslationProjectsBO)).mtp_title
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageTranslationProjectsBO).mtp_title() = CType(Value, String)
        End Sub
        Private _PropertyType As Type = GetType(String)
        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for mtp_fromcodepage. GetValue returns 0 for DBNull because it goes through the
    ''' null-tolerant getter.
    ''' </summary>
    Private Class Field_mtp_fromcodepage_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("mtp_fromcodepage")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, MessageTranslationProjectsBO)).mtp_fromcodepage
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageTranslationProjectsBO).mtp_fromcodepage() = CType(Value, Integer)
        End Sub
        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for mtp_tocodepage, which also returns 0 for DBNull through its getter.
    ''' </summary>
    Private Class Field_mtp_tocodepage_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("mtp_tocodepage")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, MessageTranslationProjectsBO)).mtp_tocodepage
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType(component, MessageTranslationProjectsBO).mtp_tocodepage() = CType(Value, Integer)
        End Sub
        Private _PropertyType As Type = GetType(Integer)
        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for mtp_created, using Date, which in VB is the same type as System.DateTime.
    ''' </summary>
    Private Class Field_mtp_created_Descriptor
        Inherits FieldPropertyDescriptor
        Public Sub New()
            MyBase.New("mtp_created")
        End Sub
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (CType(component, MessageTranslationProjectsBO)).mtp_created
        End Function
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CType converts the value to Date. An incompatible value throws before anything is
            ' written to the row.
            CType(component, MessageTranslationProjectsBO).mtp_created() = CType(Value, Date)
        End Sub
        Private _PropertyType As Type = GetType(Date)
        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return _PropertyType
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class


#End Region

#Region " Class Methods " 

    ''' <summary>
    ''' Each constructor runs InitializeComponent and then AddHandlers, so every instance gets the
    ''' required fields and both event handlers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New()
        MyBase.New()
        Me.InitializeComponent()
          ' Without this call the code-page rule and the creation-time default would never run for
          ' this instance.
          Call AddHandlers()
    End Sub
    ''' <summary>
    ''' VB calls the parameterless base constructor here implicitly. Adding this instance to the
    ''' container lets the container dispose it, and a Nothing container throws
    ''' NullReferenceException.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' This runs before InitializeComponent, so the instance is already in the container when
        ' required fields and handlers are set up.
        Container.Add(Me)
        Me.InitializeComponent()
        Call AddHandlers()
    End Sub

    ''' <summary>
    ''' The deserialization path builds required fields and handlers the same way as the other
    ''' constructors, after the base restores its state from info.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        Me.InitializeComponent()
        Call AddHandlers()
    End Sub

 
#End Region

#Region " Additional BO Methods and Event Handlers "

    ''' <summary>
    ''' Each handler is attached once per instance, because each constructor calls this once.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler Me.CheckRulesOnCurrentRow, AddressOf MessageTranslationProjects_CheckRulesOnCurrentRow
        AddHandler Me.SetDefaultValues, AddressOf MessageTranslationProjects_SetDefaultValues
    End Sub
    ''' <summary>
    ''' Loads every row with no filter, sorted by title, through the base FillDataTable.
    ''' </summary>
    Public Sub FillAll()
        FillDataTable("SELECT * FROM messagetranslationprojects ORDER BY mtp_title")
    End Sub
    ''' <summary>
    ''' Runs when the base checks rules on the current row. It flags both code-page fields so that
    ''' each one shows the same message.
    ''' </summary>
    Private Sub MessageTranslationProjects_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)
        ' Compares the getter values, so DBNull counts as 0. For example, from 5 and to 5 breaks
        ' the rule, while from 5 and to 7 passes. Two unset fields read 0 and 0 and also break it.
        If Me.mtp_fromcodepage = Me.mtp_tocodepage Then
            Me.AddBrokenRule(MessageTranslationProjectsBO.MessageTranslationProjectsBOFieldNames.mtp_tocodepage, "The From and To languages cannot be the same.")
            Me.AddBrokenRule(MessageTranslationProjectsBO.MessageTranslationProjectsBOFieldNames.mtp_fromcodepage, "The From and To languages cannot be the same.")
        End If
    End Sub
    ''' <summary>
    ''' Stamps mtp_created with the local time when the base asks for defaults, so the field starts
    ''' with a value instead of DBNull.
    ''' </summary>
    Private Sub MessageTranslationProjects_SetDefaultValues()
        Me.mtp_created = System.DateTime.Now
    End Sub
#End Region

End Class
