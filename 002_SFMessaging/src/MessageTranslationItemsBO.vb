' Maps rows of the dbo.MessageTranslationItems table to a StrataFrame business object, where each
' row links a message (mti_msg_pk) to a translation project (mti_mtp_pk) with a category and a
' creation time. Typed properties read and write the current row directly, and nested descriptor
' classes expose those same properties to data binding. The shared constructor builds the field
' metadata once per type (descriptors, field list, DbTypes, enum map, lengths, native codes), and
' every instance returns those same objects through its overrides. Each constructor runs
' InitializeComponent and then AddHandlers. IsInExistingProject runs a count query against the
' table.
Imports MicroFour.StrataFrame.Business

''' <summary>
''' SFMessaging.MessageTranslationItemsBO
''' </summary>
<Serializable()> _
Public Class MessageTranslationItemsBO
	Inherits BusinessLayer

	''' <summary>
	''' Holds designer components; Dispose releases it only when it is not Nothing.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' When disposing is False, as on a finalizer path, the managed container is left alone and
		' only the base dispose runs.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' Runs on both paths, so the base always gets its dispose call whatever the disposing flag
		' says.
		MyBase.Dispose(disposing)
	End Sub


	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeComponent()
		Me.ParentRelationship = New MicroFour.StrataFrame.Business.BusinessParentRelationship() With { _
			.ForeignKeyField = New String() {"mti_mtp_pk"}, _
			.ParentBusinessObjectType = "SFMessaging.MessageTranslationProjectsBO", _
			.ParentPrimaryKeyField = New String() {"mtp_pk"} _
		}
	End Sub



#Region "Base Class Property Overrides"

	''' <summary>
	''' Passes straight through to the base; the attributes only hide it from the property grid and
	''' from designer code serialization.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public Overloads Overrides Property RequiredFields() As MicroFour.StrataFrame.Business.RequiredFieldsCollection
		Get
			Return MyBase.RequiredFields
		End Get
		Set(ByVal Value As MicroFour.StrataFrame.Business.RequiredFieldsCollection)
			MyBase.RequiredFields = Value
		End Set
	End Property

	''' <summary>
	''' InitializeComponent assigns the relationship through this setter, which stores it on the
	''' base unchanged.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public Overloads Overrides Property ParentRelationship() As MicroFour.StrataFrame.Business.IBusinessParentRelationship
		Get
			Return MyBase.ParentRelationship
		End Get
		Set(ByVal Value As MicroFour.StrataFrame.Business.IBusinessParentRelationship)
			MyBase.ParentRelationship = Value
		End Set
	End Property

	''' <summary>
	''' The bracketed names follow the same order as CreateTableSchema, the field enum and
	''' _AllFieldsList, so a new column has to be added in all of these places.
	''' </summary>
	Protected Overrides ReadOnly Property AllFieldNames() As String
		Get
			Return "[mti_pk],[mti_mtp_pk],[mti_msg_pk],[mti_category],[mti_created]"
		End Get
	End Property

	Public Overrides ReadOnly Property Database() As String
		Get
			Return "StrataFrame"
		End Get
	End Property

	''' <summary>
	''' One shared array serves every instance, and the property hands out this same reference
	''' rather than a copy.
	''' </summary>
	Private Shared _PrimaryKeyFields() As String = New String() {"mti_pk"}
	Public Overrides ReadOnly Property PrimaryKeyFields() As String()
		Get
			Return _PrimaryKeyFields
		End Get
	End Property

	Public Overrides ReadOnly Property TableName() As String
		Get
			Return "MessageTranslationItems"
		End Get
	End Property

	Public Overrides ReadOnly Property TableSchema() As String
		Get
			Return "dbo"
		End Get
	End Property

	''' <summary>
	''' Columns(4) gives five slots (0 to 4) because VB array bounds are upper bounds. The CLR types
	''' here match _FieldDbTypes: three Int32 keys, a string category and a DateTime.
	''' </summary>
	Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
		Dim Columns(4) As System.Data.DataColumn
		Columns(0) = New System.Data.DataColumn("mti_pk", GetType(System.Int32))
		Columns(1) = New System.Data.DataColumn("mti_mtp_pk", GetType(System.Int32))
		Columns(2) = New System.Data.DataColumn("mti_msg_pk", GetType(System.Int32))
		Columns(3) = New System.Data.DataColumn("mti_category", GetType(System.String))
		Columns(4) = New System.Data.DataColumn("mti_created", GetType(System.DateTime))
		Return Columns
	End Function

#End Region

#Region "AddBrokenRule Overrides"


	''' <summary>
	''' The enum overload gives compile-checked field names, and the string overload accepts any
	''' name. Both only forward to the base.
	''' </summary>
	Protected Overloads Sub AddBrokenRule(ByVal Field As MessageTranslationItemsBOFieldNames, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule(Field, ErrorMessage)
	End Sub

	Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule(FieldName, ErrorMessage)
	End Sub


	''' <summary>
	''' These overloads pass a message key instead of literal text and are otherwise the same as
	''' AddBrokenRule.
	''' </summary>
	Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As MessageTranslationItemsBOFieldNames, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
	End Sub

	Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
	End Sub


#End Region

#Region "MessageTranslationItemsBOFieldNames Enum"


	''' <summary>
	''' Members follow the column order. CUSTOM_FIELD has no column and appears only in _FieldEnums,
	''' which is why that map has six entries while the other collections have five.
	''' </summary>
	Public Enum MessageTranslationItemsBOFieldNames
		mti_pk
		mti_mtp_pk
		mti_msg_pk
		mti_category
		mti_created
		CUSTOM_FIELD
	End Enum
#End Region

#Region "Private Fields Collections"

	''' <summary>
	''' The field-metadata collections are shared. The shared constructor fills them before any
	''' instance exists, and each property below returns the same shared object to every instance.
	''' </summary>
	Private Shared _AllFieldsList As List(Of String)
	Public Overrides ReadOnly Property AllFieldsList() As List(Of String)
		Get
			Return _AllFieldsList
		End Get
	End Property

	Private shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String,  System.Data.DbType)
	Public Overrides ReadOnly Property FieldDbTypes() As Dictionary(Of String, System.Data.DbType)
		Get
			Return _FieldDbTypes
		End Get
	End Property

	Private shared _FieldEnums As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
	Public Overrides ReadOnly Property FieldEnums() As MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary
		Get
			Return _FieldEnums
		End Get
	End Property

	Private shared _FieldLengths As System.Collections.Generic.Dictionary(Of String,  Integer)
	Public Overrides ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
		Get
			Return _FieldLengths
		End Get
	End Property

	''' <summary>
	''' Holds one integer code per field, set in the shared constructor; this class only stores and
	''' returns them.
	''' </summary>
	Private shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String,  Integer)
	Public Overrides ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
		Get
			Return _FieldNativeDbTypes
		End Get
	End Property

#End Region

#Region "Fields"


	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor(), System.ComponentModel.Description("Primary Key")> _
	Public Property mti_pk() As Integer
		Get
			' CInt on the raw row value throws InvalidCastException if the column holds DBNull,
			' and the setter writes to the row with no checks.
			Return CInt(CurrentRow("mti_pk"))
		End Get
		Set(ByVal Value As Integer)
			CurrentRow("mti_pk") = Value
		End Set
	End Property


	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor(), System.ComponentModel.Description("Project Foreign Key")> _
	Public Property mti_mtp_pk() As Integer
		Get
			Return CInt(CurrentRow("mti_mtp_pk"))
		End Get
		Set(ByVal Value As Integer)
			CurrentRow("mti_mtp_pk") = Value
		End Set
	End Property


	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor(), System.ComponentModel.Description("Message Foreign Key")> _
	Public Property mti_msg_pk() As Integer
		Get
			Return CInt(CurrentRow("mti_msg_pk"))
		End Get
		Set(ByVal Value As Integer)
			CurrentRow("mti_msg_pk") = Value
		End Set
	End Property


	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor(), System.ComponentModel.Description("Category")> _
	Public Property mti_category() As String
		Get
			' CStr throws if the column holds DBNull, so a null category cannot be read through
			' this property.
			Return CStr(CurrentRow("mti_category"))
		End Get
		Set(ByVal Value As String)
			CurrentRow("mti_category") = Value
		End Set
	End Property


	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor(), System.ComponentModel.Description("Time Stamp")> _
	Public Property mti_created() As Date
		Get
			' Like the other getters, CDate fails on a DBNull value. The setter stores the Date as
			' given.
			Return CDate((CurrentRow("mti_created")))
		End Get
		Set(ByVal Value As Date)
			CurrentRow("mti_created") = Value
		End Set
	End Property


#End Region

#Region "Base Class Property Methods"

	''' <summary>
	''' Reports which enum maps field names to values for this object. It is the same enum that
	''' _FieldEnums is built from.
	''' </summary>
	Public Overrides Function GetFieldEnumType() As System.Type
		Return GetType(MessageTranslationItemsBOFieldNames)
	End Function

	''' <summary>
	''' Names the args type that the DirectCast in RaiseCheckFieldSecurityEvent requires.
	''' </summary>
	Public Overrides Function GetFieldSecurityEventArgsType() As System.Type
		Return GetType(CheckMessageTranslationItemsBOFieldSecurityEventArgs)
	End Function

#End Region

#Region " CheckFieldSecurity Event "

	Public Class CheckMessageTranslationItemsBOFieldSecurityEventArgs
		Inherits MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs

		''' <summary>
		''' Re-types the base Field value as this object's field enum so handlers can switch on
		''' named members.
		''' </summary>
		Public ReadOnly Property FieldToCheck() As MessageTranslationItemsBO.MessageTranslationItemsBOFieldNames
			Get
				Return CType(MyBase.Field, MessageTranslationItemsBO.MessageTranslationItemsBOFieldNames)
			End Get
		End Property

	End Class


	Public Event CheckFieldSecurity(ByVal e As CheckMessageTranslationItemsBOFieldSecurityEventArgs)

	Protected Overrides Sub RaiseCheckFieldSecurityEvent(ByVal e As CheckFieldSecurityEventArgs)
		' DirectCast succeeds only when e is a
		' CheckMessageTranslationItemsBOFieldSecurityEventArgs or a subclass of it; a plain base
		' args object throws InvalidCastException.
		RaiseEvent CheckFieldSecurity(DirectCast(e, CheckMessageTranslationItemsBOFieldSecurityEventArgs))
	End Sub

#End Region

#Region "FieldDescriptors"

	''' <summary>
	''' Each descriptor goes through the typed property rather than the row, so the getter's DBNull
	''' behaviour applies to bound reads. SetValue converts with CInt, so a Nothing value is stored
	''' as 0.
	''' </summary>
	Private Class Field_mti_pk_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor

		Private _PropertyType As System.Type

		Public Sub New()
			MyBase.New("mti_pk")
			_PropertyType = GetType(Integer)
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, MessageTranslationItemsBO).mti_pk
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, MessageTranslationItemsBO).mti_pk = CInt(Value)
		End Sub

		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		''' <summary>
		''' Returns the outer class's shared _ComponentType. All five descriptors report
		''' MessageTranslationItemsBO as their component.
		''' </summary>
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return _ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Same shape as the mti_pk descriptor, bound to the project foreign key.
	''' </summary>
	Private Class Field_mti_mtp_pk_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor

		Private _PropertyType As System.Type

		Public Sub New()
			MyBase.New("mti_mtp_pk")
			_PropertyType = GetType(Integer)
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, MessageTranslationItemsBO).mti_mtp_pk
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, MessageTranslationItemsBO).mti_mtp_pk = CInt(Value)
		End Sub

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
	''' Same shape as the mti_pk descriptor, bound to the message foreign key.
	''' </summary>
	Private Class Field_mti_msg_pk_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor

		Private _PropertyType As System.Type

		Public Sub New()
			MyBase.New("mti_msg_pk")
			_PropertyType = GetType(Integer)
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, MessageTranslationItemsBO).mti_msg_pk
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			DirectCast(component, MessageTranslationItemsBO).mti_msg_pk = CInt(Value)
		End Sub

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
	''' The only string descriptor; _PropertyType is String rather than Integer.
	''' </summary>
	Private Class Field_mti_category_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor

		Private _PropertyType As System.Type

		Public Sub New()
			MyBase.New("mti_category")
			_PropertyType = GetType(String)
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, MessageTranslationItemsBO).mti_category
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' CStr(Nothing) yields Nothing, so a null bound value reaches the row as Nothing
			' rather than as an empty string.
			DirectCast(component, MessageTranslationItemsBO).mti_category = CStr(Value)
		End Sub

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
	''' Date descriptor; PropertyType is Date.
	''' </summary>
	Private Class Field_mti_created_Descriptor
		Inherits MicroFour.StrataFrame.Business.FieldPropertyDescriptor

		Private _PropertyType As System.Type

		Public Sub New()
			MyBase.New("mti_created")
			_PropertyType = GetType(Date)
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return DirectCast(component, MessageTranslationItemsBO).mti_created
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' CDate(Nothing) yields the default Date (midnight, 1 January of year 1), so a null
			' bound value stores that date rather than DBNull.
			DirectCast(component, MessageTranslationItemsBO).mti_created = CDate(Value)
		End Sub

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

#End Region

#Region "Custom Field Descriptors Setup"

	''' <summary>
	''' Reading this property changes it. The getter returns the old value and then sets the flag,
	''' so the first read across all instances returns False and every later read returns True.
	''' </summary>
	Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
	Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
		Get
			Dim FormerValue As Boolean = _AreCustomDescriptorsEvaluated
			_AreCustomDescriptorsEvaluated = True
			Return FormerValue
		End Get
	End Property

	''' <summary>
	''' Shared initializers run before the body of Shared Sub New, so this type is set before the
	''' descriptors that return it are created.
	''' </summary>
	Private shared _ComponentType As System.Type = GetType(MessageTranslationItemsBO)
	Private shared _PropertyDescriptors As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
	Protected Overrides ReadOnly Property PropertyDescriptors() As MicroFour.StrataFrame.Business.PropertyDescriptorDictionary
		Get
			Return _PropertyDescriptors
		End Get
	End Property

#End Region

	Shared Sub New()

#Region "Static Collection Constructors"

		' Keys must match the names passed to each descriptor's base constructor and the property
		' names in the Fields region.
		_PropertyDescriptors = New MicroFour.StrataFrame.Business.PropertyDescriptorDictionary(10)
		_PropertyDescriptors.Add("mti_pk", New Field_mti_pk_Descriptor())
		_PropertyDescriptors.Add("mti_mtp_pk", New Field_mti_mtp_pk_Descriptor())
		_PropertyDescriptors.Add("mti_msg_pk", New Field_mti_msg_pk_Descriptor())
		_PropertyDescriptors.Add("mti_category", New Field_mti_category_Descriptor())
		_PropertyDescriptors.Add("mti_created", New Field_mti_created_Descriptor())

		' Order matches AllFieldNames and the column array.
		_AllFieldsList = New List(Of String)(5)
		_AllFieldsList.Add("mti_pk")
		_AllFieldsList.Add("mti_mtp_pk")
		_AllFieldsList.Add("mti_msg_pk")
		_AllFieldsList.Add("mti_category")
		_AllFieldsList.Add("mti_created")

		' Dictionary.Add throws ArgumentException on a duplicate key. Inside a shared constructor
		' that surfaces as a TypeInitializationException on first use of the class.
		_FieldDbTypes = New System.Collections.Generic.Dictionary(Of String,  System.Data.DbType)(5)
		_FieldDbTypes.Add("mti_pk", System.Data.DbType.Int32)
		_FieldDbTypes.Add("mti_mtp_pk", System.Data.DbType.Int32)
		_FieldDbTypes.Add("mti_msg_pk", System.Data.DbType.Int32)
		_FieldDbTypes.Add("mti_category", System.Data.DbType.AnsiString)
		_FieldDbTypes.Add("mti_created", System.Data.DbType.DateTime)

		' Includes CUSTOM_FIELD so the extra enum member can also be looked up by name.
		_FieldEnums = New MicroFour.StrataFrame.Business.BusinessLayerFieldEnumDictionary(6)
		_FieldEnums.Add("mti_pk", MessageTranslationItemsBOFieldNames.mti_pk)
		_FieldEnums.Add("mti_mtp_pk", MessageTranslationItemsBOFieldNames.mti_mtp_pk)
		_FieldEnums.Add("mti_msg_pk", MessageTranslationItemsBOFieldNames.mti_msg_pk)
		_FieldEnums.Add("mti_category", MessageTranslationItemsBOFieldNames.mti_category)
		_FieldEnums.Add("mti_created", MessageTranslationItemsBOFieldNames.mti_created)
		_FieldEnums.Add("CUSTOM_FIELD", MessageTranslationItemsBOFieldNames.CUSTOM_FIELD)

		_FieldLengths = New System.Collections.Generic.Dictionary(Of String,  Integer)(5)
		' The integer keys get 4, matching the 4-byte Int32 width of their columns.
		_FieldLengths.Add("mti_pk", 4)
		_FieldLengths.Add("mti_mtp_pk", 4)
		_FieldLengths.Add("mti_msg_pk", 4)
		_FieldLengths.Add("mti_category", 512)
		_FieldLengths.Add("mti_created", 8)

		_FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String,  Integer)(5)
		_FieldNativeDbTypes.Add("mti_pk", 8)
		_FieldNativeDbTypes.Add("mti_mtp_pk", 8)
		_FieldNativeDbTypes.Add("mti_msg_pk", 8)
		_FieldNativeDbTypes.Add("mti_category", 22)
		_FieldNativeDbTypes.Add("mti_created", 4)

#End Region

	End Sub

	''' <summary>
	''' All three constructors run InitializeComponent and then AddHandlers, so the parent
	''' relationship and the event wiring exist however the object is created.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		AddHandlers()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New()
		' Adding to the container lets the container dispose this object. A Nothing container
		' throws NullReferenceException here, before initialization runs.
		Container.Add(Me)
		InitializeComponent()
		AddHandlers()
	End Sub

	''' <summary>
	''' Deserialization constructor. After the base restores state from info, the parent
	''' relationship and the handler wiring are set up again.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context)
		InitializeComponent()
		AddHandlers()
	End Sub


	''' <summary>
	''' Each constructor calls this exactly once. Calling it again would subscribe the handlers a
	''' second time, and each event would then run them twice.
	''' </summary>
	Private Sub AddHandlers()
		AddHandler Me.CheckRulesOnCurrentRow, AddressOf MessageTranslationItems_CheckRulesOnCurrentRow
		AddHandler Me.SetDefaultValues, AddressOf MessageTranslationItems_SetDefaultValues
	End Sub

	''' <summary>
	''' Currently empty, so no broken rules are added for a row. Row validation would go here
	''' through the AddBrokenRule overloads.
	''' </summary>
	Private Sub MessageTranslationItems_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)
	End Sub

	''' <summary>
	''' Empty, so new rows get no default values from this class.
	''' </summary>
	Private Sub MessageTranslationItems_SetDefaultValues()
	End Sub


	''' <summary>
	''' True when the message item is already in a translation project other than this one.
	''' </summary>
	Public Function IsInExistingProject(ByVal MessagePK As Integer, ByVal TranslationProjectPK As Integer) As Boolean
		' Counts rows for the message in any project other than the given one. Example: if message
		' 7 sits in projects 3 and 5, calling with (7, 3) counts the project-5 row and gets 1, so
		' the result is True. If message 7 sits only in project 3, the same call gets 0, so the
		' result is False.
		Dim cmd As New System.Data.SqlClient.SqlCommand("SELECT COUNT(*) FROM " & TableNameAndSchema & " WHERE mti_msg_pk = @mti_msg_pk AND mti_mtp_pk <> @mti_mtp_pk")
		cmd.Parameters.Add("@mti_msg_pk", SqlDbType.Int).Value = MessagePK
		cmd.Parameters.Add("@mti_mtp_pk", SqlDbType.Int).Value = TranslationProjectPK
		' COUNT(*) always returns a single row, so CInt receives a number even when no rows match.
		Return CInt(ExecuteScalar(cmd)) > 0
	End Function

End Class
