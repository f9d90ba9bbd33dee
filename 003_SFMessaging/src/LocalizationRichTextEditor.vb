' A rich text box with as-you-type spell checking that binds to a business object and works with a
' formatting tool strip. Content goes in and out through Rtf, and each content change raises
' PropertyChanged for "Rtf", which is also the default BindingProperty. Assigning BusinessObject
' registers the control with that object, and the first read fills it through a helper. Focus,
' enabled and read-only changes tell the strip which control to format, and the bold, italic and
' underline keys are sent to the strip. Reset and ShouldSerialize pairs keep default values out of
' designer-generated code.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms

Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Business

<ToolboxBitmap(GetType(System.Windows.Forms.RichTextBox))> _
Public Class LocalizationRichTextEditor
    Inherits Keyoti.RapidSpell.AYTRichTextBox
    Implements IBusinessBindable, INotifyPropertyChanged, IInitializeBusinessObject, IRichTextFormatting

#Region " Property Change Support "

    ''' <summary>
    ''' Raised only with the property name "Rtf", from both the Rtf setter and the TextChanged
    ''' handler.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Matches the event signature so that Control.Invoke can carry the call over to the UI thread.
    ''' </summary>
    Delegate Sub PropertyChanged_Delegate(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

    Private Sub InvokePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
        RaiseEvent PropertyChanged(sender, e)
    End Sub

    ''' <summary>
    ''' When called off the thread that owns the handle, Invoke runs the raise synchronously on the
    ''' UI thread, so handlers can touch the control. Otherwise it raises directly.
    ''' </summary>
    Private Sub RaisePropertyChangedEvent(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
        If Me.InvokeRequired Then
            Me.Invoke(New PropertyChanged_Delegate(AddressOf InvokePropertyChanged), New Object() {sender, e})
        Else
            InvokePropertyChanged(sender, e)
        End If
    End Sub

#End Region

#Region " Shortcut Key Overrides "

    ''' <summary>
    ''' The designer finds these pairs by name. Each default here must match its field initializer:
    ''' a BoldKey of Keys.B Or Keys.Control is treated as default and not written out.
    ''' </summary>
    Private Sub ResetUnderlineKey()
        _UnderlineKey = Keys.U Or Keys.Control
    End Sub

    Private Function ShouldSerializeUnderlineKey() As Boolean
        Return _UnderlineKey <> (Keys.U Or Keys.Control)
    End Function

    Private Sub ResetItalicKey()
        _ItalicKey = Keys.I Or Keys.Control
    End Sub

    Private Function ShouldSerializeItalicKey() As Boolean
        Return _ItalicKey <> (Keys.I Or Keys.Control)
    End Function

    Private Sub ResetBoldKey()
        _BoldKey = Keys.B Or Keys.Control
    End Sub

    Private Function ShouldSerializeBoldKey() As Boolean
        Return _BoldKey <> (Keys.B Or Keys.Control)
    End Function

#End Region

#Region " IBusinessBindable related methods "

    ''' <summary>
    ''' The OnPropertyChanged default must stay in step with the initializer of _BindingUpdateMode.
    ''' </summary>
    Private Function ShouldSerializeBindingUpdateMode() As Boolean Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.ShouldSerializeBindingUpdateMode
        Return _BindingUpdateMode <> DataSourceUpdateMode.OnPropertyChanged
    End Function

    Private Sub ResetBindingUpdateMode() Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable.ResetBindingUpdateMode
        _BindingUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' A tool strip reference is written by the designer only when one is assigned.
    ''' </summary>
    Private Function ShouldSerializeFormattingToolStrip() As Boolean
        Return _FormattingToolStrip IsNot Nothing
    End Function

    Private Sub ResetFormattingToolStrip()
        _FormattingToolStrip = Nothing
    End Sub

    <Category("StrataFrame: Framework")> _
    <Description("The rich text format content of the control.  If a non-rich text formatted string is passed, it will be automatically converted to rich text format.")> _
    Public Overloads Property Rtf() As String
        Get
            Return MyBase.Rtf
        End Get
        Set(ByVal value As String)
            ' Setting Rtf with text that is not valid rich text throws an ArgumentException. The
            ' fallback stores it as plain text, so "Hello" ends up as the text Hello wrapped in
            ' generated RTF.
            Try
                MyBase.Rtf = value
            Catch ex As Exception
                'Can be thrown if the text that is being set is a standard string instead of
                'rich text.  In that case just set it as the standard text property.
                MyBase.Text = value
            End Try
            ' Raised after either path. Assigning content also fires TextChanged, whose handler
            ' raises the same notification, so listeners can see it more than once per assignment.
            RaisePropertyChangedEvent(Me, New PropertyChangedEventArgs("Rtf"))
        End Set
    End Property

    Private _BindingUpdateMode As DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    <Category("StrataFrame: Framework")> _
    <Description("Determines how the data source will be updated from the interaction with the control.")> _
    Public Property DataSourceUpdateMode() As DataSourceUpdateMode
        Get
            Return _BindingUpdateMode
        End Get
        Set(ByVal Value As DataSourceUpdateMode)
            _BindingUpdateMode = Value
        End Set
    End Property

    Private _FormattingToolStrip As RichTextToolStrip = Nothing
    <Category("StrataFrame: Framework")> _
    <Description("The tool strip that will be used to format the contents of the rich text control.")> _
    Public Property FormattingToolStrip() As RichTextToolStrip
        Get
            Return _FormattingToolStrip
        End Get
        Set(ByVal Value As RichTextToolStrip)
            _FormattingToolStrip = Value
        End Set
    End Property

    Private _BindingField As String = ""
    Public Property BindingField() As String Implements IBusinessBindable.BindingField
        Get
            Return _BindingField
        End Get
        Set(ByVal Value As String)
            _BindingField = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed as BusinessLayer while the property exposes BusinessLayerBase. Assigned values are
    ''' converted to this field type.
    ''' </summary>
    Private _BusinessObject As BusinessLayer
    Public Property BusinessObject() As BusinessLayerBase Implements IBusinessBindable.BusinessObject
        Get
            ' Evaluation happens only once, gated by a flag that IInitializeBusinessObject exposes
            ' for outside code to set or reset. The helper gets the field by reference and may
            ' fill it, using the designer host in design mode. Any exception is absorbed, which
            ' leaves the field unchanged and the flag True, so it is not retried.
            If Not _BusinessObjectEvaluated Then
                _BusinessObjectEvaluated = True

                Try
                    'Pass the reference of _BusinessObject to be populated
                    BusinessBasics.DefaultBusinessObjectToFormPrimary(MyBase.DesignMode, _BusinessObject, Me.GetService(GetType(IDesignerHost)))
                Catch ex As Exception
                    'Absorb it
                End Try
            End If

            Return _BusinessObject
        End Get
        Set(ByVal Value As BusinessLayerBase)
            ' Clearing or replacing the object removes this control from the old one's bound-control list.
            If _BusinessObject IsNot Nothing Then
                'Any control that implements this interface should call this method
                _BusinessObject.RemoveFromListOfBoundControls(Me)
            End If

            'By adding the control to the listing here we avoid cross threading issues in the code running the rules
            'those are single threaded during execution with this simple step
            If Not MyBase.DesignMode AndAlso Value IsNot Nothing Then
                ' Registration is skipped in design mode. The field is still assigned below in
                ' every case, including Nothing.
                Value.AddToListOfBoundControls(Me)
            End If

            _BusinessObject = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to "Rtf", the same name that RaisePropertyChangedEvent reports, so change
    ''' notifications line up with the bound property.
    ''' </summary>
    Private _BindingProperty As String = "Rtf"
    Public Property BindingProperty() As String Implements IBusinessBindable.BindingProperty
        Get
            Return _BindingProperty
        End Get
        Set(ByVal Value As String)
            _BindingProperty = Value
        End Set
    End Property

    Private _IgnoreManageUIReadOnlyState As Boolean = False
    <Category("StrataFrame: Framework")> _
    <DefaultValue(False)> _
    <Description("If True, the control will ignore that auto manage editing state of the business object.  The control will not be automatically enabled/disabled by the business object.")> _
    Public Property [IgnoreManageUIReadOnlyState]() As Boolean Implements IBusinessBindable.IgnoreManageUIReadOnlyState
        Get
            Return _IgnoreManageUIReadOnlyState
        End Get
        Set(ByVal Value As Boolean)
            _IgnoreManageUIReadOnlyState = Value
        End Set
    End Property

    Private _BindingFormat As String = ""
    Public Property BindingFormat() As String Implements IBusinessBindable.BindingFormat
        Get
            Return _BindingFormat
        End Get
        Set(ByVal Value As String)
            _BindingFormat = Value
        End Set
    End Property

    Private _BoldKey As Keys = Keys.B Or Keys.Control
    Public Property BoldKey() As Keys Implements IRichTextFormatting.BoldKey
        Get
            Return _BoldKey
        End Get
        Set(ByVal value As Keys)
            _BoldKey = value
        End Set
    End Property

    Private _ItalicKey As Keys = Keys.I Or Keys.Control
    Public Property ItalicKey() As Keys Implements IRichTextFormatting.ItalicKey
        Get
            Return _ItalicKey
        End Get
        Set(ByVal value As Keys)
            _ItalicKey = value
        End Set
    End Property

    Private _UnderlineKey As Keys = Keys.U Or Keys.Control
    Public Property UnderlineKey() As Keys Implements IRichTextFormatting.UnderlineKey
        Get
            Return _UnderlineKey
        End Get
        Set(ByVal value As Keys)
            _UnderlineKey = value
        End Set
    End Property

    ''' <summary>
    ''' This is just the inverse of ReadOnly. Setting it fires ReadOnlyChanged, which re-evaluates
    ''' the strip's active control.
    ''' </summary>
    Public Property BindingEditable() As Boolean Implements IRichTextFormatting.BindingEditable
        Get
            Return Not Me.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            Me.ReadOnly = Not value
        End Set
    End Property

    Private _BusinessObjectEvaluated As Boolean = False
    Public Property BusinessObjectEvaluated() As Boolean Implements IInitializeBusinessObject.BusinessObjectEvaluated
        Get
            Return _BusinessObjectEvaluated
        End Get
        Set(ByVal Value As Boolean)
            _BusinessObjectEvaluated = Value
        End Set
    End Property

#End Region

#Region " Shortcut Key Support "

    ''' <summary>
    ''' ProcessCmdKey sees keys before the control does, and keyData carries the modifiers. So
    ''' Ctrl+Shift+B does not match a BoldKey of Ctrl+B. Returning True consumes the key. With no
    ''' strip, or no match, the base class handles it.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef m As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If _FormattingToolStrip IsNot Nothing Then
            If keyData = _BoldKey Then
                _FormattingToolStrip.Bold()
                Return True
            ElseIf keyData = _ItalicKey Then
                _FormattingToolStrip.Italic()
                Return True
            ElseIf keyData = _UnderlineKey Then
                _FormattingToolStrip.Underline()
                Return True
            End If
        End If

        Return MyBase.ProcessCmdKey(m, keyData)
    End Function

#End Region

#Region " Tool Strip Support "

    ''' <summary>
    ''' The strip targets this control only while the control is both editable and focused. In any
    ''' other case the strip's target is set to Nothing.
    ''' </summary>
    Private Sub SetActiveControl()
        If _FormattingToolStrip IsNot Nothing Then
            If Not Me.ReadOnly AndAlso Me.Focused Then
                _FormattingToolStrip.ActiveRichTextControl = Me

                ' Clears the flag that the LostFocus handler set, because focus is back here.
                _FormattingToolStrip.LosingFocus = False
            Else
                _FormattingToolStrip.ActiveRichTextControl = Nothing
            End If
        End If
    End Sub

    Private Sub RichTextbox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        SetActiveControl()
    End Sub

    Private Sub RichTextbox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        SetActiveControl()
    End Sub

    ''' <summary>
    ''' Only flags the loss. ActiveRichTextControl is left as it is, so the strip decides what to do
    ''' with the departing control.
    ''' </summary>
    Private Sub RichTextbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If _FormattingToolStrip IsNot Nothing Then
            _FormattingToolStrip.LosingFocus = True
        End If
    End Sub

    Private Sub RichTextbox_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReadOnlyChanged
        SetActiveControl()
    End Sub

    ''' <summary>
    ''' Typed and programmatic edits both notify under the name "Rtf", matching the default
    ''' BindingProperty.
    ''' </summary>
    Private Sub RichTextbox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        RaisePropertyChangedEvent(Me, New PropertyChangedEventArgs("Rtf"))
    End Sub

#End Region

#Region " Control Source Property "

    ''' <summary>
    ''' OnPropertyChanged is the default, and it must match ResetControlSourceUpdateMode and
    ''' ShouldSerializeControlSourceUpdateMode below.
    ''' </summary>
    Private _ControlSourceUpdateMode As ControlUpdateMode = ControlUpdateMode.OnPropertyChanged
    Public Property ControlSourceUpdateMode() As ControlUpdateMode Implements IBusinessBindable.ControlSourceUpdateMode
        Get
            Return _ControlSourceUpdateMode
        End Get
        Set(ByVal Value As ControlUpdateMode)
            _ControlSourceUpdateMode = Value
        End Set
    End Property

    Private Sub ResetControlSourceUpdateMode()
        _ControlSourceUpdateMode = ControlUpdateMode.OnPropertyChanged
    End Sub

    Private Function ShouldSerializeControlSourceUpdateMode() As Boolean
        Return _ControlSourceUpdateMode <> ControlUpdateMode.OnPropertyChanged
    End Function

#End Region

End Class
