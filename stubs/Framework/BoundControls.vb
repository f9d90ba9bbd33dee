' Stand-in for the application framework's bound controls (MicroFour.StrataFrame.UI.Windows.Forms):
' the WinForms controls with BusinessObject / BindingField binding, and the combo box that fills
' itself from an enum or from a business object method.
Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>What every bound control keeps: the business object, the field and how it binds.</summary>
    Friend Class BindingSettings
        Private ReadOnly _Owner As IBusinessBindable
        Private _BusinessObject As BusinessLayerBase

        Public Sub New(ByVal owner As IBusinessBindable, ByVal bindingProperty As String)
            _Owner = owner
            Me.BindingProperty = bindingProperty
        End Sub

        Public Property BindingField As String = ""
        Public Property BindingFormat As String = ""
        Public Property BindingProperty As String
        Public Property IgnoreManageUIReadOnlyState As Boolean
        Public Property ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode
        Public Property BusinessObjectEvaluated As Boolean

        Public Property BusinessObject As BusinessLayerBase
            Get
                Return _BusinessObject
            End Get
            Set(ByVal value As BusinessLayerBase)
                If _BusinessObject Is value Then Return
                If _BusinessObject IsNot Nothing Then _BusinessObject.RemoveFromListOfBoundControls(_Owner)
                _BusinessObject = value
                If value IsNot Nothing Then value.AddToListOfBoundControls(_Owner)
            End Set
        End Property
    End Class

    Public Class Textbox
        Inherits System.Windows.Forms.TextBox
        Implements IBusinessBindable

        Private ReadOnly _Binding As New BindingSettings(Me, "Text")

        Public Property BindingField As String Implements IBusinessBindable.BindingField
            Get
                Return _Binding.BindingField
            End Get
            Set(ByVal value As String)
                _Binding.BindingField = value
            End Set
        End Property

        Public Property BindingFormat As String Implements IBusinessBindable.BindingFormat
            Get
                Return _Binding.BindingFormat
            End Get
            Set(ByVal value As String)
                _Binding.BindingFormat = value
            End Set
        End Property

        Public Property BindingProperty As String Implements IBusinessBindable.BindingProperty
            Get
                Return _Binding.BindingProperty
            End Get
            Set(ByVal value As String)
                _Binding.BindingProperty = value
            End Set
        End Property

        Public Property BusinessObject As BusinessLayerBase Implements IBusinessBindable.BusinessObject
            Get
                Return _Binding.BusinessObject
            End Get
            Set(ByVal value As BusinessLayerBase)
                _Binding.BusinessObject = value
            End Set
        End Property

        Public Property IgnoreManageUIReadOnlyState As Boolean Implements IBusinessBindable.IgnoreManageUIReadOnlyState
            Get
                Return _Binding.IgnoreManageUIReadOnlyState
            End Get
            Set(ByVal value As Boolean)
                _Binding.IgnoreManageUIReadOnlyState = value
            End Set
        End Property

        Public Property ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode Implements IBusinessBindable.ControlSourceUpdateMode
            Get
                Return _Binding.ControlSourceUpdateMode
            End Get
            Set(ByVal value As System.Windows.Forms.ControlUpdateMode)
                _Binding.ControlSourceUpdateMode = value
            End Set
        End Property

        Public Property BusinessObjectEvaluated As Boolean Implements IInitializeBusinessObject.BusinessObjectEvaluated
            Get
                Return _Binding.BusinessObjectEvaluated
            End Get
            Set(ByVal value As Boolean)
                _Binding.BusinessObjectEvaluated = value
            End Set
        End Property

        Public Property BindingEditable As Boolean Implements IBusinessBindable.BindingEditable
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Function ShouldSerializeBindingUpdateMode() As Boolean Implements IBusinessBindable.ShouldSerializeBindingUpdateMode
            Return False
        End Function

        Public Sub ResetBindingUpdateMode() Implements IBusinessBindable.ResetBindingUpdateMode
        End Sub
    End Class

    Public Class RichTextbox
        Inherits System.Windows.Forms.RichTextBox
        Implements IBusinessBindable

        Private ReadOnly _Binding As New BindingSettings(Me, "Rtf")

        Public Property FormattingToolStrip As RichTextToolStrip

        Public Property BindingField As String Implements IBusinessBindable.BindingField
            Get
                Return _Binding.BindingField
            End Get
            Set(ByVal value As String)
                _Binding.BindingField = value
            End Set
        End Property

        Public Property BindingFormat As String Implements IBusinessBindable.BindingFormat
            Get
                Return _Binding.BindingFormat
            End Get
            Set(ByVal value As String)
                _Binding.BindingFormat = value
            End Set
        End Property

        Public Property BindingProperty As String Implements IBusinessBindable.BindingProperty
            Get
                Return _Binding.BindingProperty
            End Get
            Set(ByVal value As String)
                _Binding.BindingProperty = value
            End Set
        End Property

        Public Property BusinessObject As BusinessLayerBase Implements IBusinessBindable.BusinessObject
            Get
                Return _Binding.BusinessObject
            End Get
            Set(ByVal value As BusinessLayerBase)
                _Binding.BusinessObject = value
            End Set
        End Property

        Public Property IgnoreManageUIReadOnlyState As Boolean Implements IBusinessBindable.IgnoreManageUIReadOnlyState
            Get
                Return _Binding.IgnoreManageUIReadOnlyState
            End Get
            Set(ByVal value As Boolean)
                _Binding.IgnoreManageUIReadOnlyState = value
            End Set
        End Property

        Public Property ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode Implements IBusinessBindable.ControlSourceUpdateMode
            Get
                Return _Binding.ControlSourceUpdateMode
            End Get
            Set(ByVal value As System.Windows.Forms.ControlUpdateMode)
                _Binding.ControlSourceUpdateMode = value
            End Set
        End Property

        Public Property BusinessObjectEvaluated As Boolean Implements IInitializeBusinessObject.BusinessObjectEvaluated
            Get
                Return _Binding.BusinessObjectEvaluated
            End Get
            Set(ByVal value As Boolean)
                _Binding.BusinessObjectEvaluated = value
            End Set
        End Property

        Public Property BindingEditable As Boolean Implements IBusinessBindable.BindingEditable
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Function ShouldSerializeBindingUpdateMode() As Boolean Implements IBusinessBindable.ShouldSerializeBindingUpdateMode
            Return False
        End Function

        Public Sub ResetBindingUpdateMode() Implements IBusinessBindable.ResetBindingUpdateMode
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If FormattingToolStrip IsNot Nothing Then FormattingToolStrip.ActiveRichTextControl = Me
        End Sub
    End Class

    Public Class CheckBox
        Inherits System.Windows.Forms.CheckBox
        Implements IBusinessBindable

        Private ReadOnly _Binding As New BindingSettings(Me, "Checked")

        Public Property ParentContainer As System.Windows.Forms.ContainerControl

        Public Property BindingField As String Implements IBusinessBindable.BindingField
            Get
                Return _Binding.BindingField
            End Get
            Set(ByVal value As String)
                _Binding.BindingField = value
            End Set
        End Property

        Public Property BindingFormat As String Implements IBusinessBindable.BindingFormat
            Get
                Return _Binding.BindingFormat
            End Get
            Set(ByVal value As String)
                _Binding.BindingFormat = value
            End Set
        End Property

        Public Property BindingProperty As String Implements IBusinessBindable.BindingProperty
            Get
                Return _Binding.BindingProperty
            End Get
            Set(ByVal value As String)
                _Binding.BindingProperty = value
            End Set
        End Property

        Public Property BusinessObject As BusinessLayerBase Implements IBusinessBindable.BusinessObject
            Get
                Return _Binding.BusinessObject
            End Get
            Set(ByVal value As BusinessLayerBase)
                _Binding.BusinessObject = value
            End Set
        End Property

        Public Property IgnoreManageUIReadOnlyState As Boolean Implements IBusinessBindable.IgnoreManageUIReadOnlyState
            Get
                Return _Binding.IgnoreManageUIReadOnlyState
            End Get
            Set(ByVal value As Boolean)
                _Binding.IgnoreManageUIReadOnlyState = value
            End Set
        End Property

        Public Property ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode Implements IBusinessBindable.ControlSourceUpdateMode
            Get
                Return _Binding.ControlSourceUpdateMode
            End Get
            Set(ByVal value As System.Windows.Forms.ControlUpdateMode)
                _Binding.ControlSourceUpdateMode = value
            End Set
        End Property

        Public Property BusinessObjectEvaluated As Boolean Implements IInitializeBusinessObject.BusinessObjectEvaluated
            Get
                Return _Binding.BusinessObjectEvaluated
            End Get
            Set(ByVal value As Boolean)
                _Binding.BusinessObjectEvaluated = value
            End Set
        End Property

        Public Property BindingEditable As Boolean Implements IBusinessBindable.BindingEditable
            Get
                Return Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = value
            End Set
        End Property

        Public Function ShouldSerializeBindingUpdateMode() As Boolean Implements IBusinessBindable.ShouldSerializeBindingUpdateMode
            Return False
        End Function

        Public Sub ResetBindingUpdateMode() Implements IBusinessBindable.ResetBindingUpdateMode
        End Sub
    End Class

    Public Class NumericUpDown
        Inherits System.Windows.Forms.NumericUpDown
        Implements IBusinessBindable

        Private ReadOnly _Binding As New BindingSettings(Me, "Value")

        Public Property BindingField As String Implements IBusinessBindable.BindingField
            Get
                Return _Binding.BindingField
            End Get
            Set(ByVal value As String)
                _Binding.BindingField = value
            End Set
        End Property

        Public Property BindingFormat As String Implements IBusinessBindable.BindingFormat
            Get
                Return _Binding.BindingFormat
            End Get
            Set(ByVal value As String)
                _Binding.BindingFormat = value
            End Set
        End Property

        Public Property BindingProperty As String Implements IBusinessBindable.BindingProperty
            Get
                Return _Binding.BindingProperty
            End Get
            Set(ByVal value As String)
                _Binding.BindingProperty = value
            End Set
        End Property

        Public Property BusinessObject As BusinessLayerBase Implements IBusinessBindable.BusinessObject
            Get
                Return _Binding.BusinessObject
            End Get
            Set(ByVal value As BusinessLayerBase)
                _Binding.BusinessObject = value
            End Set
        End Property

        Public Property IgnoreManageUIReadOnlyState As Boolean Implements IBusinessBindable.IgnoreManageUIReadOnlyState
            Get
                Return _Binding.IgnoreManageUIReadOnlyState
            End Get
            Set(ByVal value As Boolean)
                _Binding.IgnoreManageUIReadOnlyState = value
            End Set
        End Property

        Public Property ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode Implements IBusinessBindable.ControlSourceUpdateMode
            Get
                Return _Binding.ControlSourceUpdateMode
            End Get
            Set(ByVal value As System.Windows.Forms.ControlUpdateMode)
                _Binding.ControlSourceUpdateMode = value
            End Set
        End Property

        Public Property BusinessObjectEvaluated As Boolean Implements IInitializeBusinessObject.BusinessObjectEvaluated
            Get
                Return _Binding.BusinessObjectEvaluated
            End Get
            Set(ByVal value As Boolean)
                _Binding.BusinessObjectEvaluated = value
            End Set
        End Property

        Public Property BindingEditable As Boolean Implements IBusinessBindable.BindingEditable
            Get
                Return Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = value
            End Set
        End Property

        Public Function ShouldSerializeBindingUpdateMode() As Boolean Implements IBusinessBindable.ShouldSerializeBindingUpdateMode
            Return False
        End Function

        Public Sub ResetBindingUpdateMode() Implements IBusinessBindable.ResetBindingUpdateMode
        End Sub
    End Class

    Public Class TopMostItemSettings
        Public Property TopMostDescription As String = ""
        Public Property TopMostValue As String = ""
    End Class

    ''' <summary>A bound combo box that fills itself from an enum or from a business object's fill method.</summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox
        Implements IBusinessBindable

        Private ReadOnly _Binding As New BindingSettings(Me, "SelectedValue")

        Public Event ListPopulating(ByVal e As ListPopulatingEventArgs)

        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        Public Property PopulationType As ListPopulationType
        Public Property PopulationEnumName As String = ""
        Public Property PopulationDataSourceSettings As New ListPopulationSettings
        Public Property PopulateOnFormLoad As PopulateOnLoadOptions
        Public ReadOnly Property TopMostItem As New TopMostItemSettings

        ''' <summary>True while the list is being filled; the selection it makes is not the user's.</summary>
        Friend Property Populating As Boolean

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If PopulateOnFormLoad = PopulateOnLoadOptions.FormLoad AndAlso Not DesignMode Then Requery()
        End Sub

        ''' <summary>A new list selects its first item by itself; the bound field keeps its value and is shown again.</summary>
        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            ListChanged(Sub() MyBase.OnDataSourceChanged(e))
        End Sub

        Protected Overrides Sub OnValueMemberChanged(ByVal e As EventArgs)
            ListChanged(Sub() MyBase.OnValueMemberChanged(e))
        End Sub

        Private Sub ListChanged(ByVal raise As Action)
            Dim wasPopulating = Populating
            Populating = True
            Try
                raise()
            Finally
                Populating = wasPopulating
            End Try
            Dim bo = TryCast(BusinessObject, BusinessLayer)
            If bo IsNot Nothing AndAlso Not Populating AndAlso DataSource IsNot Nothing AndAlso ValueMember.Length > 0 Then bo.RefreshBoundControls()
        End Sub

        ''' <summary>Fills the list as PopulationType says; a combo with nothing to fill from is left as it is.</summary>
        Public Sub Requery()
            Dim table As New DataTable("List")
            table.Columns.Add("Display", GetType(String))
            Select Case PopulationType
                Case ListPopulationType.Enumeration, ListPopulationType.UsingEnum, ListPopulationType.SpecificEnumType
                    If String.IsNullOrEmpty(PopulationEnumName) Then Return
                    Dim enumType = ListPopulationSettings.FindType(PopulationEnumName)
                    table.Columns.Add("Value", [Enum].GetUnderlyingType(enumType))
                    For Each value In [Enum].GetValues(enumType).Cast(Of Object)().Distinct()
                        table.Rows.Add(Tools.Common.SplitAtCaps([Enum].GetName(enumType, value)).Replace("_", " "), Convert.ChangeType(value, [Enum].GetUnderlyingType(enumType)))
                    Next
                Case Else
                    Dim settings = PopulationDataSourceSettings
                    If settings Is Nothing OrElse String.IsNullOrEmpty(settings.MethodToExecute) Then Return
                    Dim filled = settings.Execute(Sub(e) RaiseEvent ListPopulating(e))
                    Dim source = filled.CurrentDataTable
                    table.Columns.Add("Value", If(source.Columns.Contains(settings.ValueMember), source.Columns(settings.ValueMember).DataType, GetType(Object)))
                    If TopMostItem.TopMostDescription.Length > 0 Then table.Rows.Add(TopMostItem.TopMostDescription, Convert.ChangeType(TopMostItem.TopMostValue, table.Columns("Value").DataType))
                    For Each rowView As DataRowView In source.DefaultView
                        table.Rows.Add(settings.FormatRow(settings.FormatString, rowView.Row), If(source.Columns.Contains(settings.ValueMember), rowView.Row(settings.ValueMember), DBNull.Value))
                    Next
                    filled.Dispose()
            End Select
            Populating = True
            Try
                DisplayMember = "Display"
                ValueMember = "Value"
                DataSource = table
            Finally
                Populating = False
            End Try
            Dim bo = TryCast(BusinessObject, BusinessLayer)
            If bo IsNot Nothing Then bo.RefreshBoundControls()
        End Sub

        Public Property BindingField As String Implements IBusinessBindable.BindingField
            Get
                Return _Binding.BindingField
            End Get
            Set(ByVal value As String)
                _Binding.BindingField = value
            End Set
        End Property

        Public Property BindingFormat As String Implements IBusinessBindable.BindingFormat
            Get
                Return _Binding.BindingFormat
            End Get
            Set(ByVal value As String)
                _Binding.BindingFormat = value
            End Set
        End Property

        Public Property BindingProperty As String Implements IBusinessBindable.BindingProperty
            Get
                Return _Binding.BindingProperty
            End Get
            Set(ByVal value As String)
                _Binding.BindingProperty = value
            End Set
        End Property

        Public Property BusinessObject As BusinessLayerBase Implements IBusinessBindable.BusinessObject
            Get
                Return _Binding.BusinessObject
            End Get
            Set(ByVal value As BusinessLayerBase)
                _Binding.BusinessObject = value
            End Set
        End Property

        Public Property IgnoreManageUIReadOnlyState As Boolean Implements IBusinessBindable.IgnoreManageUIReadOnlyState
            Get
                Return _Binding.IgnoreManageUIReadOnlyState
            End Get
            Set(ByVal value As Boolean)
                _Binding.IgnoreManageUIReadOnlyState = value
            End Set
        End Property

        Public Property ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode Implements IBusinessBindable.ControlSourceUpdateMode
            Get
                Return _Binding.ControlSourceUpdateMode
            End Get
            Set(ByVal value As System.Windows.Forms.ControlUpdateMode)
                _Binding.ControlSourceUpdateMode = value
            End Set
        End Property

        Public Property BusinessObjectEvaluated As Boolean Implements IInitializeBusinessObject.BusinessObjectEvaluated
            Get
                Return _Binding.BusinessObjectEvaluated
            End Get
            Set(ByVal value As Boolean)
                _Binding.BusinessObjectEvaluated = value
            End Set
        End Property

        Public Property BindingEditable As Boolean Implements IBusinessBindable.BindingEditable
            Get
                Return Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = value
            End Set
        End Property

        Public Function ShouldSerializeBindingUpdateMode() As Boolean Implements IBusinessBindable.ShouldSerializeBindingUpdateMode
            Return False
        End Function

        Public Sub ResetBindingUpdateMode() Implements IBusinessBindable.ResetBindingUpdateMode
        End Sub
    End Class

    Public Class RadioButton
        Inherits System.Windows.Forms.RadioButton
        Public Property MyValue As Integer
        Public Property MyValueInitialized As Boolean
    End Class

    ''' <summary>A group of RadioButtons whose Value is the MyValue of the checked one.</summary>
    Public Class RadioButtonGroup
        Inherits System.Windows.Forms.GroupBox

        Public Property BusinessObjectEvaluated As Boolean

        Public Property Value As Integer
            Get
                Dim chosen = Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
                Return If(chosen Is Nothing, 0, chosen.MyValue)
            End Get
            Set(ByVal value As Integer)
                For Each option1 In Controls.OfType(Of RadioButton)()
                    option1.Checked = option1.MyValue = value
                Next
            End Set
        End Property
    End Class

End Namespace
