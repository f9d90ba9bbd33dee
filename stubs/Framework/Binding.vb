' Stand-in for the application framework's data binding (MicroFour.StrataFrame.UI.Windows.Forms,
' MicroFour.StrataFrame.Business): a control names a business object and a field; the business
' object shows the current row's value in the control's BindingProperty and writes the user's edits
' back into the row.
Imports System.Reflection
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Interface IInitializeBusinessObject
        Property BusinessObjectEvaluated As Boolean
    End Interface

    Public Interface IBusinessBindable
        Inherits IInitializeBusinessObject
        Property BindingField As String
        Property BindingFormat As String
        Property BindingProperty As String
        Property BusinessObject As BusinessLayerBase
        Property IgnoreManageUIReadOnlyState As Boolean
        Property ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode
        Property BindingEditable As Boolean
        Function ShouldSerializeBindingUpdateMode() As Boolean
        Sub ResetBindingUpdateMode()
    End Interface

    Public Interface IRichTextFormatting
        Inherits IBusinessBindable
        Property BoldKey As System.Windows.Forms.Keys
        Property ItalicKey As System.Windows.Forms.Keys
        Property UnderlineKey As System.Windows.Forms.Keys
    End Interface

    ''' <summary>Moves values between a business object's current row and its bound controls.</summary>
    Friend NotInheritable Class BindingEngine

        Private Sub New()
        End Sub

        Private Shared Function FindProperty(ByVal control As Object, ByVal name As String) As PropertyInfo
            Dim type = control.GetType()
            While type IsNot Nothing
                Dim found = type.GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If found IsNot Nothing Then Return found
                type = type.BaseType
            End While
            Return Nothing
        End Function

        ''' <summary>Shows the row's value of the control's field (an empty value when there is no row).</summary>
        Public Shared Sub Push(ByVal control As IBusinessBindable, ByVal row As DataRow)
            If String.IsNullOrEmpty(control.BindingField) Then Return
            Dim target = FindProperty(control, control.BindingProperty)
            If target Is Nothing Then Return
            Dim value As Object = Nothing
            If row IsNot Nothing AndAlso row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached AndAlso row.Table.Columns.Contains(control.BindingField) Then value = row(control.BindingField)
            If IsDBNull(value) Then value = Nothing
            Dim shown As Object
            If target.PropertyType Is GetType(String) Then
                shown = If(value Is Nothing, "", If(String.IsNullOrEmpty(control.BindingFormat), Convert.ToString(value), String.Format("{0:" & control.BindingFormat & "}", value)))
            ElseIf target.PropertyType Is GetType(Object) Then
                shown = value
            ElseIf value Is Nothing Then
                shown = Activator.CreateInstance(target.PropertyType)
            Else
                shown = Convert.ChangeType(value, target.PropertyType)
            End If
            If TypeOf control Is System.Windows.Forms.NumericUpDown Then
                Dim number = CType(control, System.Windows.Forms.NumericUpDown)
                shown = Math.Min(Math.Max(CDec(shown), number.Minimum), number.Maximum)
            End If
            If shown Is Nothing AndAlso TypeOf control Is System.Windows.Forms.ListControl Then
                CType(control, System.Windows.Forms.ListControl).SelectedIndex = -1
            ElseIf Not Object.Equals(target.GetValue(control, Nothing), shown) Then
                target.SetValue(control, shown, Nothing)
            End If
        End Sub

        ''' <summary>Writes the control's value into the row when it differs; True when the row changed.</summary>
        Public Shared Function Pull(ByVal control As IBusinessBindable, ByVal row As DataRow) As Boolean
            If TypeOf control Is ComboBox AndAlso CType(control, ComboBox).Populating Then Return False
            If row Is Nothing OrElse String.IsNullOrEmpty(control.BindingField) OrElse Not row.Table.Columns.Contains(control.BindingField) Then Return False
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Return False
            Dim source = FindProperty(control, control.BindingProperty)
            If source Is Nothing Then Return False
            Dim value = source.GetValue(control, Nothing)
            Dim column = row.Table.Columns(control.BindingField)
            Dim stored As Object
            If value Is Nothing OrElse IsDBNull(value) Then
                Return False
            ElseIf column.DataType.IsInstanceOfType(value) Then
                stored = value
            Else
                Try
                    stored = If(column.DataType.IsEnum, [Enum].ToObject(column.DataType, value), Convert.ChangeType(If(TypeOf value Is String AndAlso CStr(value) = "" AndAlso column.DataType IsNot GetType(String), "0", value), column.DataType))
                Catch ex As FormatException
                    Return False
                End Try
            End If
            If Object.Equals(row(column), stored) Then Return False
            row(column) = stored
            Return True
        End Function

    End Class

    Public NotInheritable Class BusinessBasics

        Private Sub New()
        End Sub

        ''' <summary>In the designer, a control with no business object takes the form's primary one.</summary>
        Public Shared Sub DefaultBusinessObjectToFormPrimary(ByVal designMode As Boolean, ByRef businessObject As BusinessLayer, ByVal designerHost As Object)
            Dim host = TryCast(designerHost, System.ComponentModel.Design.IDesignerHost)
            If designMode AndAlso businessObject Is Nothing AndAlso host IsNot Nothing AndAlso TypeOf host.RootComponent Is StandardForm Then
                businessObject = CType(host.RootComponent, StandardForm).PrimaryBusinessObject
            End If
        End Sub

    End Class

End Namespace
