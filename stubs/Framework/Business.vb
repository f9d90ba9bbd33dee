' Stand-in for the application framework's business layer (MicroFour.StrataFrame.Business): a
' business object holds one DataTable of its table's rows, navigates it, checks its rules and
' writes its changes through the data layer (stand-in for SQL Server: MariaDB).
Imports System.ComponentModel
Imports System.Data.Common
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.UI.Windows.Forms

Namespace MicroFour.StrataFrame.Business

    Public Enum BusinessCloneDataType
        All
        ClearAndFillFromCompleteTable
        ClearAndFillFromDefaultView
        ReferenceLoad
        List
    End Enum

    Public Enum BusinessEditingState
        Idle
        Adding
        Editing
    End Enum

    Public Enum IncludeInFormTypeOptions
        None
        Include
    End Enum

    Public Class CheckRulesEventArgs
        Inherits EventArgs
    End Class

    Public Class BusinessRulesCheckedEventArgs
        Inherits EventArgs
        Public Property IgnoreRulesAndForceSave As Boolean
    End Class

    Public Class NavigatedEventArgs
        Inherits EventArgs
    End Class

    Public Class CheckFieldSecurityEventArgs
        Inherits EventArgs
        Public Property Field As System.Enum
    End Class

    Public Class BrokenRule
        Public Property RowIndex As Integer
        Public Property FieldName As String
        Public Property Description As String
    End Class

    Public Class BrokenRulesCollection
        Inherits List(Of BrokenRule)
    End Class

    Public Class RequiredField
        Public Property FieldName As String
        Public Property FieldType As SqlDbType
    End Class

    Public Class RequiredFieldsCollection
        Inherits List(Of RequiredField)
    End Class

    Public Interface IBusinessParentRelationship
    End Interface

    Public Class BusinessParentRelationship
        Implements IBusinessParentRelationship
        Public Property ForeignKeyField As String()
        Public Property ParentBusinessObjectType As String
        Public Property ParentPrimaryKeyField As String()
    End Class

    Public Class BusinessLayerFieldEnumDictionary
        Inherits Dictionary(Of String, System.Enum)
        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    Public Class PropertyDescriptorDictionary
        Inherits Dictionary(Of String, PropertyDescriptor)
        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    ''' <summary>Base of the typed field descriptors that each business object declares.</summary>
    Public MustInherit Class FieldPropertyDescriptor
        Inherits PropertyDescriptor

        Public Sub New(ByVal fieldName As String)
            MyBase.New(fieldName, Nothing)
        End Sub

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    Public MustInherit Class BusinessLayerBase
        Inherits Component

        Private ReadOnly _BoundControls As New List(Of IBusinessBindable)
        Private ReadOnly _Unhook As New Dictionary(Of IBusinessBindable, Action)

        ''' <summary>
        ''' A control bound to this object: it shows the current row's field, and its changes (the
        ''' BindingProperty's Changed event, or PropertyChanged) are written into the row.
        ''' </summary>
        Public Sub AddToListOfBoundControls(ByVal control As IBusinessBindable)
            If _BoundControls.Contains(control) Then Return
            _BoundControls.Add(control)
            Dim notify = TryCast(control, INotifyPropertyChanged)
            If notify IsNot Nothing Then
                Dim handler As PropertyChangedEventHandler = Sub(sender, e)
                                                                 If e.PropertyName = control.BindingProperty Then OnBoundControlChanged(control, e)
                                                             End Sub
                AddHandler notify.PropertyChanged, handler
                _Unhook(control) = Sub() RemoveHandler notify.PropertyChanged, handler
            Else
                Dim changed = If(control.GetType().GetEvent(control.BindingProperty & "Changed"), control.GetType().GetEvent("TextChanged"))
                Dim handler As New EventHandler(AddressOf OnBoundControlChanged)
                changed.AddEventHandler(control, handler)
                ' A pick in a combo box's list is written back on SelectedIndexChanged as well.
                Dim combo = TryCast(control, System.Windows.Forms.ComboBox)
                If combo IsNot Nothing Then AddHandler combo.SelectedIndexChanged, handler
                _Unhook(control) = Sub()
                                       changed.RemoveEventHandler(control, handler)
                                       If combo IsNot Nothing Then RemoveHandler combo.SelectedIndexChanged, handler
                                   End Sub
            End If
            OnBoundControlAdded(control)
        End Sub

        Public Sub RemoveFromListOfBoundControls(ByVal control As IBusinessBindable)
            If Not _BoundControls.Remove(control) Then Return
            _Unhook(control)()
            _Unhook.Remove(control)
        End Sub

        Protected ReadOnly Property BoundControls As List(Of IBusinessBindable)
            Get
                Return _BoundControls
            End Get
        End Property

        Protected MustOverride Sub OnBoundControlAdded(ByVal control As IBusinessBindable)
        Protected MustOverride Sub OnBoundControlChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Class

    ''' <summary>
    ''' A business object over one table. The current row is held by reference, so sorting or
    ''' filtering the view never moves it to another record.
    ''' </summary>
    Public MustInherit Class BusinessLayer
        Inherits BusinessLayerBase

        Private _Table As DataTable
        Private _Row As DataRow
        Private _Index As Integer = -1
        Private _NextTemporaryKey As Integer = -1
        Private _WasDirty As Boolean
        Private _RequiredFields As New RequiredFieldsCollection
        Private _ParentRelationship As IBusinessParentRelationship
        Private _ParentBusinessObject As BusinessLayer
        Private ReadOnly _Children As New List(Of BusinessLayer)
        Private ReadOnly _SavedIndexes As New Stack(Of Integer)
        Private ReadOnly _BrokenRules As New BrokenRulesCollection

        Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
        Public Event SetDefaultValues()
        Public Event BeforeSave(ByVal e As BeforeSaveUndoEventArgs)
        Public Event AfterSave(ByVal e As AfterSaveUndoEventArgs)
        Public Event IsDirtyChanged As EventHandler
        Public Event BusinessRulesChecked(ByVal e As BusinessRulesCheckedEventArgs)
        Public Event Navigated(ByVal e As NavigatedEventArgs)

        Protected Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The info and context arguments are ignored, so a business object built through this
        ''' constructor starts with no rows. StrataFrame's business layer takes them in its own
        ''' serialization constructor and restores its state from them.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New()
        End Sub

#Region " Bound controls "

        Private _Pushing As Boolean

        Protected Overrides Sub OnBoundControlAdded(ByVal control As IBusinessBindable)
            PushToControl(control)
        End Sub

        Protected Overrides Sub OnBoundControlChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _Pushing Then Return
            _Pushing = True
            Try
                BindingEngine.Pull(CType(sender, IBusinessBindable), CurrentRow)
            Finally
                _Pushing = False
            End Try
        End Sub

        Private Sub PushToControl(ByVal control As IBusinessBindable)
            Dim wasPushing = _Pushing
            _Pushing = True
            Try
                BindingEngine.Push(control, CurrentRow)
                If Not control.IgnoreManageUIReadOnlyState AndAlso Not String.IsNullOrEmpty(control.BindingField) Then
                    control.BindingEditable = Not ManageUIReadOnlyState OrElse (EditingState <> BusinessEditingState.Idle AndAlso CurrentRow IsNot Nothing)
                End If
            Finally
                _Pushing = wasPushing
            End Try
        End Sub

        ''' <summary>Shows the current row in every bound control.</summary>
        Public Sub RefreshBoundControls()
            If _Pushing Then Return
            For Each control In BoundControls.ToList()
                PushToControl(control)
            Next
        End Sub

#End Region

#Region " Description of the table "

        Protected MustOverride ReadOnly Property AllFieldNames As String
        Public MustOverride ReadOnly Property Database As String
        Public MustOverride ReadOnly Property TableName As String
        Public MustOverride ReadOnly Property TableSchema As String
        Public MustOverride ReadOnly Property PrimaryKeyFields As String()
        Protected MustOverride Function CreateTableSchema() As DataColumn()

        Public Overridable ReadOnly Property AllFieldsList As List(Of String)
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable ReadOnly Property FieldDbTypes As Dictionary(Of String, DbType)
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable ReadOnly Property FieldEnums As BusinessLayerFieldEnumDictionary
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable ReadOnly Property FieldLengths As Dictionary(Of String, Integer)
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable ReadOnly Property FieldNativeDbTypes As Dictionary(Of String, Integer)
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable Function GetFieldEnumType() As Type
            Return Nothing
        End Function

        Public Overridable Function GetFieldSecurityEventArgsType() As Type
            Return GetType(CheckFieldSecurityEventArgs)
        End Function

        ''' <summary>Hook for field-level security; the business objects raise their typed event here.</summary>
        Protected Overridable Sub RaiseCheckFieldSecurityEvent(ByVal e As CheckFieldSecurityEventArgs)
        End Sub

        Protected Overridable ReadOnly Property AreCustomDescriptorsEvaluated As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overridable ReadOnly Property PropertyDescriptors As PropertyDescriptorDictionary
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable Property RequiredFields As RequiredFieldsCollection
            Get
                Return _RequiredFields
            End Get
            Set(ByVal value As RequiredFieldsCollection)
                _RequiredFields = value
            End Set
        End Property

        Public Overridable Property ParentRelationship As IBusinessParentRelationship
            Get
                Return _ParentRelationship
            End Get
            Set(ByVal value As IBusinessParentRelationship)
                _ParentRelationship = value
            End Set
        End Property

        Public ReadOnly Property TableNameAndSchema As String
            Get
                Return "[" & TableSchema & "].[" & TableName & "]"
            End Get
        End Property

#End Region

#Region " Designer settings "

        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        Public Property SynchronizingObject As ISynchronizeInvoke
        Private _ManageUIReadOnlyState As Boolean = True

        ''' <summary>True: bound controls are editable only while adding or editing; False: always.</summary>
        Public Property ManageUIReadOnlyState As Boolean
            Get
                Return _ManageUIReadOnlyState
            End Get
            Set(ByVal value As Boolean)
                _ManageUIReadOnlyState = value
                RefreshBoundControls()
            End Set
        End Property
        Public Property UpdateConcurrencyType As ConcurrencyTypeOptions

        ''' <summary>New rows take their foreign key from this object's current row.</summary>
        Public Property ParentBusinessObject As BusinessLayer
            Get
                Return _ParentBusinessObject
            End Get
            Set(ByVal value As BusinessLayer)
                If _ParentBusinessObject IsNot Nothing Then _ParentBusinessObject._Children.Remove(Me)
                _ParentBusinessObject = value
                If value IsNot Nothing AndAlso Not value._Children.Contains(Me) Then value._Children.Add(Me)
            End Set
        End Property

#End Region

#Region " Data "

        Public Property CurrentDataTable As DataTable
            Get
                If _Table Is Nothing Then SetTable(NewEmptyTable())
                Return _Table
            End Get
            Set(ByVal value As DataTable)
                SetTable(value)
            End Set
        End Property

        Private Function NewEmptyTable() As DataTable
            Dim table As New DataTable(TableName)
            table.Columns.AddRange(CreateTableSchema())
            Return table
        End Function

        Private Sub SetTable(ByVal table As DataTable)
            If _Table IsNot Nothing Then
                RemoveHandler _Table.RowChanged, AddressOf OnTableChanged
                RemoveHandler _Table.RowDeleted, AddressOf OnTableChanged
                RemoveHandler _Table.ColumnChanged, AddressOf OnColumnChanged
            End If
            _Table = table
            If String.IsNullOrEmpty(_Table.TableName) Then _Table.TableName = TableName
            AddHandler _Table.RowChanged, AddressOf OnTableChanged
            AddHandler _Table.RowDeleted, AddressOf OnTableChanged
            AddHandler _Table.ColumnChanged, AddressOf OnColumnChanged
            _Row = Nothing
            MoveTo(0)
            RefreshBoundControls()
            CheckDirtyChanged()
        End Sub

        Private Sub OnTableChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            CheckDirtyChanged()
            If e.Row Is _Row Then RefreshBoundControls()
        End Sub

        Private Sub OnColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            If e.Row Is _Row Then RefreshBoundControls()
        End Sub

        Private Sub CheckDirtyChanged()
            Dim dirty = IsDirty
            If dirty <> _WasDirty Then
                _WasDirty = dirty
                RaiseEvent IsDirtyChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Public ReadOnly Property CurrentRow As DataRow
            Get
                If _Table Is Nothing Then SetTable(NewEmptyTable())
                Return _Row
            End Get
        End Property

        Default Public Property Item(ByVal fieldName As String) As Object
            Get
                Return CurrentRow(fieldName)
            End Get
            Set(ByVal value As Object)
                CurrentRow(fieldName) = value
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return CurrentDataTable.DefaultView.Count
            End Get
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Count = 0
            End Get
        End Property

        Public ReadOnly Property IsDirty As Boolean
            Get
                If _Table Is Nothing Then Return False
                For Each row As DataRow In _Table.Rows
                    If row.RowState <> DataRowState.Unchanged Then Return True
                Next
                Return False
            End Get
        End Property

        Private _EditingState As BusinessEditingState

        Public Property EditingState As BusinessEditingState
            Get
                Return _EditingState
            End Get
            Set(ByVal value As BusinessEditingState)
                _EditingState = value
                RefreshBoundControls()
            End Set
        End Property

        Public ReadOnly Property BrokenRules As BrokenRulesCollection
            Get
                Return _BrokenRules
            End Get
        End Property

        Public Property Filter As String
            Get
                Return CurrentDataTable.DefaultView.RowFilter
            End Get
            Set(ByVal value As String)
                CurrentDataTable.DefaultView.RowFilter = value
                MoveTo(0)
            End Set
        End Property

        Public Property Sort As String
            Get
                Return CurrentDataTable.DefaultView.Sort
            End Get
            Set(ByVal value As String)
                CurrentDataTable.DefaultView.Sort = value
            End Set
        End Property

#End Region

#Region " Navigation "

        Public ReadOnly Property CurrentRowIndex As Integer
            Get
                Dim view = CurrentDataTable.DefaultView
                If _Row Is Nothing Then Return -1
                If _Index >= 0 AndAlso _Index < view.Count AndAlso view(_Index).Row Is _Row Then Return _Index
                For i = 0 To view.Count - 1
                    If view(i).Row Is _Row Then
                        _Index = i
                        Return i
                    End If
                Next
                Return -1
            End Get
        End Property

        ''' <summary>Makes the row at the view index current; False (and no current row) when there is none.</summary>
        Private Function MoveTo(ByVal index As Integer) As Boolean
            Dim view = CurrentDataTable.DefaultView
            If index >= 0 AndAlso index < view.Count Then
                _Row = view(index).Row
                _Index = index
            Else
                If view.Count = 0 Then _Row = Nothing
                Return False
            End If
            RaiseEvent Navigated(New NavigatedEventArgs())
            RefreshBoundControls()
            Return True
        End Function

        Private Function MoveToRow(ByVal row As DataRow) As Boolean
            _Row = row
            _Index = -1
            Dim found = CurrentRowIndex >= 0
            RaiseEvent Navigated(New NavigatedEventArgs())
            RefreshBoundControls()
            Return found
        End Function

        Public Function MoveFirst() As Boolean
            Return MoveTo(0)
        End Function

        Public Function MoveNext() As Boolean
            Dim index = CurrentRowIndex
            Return index >= 0 AndAlso MoveTo(index + 1)
        End Function

        Public Function MoveAbsolute(ByVal index As Integer) As Boolean
            Return MoveTo(index)
        End Function

        ''' <summary>Moves to the first row of the view that matches a DataTable filter expression.</summary>
        Public Function Seek(ByVal expression As String) As Boolean
            For Each row In CurrentDataTable.Select(expression)
                For i = 0 To CurrentDataTable.DefaultView.Count - 1
                    If CurrentDataTable.DefaultView(i).Row Is row Then Return MoveTo(i)
                Next
            Next
            Return False
        End Function

        Public Function SeekToPrimaryKey(ByVal primaryKey As Object) As Boolean
            Return Seek(PrimaryKeyFields(0) & "=" & CInt(primaryKey).ToString())
        End Function

        Public Function NavigateToPrimaryKey(ByVal primaryKey As Object) As Boolean
            Return SeekToPrimaryKey(primaryKey)
        End Function

        Public Sub SaveCurrentRowIndex()
            _SavedIndexes.Push(CurrentRowIndex)
        End Sub

        Public Sub RestoreCurrentRowIndex()
            If _SavedIndexes.Count > 0 Then MoveTo(_SavedIndexes.Pop())
        End Sub

        ''' <summary>Yields this object once for each row of the view, in view order, made current.</summary>
        Public Iterator Function GetEnumerable() As IEnumerable
            Dim rows As New List(Of DataRow)
            For Each rowView As DataRowView In CurrentDataTable.DefaultView
                rows.Add(rowView.Row)
            Next
            For Each row In rows
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then
                    MoveToRow(row)
                    Yield Me
                End If
            Next
        End Function

#End Region

#Region " Filling "

        Protected Sub FillDataTable(ByVal sql As String)
            FillDataTable(DataLayer.CreateCommand(sql))
        End Sub

        Protected Sub FillDataTable(ByVal cmd As DbCommand)
            LoadTable(DataLayer.GetDataTables(Database, cmd)(0))
        End Sub

        ''' <summary>Replaces the rows with a table read from the database and moves to the first row.</summary>
        Private Sub LoadTable(ByVal table As DataTable)
            Dim view = CurrentDataTable.DefaultView
            table.TableName = TableName
            table.DefaultView.Sort = view.Sort
            table.DefaultView.RowFilter = ""
            EditingState = BusinessEditingState.Idle
            SetTable(table)
        End Sub

        Public Function GetDataTable(ByVal sql As String) As DataTable
            Return GetDataTable(DataLayer.CreateCommand(sql))
        End Function

        Public Function GetDataTable(ByVal cmd As DbCommand) As DataTable
            Return DataLayer.GetDataTables(Database, cmd)(0)
        End Function

        Public Function ExecuteScalar(ByVal sql As String) As Object
            Return DataLayer.ExecuteScalar(Database, DataLayer.CreateCommand(sql))
        End Function

        Public Function ExecuteScalar(ByVal cmd As DbCommand) As Object
            Return DataLayer.ExecuteScalar(Database, cmd)
        End Function

        Public Function ExecuteNonQuery(ByVal cmd As DbCommand) As Integer
            Return DataLayer.ExecuteNonQuery(Database, cmd)
        End Function

        Private Function KeyCommand(ByVal sql As String, ByVal fields As String(), ByVal values As Object()) As DbCommand
            Dim cmd = DataLayer.CreateCommand(sql)
            For i = 0 To fields.Length - 1
                cmd.CommandText &= If(i = 0, " WHERE ", " AND ") & "[" & fields(i) & "] = @k" & i
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@k" & i
                p.Value = values(i)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Public Sub FillByPrimaryKey(ByVal primaryKey As Object)
            FillDataTable(KeyCommand("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema, PrimaryKeyFields, New Object() {primaryKey}))
        End Sub

        Public Function GetByPrimaryKey(ByVal primaryKey As Object) As DataTable
            Return GetDataTable(KeyCommand("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema, PrimaryKeyFields, New Object() {primaryKey}))
        End Function

        Public Sub FillByParentPrimaryKey(ByVal parentPrimaryKey As Object)
            FillWhere(CType(ParentRelationship, BusinessParentRelationship).ForeignKeyField(0), parentPrimaryKey)
        End Sub

        Friend Sub FillWhere(ByVal field As String, ByVal value As Object)
            FillDataTable(KeyCommand("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema, {field}, {value}))
        End Sub

        ''' <summary>The records whose field is among the link table's linkField values for one key.</summary>
        Friend Sub FillWhereIn(ByVal field As String, ByVal link As BusinessLayer, ByVal linkField As String, ByVal linkKeyField As String, ByVal value As Object)
            Dim cmd = KeyCommand("SELECT [" & linkField & "] FROM " & link.TableNameAndSchema, {linkKeyField}, {value})
            cmd.CommandText = "SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE [" & field & "] IN (" & cmd.CommandText & ")"
            FillDataTable(cmd)
        End Sub

        Public Function DeleteByPrimaryKey(ByVal primaryKey As Object) As Integer
            Dim deleted = ExecuteNonQuery(KeyCommand("DELETE FROM " & TableNameAndSchema, PrimaryKeyFields, New Object() {primaryKey}))
            For Each row In CurrentDataTable.Select(PrimaryKeyFields(0) & "=" & CInt(primaryKey).ToString())
                row.Delete()
                row.AcceptChanges()
            Next
            If _Row IsNot Nothing AndAlso _Row.RowState = DataRowState.Detached Then MoveTo(0)
            Return deleted
        End Function

        ''' <summary>Runs one command with several result sets and fills each object with one set, in order.</summary>
        Public Shared Sub FillMultipleDataTables(ByVal cmd As DbCommand, ByVal ParamArray businessObjects As BusinessLayer())
            If businessObjects.Length = 0 Then Return
            Dim tables = DataLayer.GetDataTables(businessObjects(0).Database, cmd)
            For i = 0 To Math.Min(tables.Count, businessObjects.Length) - 1
                businessObjects(i).LoadTable(tables(i))
            Next
        End Sub

        Public Sub CopyDataFrom(ByVal source As BusinessLayerBase, ByVal mode As BusinessCloneDataType)
            Dim other = CType(source, BusinessLayer).CurrentDataTable
            Select Case mode
                Case BusinessCloneDataType.All
                    For Each row As DataRow In other.Rows
                        CurrentDataTable.ImportRow(row)
                    Next
                    If _Row Is Nothing Then MoveTo(0)
                Case BusinessCloneDataType.ReferenceLoad
                    SetTable(other)
                Case BusinessCloneDataType.ClearAndFillFromDefaultView
                    Dim table = other.DefaultView.ToTable()
                    table.AcceptChanges()
                    SetTable(table)
                Case Else
                    SetTable(other.Copy())
            End Select
        End Sub

#End Region

#Region " Adding and editing "

        ''' <summary>
        ''' Appends a row with every column at its type's empty value, a temporary negative key
        ''' and the parent's key, makes it current and raises SetDefaultValues.
        ''' </summary>
        Public Sub NewRow()
            Dim table = CurrentDataTable
            Dim row = table.NewRow()
            For Each column As DataColumn In table.Columns
                row(column) = EmptyValue(column.DataType)
            Next
            If table.Columns.Contains(PrimaryKeyFields(0)) AndAlso table.Columns(PrimaryKeyFields(0)).DataType Is GetType(Integer) Then
                row(PrimaryKeyFields(0)) = _NextTemporaryKey
                _NextTemporaryKey -= 1
            End If
            Dim relation = TryCast(ParentRelationship, BusinessParentRelationship)
            If relation IsNot Nothing AndAlso _ParentBusinessObject IsNot Nothing AndAlso _ParentBusinessObject.CurrentRow IsNot Nothing Then
                For i = 0 To relation.ForeignKeyField.Length - 1
                    row(relation.ForeignKeyField(i)) = _ParentBusinessObject.CurrentRow(relation.ParentPrimaryKeyField(i))
                Next
            End If
            table.Rows.Add(row)
            MoveToRow(row)
            RaiseEvent SetDefaultValues()
        End Sub

        Private Shared Function EmptyValue(ByVal type As Type) As Object
            If type Is GetType(String) Then Return ""
            If type Is GetType(Boolean) Then Return False
            If type Is GetType(DateTime) Then Return #1/1/1800#
            If type.IsValueType Then Return Activator.CreateInstance(type)
            Return DBNull.Value
        End Function

        Public Sub Add()
            NewRow()
            EditingState = BusinessEditingState.Adding
        End Sub

        Public Sub Edit()
            EditingState = BusinessEditingState.Editing
        End Sub

        Public Sub Undo()
            CurrentDataTable.RejectChanges()
            EditingState = BusinessEditingState.Idle
            If _Row Is Nothing OrElse _Row.RowState = DataRowState.Detached OrElse CurrentRowIndex < 0 Then MoveTo(0)
            CheckDirtyChanged()
        End Sub

        ''' <summary>Deletes the current row; at once in the database, or only marked for the next Save.</summary>
        Public Function DeleteCurrentRow(ByVal onlyMarkDeleted As Boolean) As Integer
            If _Row Is Nothing Then Return 0
            Dim index = CurrentRowIndex
            Dim row = _Row
            Dim keys = PrimaryKeyValues(row, DataRowVersion.Current)
            Dim isNew = row.RowState = DataRowState.Added
            row.Delete()
            If Not onlyMarkDeleted Then
                If Not isNew Then ExecuteNonQuery(KeyCommand("DELETE FROM " & TableNameAndSchema, PrimaryKeyFields, keys))
                If row.RowState <> DataRowState.Detached Then row.AcceptChanges()
            End If
            If Not MoveTo(Math.Min(index, Count - 1)) Then MoveTo(0)
            Return 1
        End Function

        Private Function PrimaryKeyValues(ByVal row As DataRow, ByVal version As DataRowVersion) As Object()
            Return PrimaryKeyFields.Select(Function(f) row(f, version)).ToArray()
        End Function

        ''' <summary>Keeps the rows as they are now, for RestoreCurrentDataTableSnapshot.</summary>
        Public Sub TakeCurrentDataTableSnapshot()
            _Snapshot = CurrentDataTable.Copy()
        End Sub
        Private _Snapshot As DataTable

        Public Sub RestoreCurrentDataTableSnapshot(ByVal moveToFirst As Boolean)
            If _Snapshot Is Nothing Then Return
            Dim index = CurrentRowIndex
            Dim table = _Snapshot
            _Snapshot = Nothing
            table.DefaultView.Sort = CurrentDataTable.DefaultView.Sort
            SetTable(table)
            If Not moveToFirst Then MoveTo(index)
        End Sub

#End Region

#Region " Rules and saving "

        Protected Sub AddBrokenRule(ByVal field As System.Enum, ByVal message As String)
            AddBrokenRule(field.ToString(), message)
        End Sub

        Protected Sub AddBrokenRule(ByVal fieldName As String, ByVal message As String)
            _BrokenRules.Add(New BrokenRule With {.RowIndex = CurrentRowIndex, .FieldName = fieldName, .Description = message})
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal field As System.Enum, ByVal messageKey As String)
            ' The message key itself becomes the broken rule's description, in both
            ' AddBrokenRuleByKey overloads. StrataFrame instead looks the key up and stores the
            ' localized text.
            AddBrokenRule(field.ToString(), messageKey)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal fieldName As String, ByVal messageKey As String)
            AddBrokenRule(fieldName, messageKey)
        End Sub

        ''' <summary>Required fields, then the object's own rules, on the current row; True when nothing broke.</summary>
        Public Function CheckRulesOnRow(ByVal clearRules As Boolean) As Boolean
            If clearRules Then _BrokenRules.Clear()
            Dim before = _BrokenRules.Count
            For Each field In RequiredFields
                Dim value = _Row(field.FieldName)
                If IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value).Trim().Length = 0) Then
                    AddBrokenRule(field.FieldName, field.FieldName & " is a required field.")
                End If
            Next
            RaiseEvent CheckRulesOnCurrentRow(New CheckRulesEventArgs())
            Return _BrokenRules.Count = before
        End Function

        ''' <summary>Checks the rules of every added or changed row; True when none broke (or the event forces the save).</summary>
        Public Function CheckRules() As Boolean
            _BrokenRules.Clear()
            Dim current = _Row
            For Each row In ChangedRows(DataRowState.Added Or DataRowState.Modified)
                MoveToRow(row)
                CheckRulesOnRow(False)
            Next
            MoveToRow(current)
            Dim e As New BusinessRulesCheckedEventArgs()
            RaiseEvent BusinessRulesChecked(e)
            Return _BrokenRules.Count = 0 OrElse e.IgnoreRulesAndForceSave
        End Function

        Private Function ChangedRows(ByVal states As DataRowState) As List(Of DataRow)
            Dim rows As New List(Of DataRow)
            For Each row As DataRow In CurrentDataTable.Rows
                If (row.RowState And states) <> 0 Then rows.Add(row)
            Next
            Return rows
        End Function

        ''' <summary>
        ''' Checks the rules, then writes every deleted, added and changed row. New rows get the key
        ''' the database gave them, and the rows of child objects follow the new key.
        ''' </summary>
        Public Function Save() As SaveUndoResult
            If Not CheckRules() Then Return SaveUndoResult.FailedValidation
            RaiseEvent BeforeSave(New BeforeSaveUndoEventArgs())
            Using conn = DataLayer.OpenConnection(Database)
                For Each row In ChangedRows(DataRowState.Deleted)
                    Run(conn, KeyCommand("DELETE FROM " & TableNameAndSchema, PrimaryKeyFields, PrimaryKeyValues(row, DataRowVersion.Original)))
                    row.AcceptChanges()
                Next
                For Each row In ChangedRows(DataRowState.Added)
                    Insert(conn, row)
                    row.AcceptChanges()
                Next
                For Each row In ChangedRows(DataRowState.Modified)
                    Update(conn, row)
                    row.AcceptChanges()
                Next
            End Using
            EditingState = BusinessEditingState.Idle
            CheckDirtyChanged()
            RaiseEvent AfterSave(New AfterSaveUndoEventArgs())
            Return SaveUndoResult.Success
        End Function

        Private Shared Function Run(ByVal conn As MySqlConnector.MySqlConnection, ByVal cmd As DbCommand) As Object
            Using my = DataLayer.Translate(cmd, conn)
                Return my.ExecuteScalar()
            End Using
        End Function

        ''' <summary>The table's own columns in this row's table: AllFieldsList where the object lists them.</summary>
        Private Function StoredColumns(ByVal table As DataTable) As List(Of String)
            Dim names = If(AllFieldsList, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList())
            Return names.Where(Function(n) table.Columns.Contains(n)).ToList()
        End Function

        Private Sub Insert(ByVal conn As MySqlConnector.MySqlConnection, ByVal row As DataRow)
            Dim key = PrimaryKeyFields(0)
            Dim columns = StoredColumns(row.Table).Where(Function(n) Not String.Equals(n, key, StringComparison.OrdinalIgnoreCase)).ToList()
            Dim cmd = DataLayer.CreateCommand("INSERT INTO " & TableNameAndSchema & " (" & String.Join(",", columns.Select(Function(c) "[" & c & "]")) & ") VALUES (" & _
                                              String.Join(",", columns.Select(Function(c, i) "@p" & i)) & "); SELECT LAST_INSERT_ID()")
            AddValues(cmd, row, columns)
            Dim newKey = CInt(Run(conn, cmd))
            Dim oldKey = row(key)
            row(key) = newKey
            For Each child In _Children
                child.ParentKeyChanged(oldKey, newKey)
            Next
        End Sub

        Private Sub Update(ByVal conn As MySqlConnector.MySqlConnection, ByVal row As DataRow)
            Dim columns = StoredColumns(row.Table).Where(Function(n) Not PrimaryKeyFields.Contains(n)).ToList()
            Dim cmd = KeyCommand("UPDATE " & TableNameAndSchema & " SET " & String.Join(",", columns.Select(Function(c, i) "[" & c & "]=@p" & i)), _
                                 PrimaryKeyFields, PrimaryKeyValues(row, DataRowVersion.Original))
            AddValues(cmd, row, columns)
            Run(conn, cmd)
        End Sub

        Private Shared Sub AddValues(ByVal cmd As DbCommand, ByVal row As DataRow, ByVal columns As List(Of String))
            For i = 0 To columns.Count - 1
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = row(columns(i))
                cmd.Parameters.Add(p)
            Next
        End Sub

        ''' <summary>A parent row got its database key: rows that pointed at its temporary key follow.</summary>
        Private Sub ParentKeyChanged(ByVal oldKey As Object, ByVal newKey As Object)
            Dim relation = TryCast(ParentRelationship, BusinessParentRelationship)
            If relation Is Nothing OrElse _Table Is Nothing Then Return
            For Each row As DataRow In _Table.Rows
                If row.RowState <> DataRowState.Deleted AndAlso row(relation.ForeignKeyField(0)).Equals(oldKey) Then row(relation.ForeignKeyField(0)) = newKey
            Next
        End Sub

#End Region

    End Class

End Namespace
