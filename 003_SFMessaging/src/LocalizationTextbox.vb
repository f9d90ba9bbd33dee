' Extends a spell-checking text box so it can be bound to a StrataFrame business object and, once
' created, be painted by hand while disabled using theme-aware colors. Setting BusinessObject
' registers the control in that object's bound-control list. The BusinessObject, BindingField and
' AutoAdjustMaxLength setters each call UpdateMaxLength, which copies a string field's length into
' MaxLength. Enabling or disabling, whether through BindingEditable or directly, reaches
' OnEnabledChanged and SetStyles. SetStyles turns UserPaint on only after OnCreateControl has set
' _AllowUserDraw, and only while the control is disabled. OnPaint then resolves its colors through
' SetThemeProperties and draws the text itself, masking password characters.
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Business

<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.TextBox))> _
Public Class LocalizationTextbox
    Inherits Keyoti.RapidSpell.AYTTextBox
    Implements MicroFour.StrataFrame.UI.Windows.Forms.IBusinessBindable
    Implements MicroFour.StrataFrame.UI.Windows.Forms.IInitializeBusinessObject

    Const TEXT_APPEAR As String = "StrataFrame: Appearance"

#Region "Class Level Variables"

    ''' <summary>
    ''' When True, UpdateMaxLength copies the bound field's length into MaxLength; with the default
    ''' False, MaxLength is never touched by binding.
    ''' </summary>
    Private _AutoAdjustMaxLength As Boolean = False

    Private _BusinessObject As BusinessLayer
    Private _BindingField As String = ""
    Private _BindingFormat As String = ""
    Private _BindingProperty As String = "Text"
    Private _IgnoreManageUIReadOnlyState As Boolean = False
    ''' <summary>
    ''' Guards the BusinessObject getter so the default-to-form-primary lookup runs once, until the
    ''' flag is cleared through BusinessObjectEvaluated.
    ''' </summary>
    Private _BusinessObjectEvaluated As Boolean = False
    Private _BindingUpdateMode As System.Windows.Forms.DataSourceUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
    ''' <summary>
    ''' Back color saved by BindingEditable when an enabled control is disabled, and put back when
    ''' it is enabled again.
    ''' </summary>
    Private _OrgBackColor As Color

    ''' <summary>
    ''' These defaults are repeated in the ShouldSerialize and Reset pairs below, so changing one
    ''' default means changing its pair too, or the designer will serialize the wrong values.
    ''' </summary>
    Private _DisabledBackColor As Color = System.Drawing.Color.White
    Private _DisabledForeColor As Color = Color.FromArgb(70, 70, 70)
    Private _ThemeSupport As ApplicationThemeSupport = ApplicationThemeSupport.ApplyTheme
    ''' <summary>
    ''' Colors OnPaint actually uses, recomputed on every paint by SetThemeProperties from either
    ''' the Disabled properties or the active theme.
    ''' </summary>
    Private _DrawDisabledBackColor As Color
    Private _DrawDisabledForeColor As Color
    ''' <summary>
    ''' Stays False until OnCreateControl runs, so SetStyles and OnEnabledChanged cannot switch to
    ''' UserPaint before the control exists.
    ''' </summary>
    Private _AllowUserDraw As Boolean = False
    Private _ControlSourceUpdateMode As System.Windows.Forms.ControlUpdateMode = System.Windows.Forms.ControlUpdateMode.OnPropertyChanged

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The designer writes ThemeSupport to code only when it differs from ApplyTheme; Reset
    ''' restores that default and repaints.
    ''' </summary>
    Private Function ShouldSerializeThemeSupport() As Boolean
        Return ((Me._ThemeSupport <> ApplicationThemeSupport.ApplyTheme))
    End Function

    Private Sub ResetThemeSupport()
        Me._ThemeSupport = ApplicationThemeSupport.ApplyTheme

        Me.Invalidate()
    End Sub

    Private Function ShouldSerializeBindingUpdateMode() As Boolean Implements IBusinessBindable.ShouldSerializeBindingUpdateMode
        Return ((Me._BindingUpdateMode <> System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
    End Function

    Private Sub ResetBindingUpdateMode() Implements IBusinessBindable.ResetBindingUpdateMode
        Me._BindingUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
    End Sub

    Private Function ShouldSerializeDisabledBackColor() As Boolean
        Return Not _DisabledBackColor = System.Drawing.Color.White
    End Function
    Private Sub ResetDisabledBackColor()
        _DisabledBackColor = System.Drawing.Color.White
    End Sub
    Private Function ShouldSerializeDisabledForeColor() As Boolean
        Return Not _DisabledForeColor = Color.FromArgb(70, 70, 70)
    End Function
    Private Sub ResetDisabledForeColor()
        _DisabledForeColor = Color.FromArgb(70, 70, 70)
    End Sub

    <System.ComponentModel.Category("StrataFrame: Framework"), _
         System.ComponentModel.Description("Determines if the MaxLength property will be automatically adjusted when bound through StrataFrame binding.  This only applies to character fields, but when True, if the bound value is a string, the MaxLength property will be automatically adjusted."), _
         System.ComponentModel.DefaultValue(False)> _
   Public Property AutoAdjustMaxLength() As Boolean
        Get
            Return Me._AutoAdjustMaxLength
        End Get
        Set(ByVal value As Boolean)
            ' The maximum length is recomputed only on a real change. Turning the flag off does
            ' not restore an earlier MaxLength, because UpdateMaxLength then does nothing.
            If Not (Me._AutoAdjustMaxLength = value) Then
                Me._AutoAdjustMaxLength = value

                UpdateMaxLength()
            End If
        End Set
    End Property

    <System.ComponentModel.Category(TEXT_APPEAR), _
    System.ComponentModel.Description("The back color when the control is disabled.")> _
    Public Property DisabledBackColor() As Color
        Get
            Return _DisabledBackColor
        End Get
        Set(ByVal value As Color)
            _DisabledBackColor = value
        End Set
    End Property

    <System.ComponentModel.Category(TEXT_APPEAR), _
     System.ComponentModel.Description("The fore color when the control is disabled.")> _
 Public Property DisabledForeColor() As Color
        Get
            Return _DisabledForeColor
        End Get
        Set(ByVal value As Color)
            _DisabledForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Wraps the same field as the interface's ShouldSerializeBindingUpdateMode and
    ''' ResetBindingUpdateMode, so those two members control how the designer serializes this
    ''' property.
    ''' </summary>
    <System.ComponentModel.Category("StrataFrame: Framework"), _
    System.ComponentModel.Description("Determines how the data source will be updated from the interaction with the control.")> _
    Public Property DataSourceUpdateMode() As System.Windows.Forms.DataSourceUpdateMode
        Get
            Return _BindingUpdateMode
        End Get
        Set(ByVal value As System.Windows.Forms.DataSourceUpdateMode)
            _BindingUpdateMode = value
        End Set
    End Property

    Public Property BindingField() As String Implements IBusinessBindable.BindingField
        Get
            Return Me._BindingField
        End Get
        Set(ByVal value As String)
            Me._BindingField = value

            ' MaxLength is recomputed on every set, even when the same field name is assigned
            ' again.
            Me.UpdateMaxLength()
        End Set
    End Property


    Public Property BusinessObject() As BusinessLayerBase Implements IBusinessBindable.BusinessObject
        Get
            ' The first read asks the framework helper to default the object, passing the
            ' design-mode flag, the backing field and the designer host. Any exception is
            ' swallowed, and because the flag is already True the lookup is not retried.
            If Not Me._BusinessObjectEvaluated Then
                Me._BusinessObjectEvaluated = True

                Try
                    BusinessBasics.DefaultBusinessObjectToFormPrimary(Me.DesignMode, Me._BusinessObject, Me.GetService(GetType(System.ComponentModel.Design.IDesignerHost)))
                Catch ex As Exception
                End Try
            End If

            Return Me._BusinessObject
        End Get
        Set(ByVal value As BusinessLayerBase)
            ' The old object drops this control from its list first, so a replaced object no
            ' longer manages it. The new object registers it only at run time and only when it is
            ' not Nothing.
            If Not Me._BusinessObject Is Nothing Then
                Me._BusinessObject.RemoveFromListOfBoundControls(CType(Me, IBusinessBindable))
            End If

            If Not Me.DesignMode AndAlso Not value Is Nothing Then
                value.AddToListOfBoundControls(CType(Me, IBusinessBindable))
            End If

            ' Stored as BusinessLayer because UpdateMaxLength reads FieldDbTypes and FieldLengths
            ' from this field.
            Me._BusinessObject = CType(value, BusinessLayer)

            Me.UpdateMaxLength()
        End Set
    End Property

    Public Property BindingProperty() As String Implements IBusinessBindable.BindingProperty
        Get
            Return _BindingProperty
        End Get
        Set(ByVal value As String)
            _BindingProperty = value
        End Set
    End Property

    <System.ComponentModel.Category("StrataFrame: Framework"), _
      System.ComponentModel.Description("If True, the control will ignore that auto manage editing state of the business object.  The control will not be automatically enabled/disabled by the business object."), _
      System.ComponentModel.DefaultValue(False)> _
   Public Property IgnoreManageUIReadOnlyState() As Boolean Implements IBusinessBindable.IgnoreManageUIReadOnlyState
        Get
            Return Me._IgnoreManageUIReadOnlyState
        End Get
        Set(ByVal value As Boolean)
            Me._IgnoreManageUIReadOnlyState = value
        End Set
    End Property

    Public Property BindingFormat() As String Implements IBusinessBindable.BindingFormat
        Get
            Return _BindingFormat
        End Get
        Set(ByVal value As String)
            _BindingFormat = value
        End Set
    End Property

    <System.ComponentModel.Category("StrataFrame: Application Theme"), _
    System.ComponentModel.Description("Determines how the control will support the application theme.")> _
    Public Overridable Property ThemeSupport() As MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport
        Get
            Return Me._ThemeSupport
        End Get
        Set(ByVal value As MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport)
            Me._ThemeSupport = value

            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The getter reports the base Enabled state, so reading BindingEditable is the same as reading
    ''' Enabled.
    ''' </summary>
    Public Property BindingEditable() As Boolean Implements IBusinessBindable.BindingEditable
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' The back colour is captured when an enabled control is disabled and restored on
            ' enable. If the control was never disabled, the restored value is the empty Color.
            If Not value Then
                ' The color is captured only while still enabled, so disabling twice does not
                ' overwrite the saved color with ControlLightLight.
                If MyBase.Enabled Then _OrgBackColor = MyBase.BackColor
                MyBase.BackColor = SystemColors.ControlLightLight

            Else
                MyBase.BackColor = _OrgBackColor
            End If

            ' Enabled is set last; the resulting OnEnabledChanged lets SetStyles switch UserPaint
            ' on or off to match.
            MyBase.Enabled = value
        End Set
    End Property

    Public Property BusinessObjectEvaluated() As Boolean Implements IBusinessBindable.BusinessObjectEvaluated
        Get
            Return Me._BusinessObjectEvaluated
        End Get
        Set(ByVal value As Boolean)
            Me._BusinessObjectEvaluated = value
        End Set
    End Property

    Public Property ControlSourceUpdateMode() As System.Windows.Forms.ControlUpdateMode Implements IBusinessBindable.ControlSourceUpdateMode
        Get
            Return _ControlSourceUpdateMode
        End Get
        Set(ByVal value As System.Windows.Forms.ControlUpdateMode)
            _ControlSourceUpdateMode = value
        End Set
    End Property
    Private Sub ResetControlSourceUpdateMode()
        _ControlSourceUpdateMode = System.Windows.Forms.ControlUpdateMode.OnPropertyChanged
    End Sub
    Private Function ShouldSerializeControlSourceUpdateMode() As Boolean
        Return (_ControlSourceUpdateMode <> System.Windows.Forms.ControlUpdateMode.OnPropertyChanged)
    End Function

#End Region

    Public Sub New()
        MyBase.New()

        ' Subscribes to the shared ApplicationThemeChanged event. Dispose removes the handler so
        ' the event does not keep a disposed control alive.
        Me.AddHandlers()
    End Sub

    Private Sub AddHandlers()
        If Not Me.DesignMode Then
            AddHandler MicroFour.StrataFrame.UI.Windows.Forms.ApplicationTheme.ApplicationThemeChanged, AddressOf HandleApplicationThemeChanged
        End If
    End Sub
    Private Sub HandleApplicationThemeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A theme change only invalidates; the new theme colors are read on the next OnPaint
        ' through SetThemeProperties.
        Me.Invalidate()
    End Sub

    Private Sub RemoveHandlers()
        ' Runs whether or not AddHandlers subscribed; in VB, removing a handler that was never
        ' attached does nothing.
        RemoveHandler MicroFour.StrataFrame.UI.Windows.Forms.ApplicationTheme.ApplicationThemeChanged, AddressOf HandleApplicationThemeChanged
    End Sub

    Private Sub SetDrawingProperties()
        ' Starts from the control's own Disabled colors; SetThemeProperties replaces them when a
        ' theme applies.
        Me._DrawDisabledBackColor = Me._DisabledBackColor
        Me._DrawDisabledForeColor = Me._DisabledForeColor
    End Sub
    Private Sub SetStyles()
        ' Custom painting only while disabled. An enabled control goes back to native painting,
        ' and the Invalidate redraws it at once.
        If Me._AllowUserDraw AndAlso Not MyBase.Enabled Then

            MyBase.SetStyle(System.Windows.Forms.ControlStyles.UserPaint, True)

        Else
            MyBase.SetStyle(ControlStyles.UserPaint, False)
            Me.Invalidate()
        End If
    End Sub

    Private Sub SetThemeProperties()
        Me.SetDrawingProperties()

        ' Theme colors win only when the control opts in (ThemeSupport is not None) and a theme is
        ' active (Theme is not None); otherwise the control's own Disabled colors stay.
        If Not Me._ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.None Then
            If Not MicroFour.StrataFrame.UI.Windows.Forms.ApplicationTheme.Theme = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeName.None Then
                With MicroFour.StrataFrame.UI.Windows.Forms.ApplicationTheme.ThemeProperties
                    'Always set the automatic disabled colors.
                    Me._DrawDisabledBackColor = .TextboxDisabledBackcolor
                    Me._DrawDisabledForeColor = .TextboxDisabledForecolor


                End With
            End If
        End If
    End Sub

    Private Sub UpdateMaxLength()
        Dim DataType As System.Data.DbType

        ' Nothing happens unless auto-adjust is on, an object and field name are set, and the
        ' field has a known DbType. Example: a String field whose FieldLengths entry is 50 sets
        ' MaxLength to 50, while an Int32 field leaves MaxLength unchanged.
        If Me._AutoAdjustMaxLength Then
            If Not Me._BusinessObject Is Nothing AndAlso Not String.IsNullOrEmpty(Me._BindingField) Then
                If Me._BusinessObject.FieldDbTypes.ContainsKey(Me._BindingField) Then
                    DataType = Me._BusinessObject.FieldDbTypes(Me._BindingField)

                    'Only set the MaxLength when DataType is a possible string type.
                    If DataType = System.Data.DbType.AnsiString OrElse DataType = System.Data.DbType.AnsiStringFixedLength OrElse DataType = System.Data.DbType.String OrElse DataType = System.Data.DbType.StringFixedLength Then
                        If Me._BusinessObject.FieldLengths.ContainsKey(Me._BindingField) Then
                            Me.MaxLength = Me._BusinessObject.FieldLengths(Me._BindingField)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        ' Recomputed at creation because the binding properties may have been set in any order
        ' beforehand.
        Me.UpdateMaxLength()

        ' From here on SetStyles may enable UserPaint; the call applies it to the current Enabled
        ' state.
        Me._AllowUserDraw = True
        Me.SetStyles()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The theme handler is detached only on explicit disposal; the base class always gets its
        ' Dispose call.
        If disposing Then
            Me.RemoveHandlers()
        End If

        MyBase.Dispose(disposing)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)

        ' Before creation the styles are left alone; OnCreateControl applies them once.
        If Me._AllowUserDraw Then
            Me.SetStyles()
        End If
    End Sub

    ''' <summary>
    ''' Runs when UserPaint is on, which SetStyles allows only while the control is disabled. It
    ''' fills the background and draws the text in the resolved disabled colors.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim DrawBrush As SolidBrush
        Dim DrawRect As Rectangle
        Dim OutFlags As System.Windows.Forms.TextFormatFlags
        Dim Content As String

        ' Colors are resolved on each paint, so a theme change or a new Disabled color shows on
        ' the next repaint without extra state.
        Me.SetThemeProperties()

        DrawBrush = New SolidBrush(Me._DrawDisabledBackColor)

        ' The text rectangle moves down 1 pixel and left by an amount that grows with font size:
        ' under 12 pt gives -2, 12 to 17 gives -3, 18 to 19 gives -4, and larger gives -5.
        If Me.Font.SizeInPoints < 12 Then
            DrawRect = New Rectangle(MyBase.ClientRectangle.Left - 2, MyBase.ClientRectangle.Top + 1, MyBase.ClientRectangle.Width, MyBase.ClientRectangle.Height)
        ElseIf Me.Font.SizeInPoints >= 12 AndAlso Me.Font.SizeInPoints <= 17 Then
            DrawRect = New Rectangle(MyBase.ClientRectangle.Left - 3, MyBase.ClientRectangle.Top + 1, MyBase.ClientRectangle.Width, MyBase.ClientRectangle.Height)
        ElseIf Me.Font.SizeInPoints >= 18 AndAlso Me.Font.SizeInPoints <= 19 Then
            DrawRect = New Rectangle(MyBase.ClientRectangle.Left - 4, MyBase.ClientRectangle.Top + 1, MyBase.ClientRectangle.Width, MyBase.ClientRectangle.Height)
        Else
            DrawRect = New Rectangle(MyBase.ClientRectangle.Left - 5, MyBase.ClientRectangle.Top + 1, MyBase.ClientRectangle.Width, MyBase.ClientRectangle.Height)
        End If

        ' Left alignment adds TextFormatFlags.Default, which is zero, so only the TextBoxControl
        ' flags apply.
        OutFlags = System.Windows.Forms.TextFormatFlags.TextBoxControl

        Select Case MyBase.TextAlign
            Case HorizontalAlignment.Left
                OutFlags = OutFlags Or TextFormatFlags.Default

            Case HorizontalAlignment.Right
                OutFlags = OutFlags Or TextFormatFlags.Right

            Case HorizontalAlignment.Center
                OutFlags = OutFlags Or TextFormatFlags.HorizontalCenter
        End Select

        ' A single-line box forces SingleLine; a multiline box wraps only when WordWrap is on.
        If Not Me.Multiline Then
            OutFlags = OutFlags Or TextFormatFlags.SingleLine
        ElseIf MyBase.WordWrap Then
            OutFlags = OutFlags Or TextFormatFlags.WordBreak
        End If

        If Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes Then
            OutFlags = OutFlags Or TextFormatFlags.RightToLeft
        End If

        ' The fill covers the whole client area, not the shifted text rectangle, so no strip is
        ' left unpainted.
        e.Graphics.FillRectangle(DrawBrush, MyBase.ClientRectangle)

        ' Each character of Text becomes one mask character; for example "abc" with PasswordChar
        ' '*' draws "***". UseSystemPasswordChar takes precedence and draws bullets instead.
        If MyBase.UseSystemPasswordChar OrElse MyBase.PasswordChar <> ControlChars.NullChar Then
            If MyBase.UseSystemPasswordChar Then
                Content = "".PadLeft(Me.Text.Length, "●"c)
            Else
                Content = "".PadLeft(Me.Text.Length, MyBase.PasswordChar)
            End If
        Else
            Content = Me.Text
        End If

        ' NoPrefix draws '&' literally instead of treating it as a mnemonic underline.
        OutFlags = OutFlags Or TextFormatFlags.NoPrefix

        TextRenderer.DrawText(e.Graphics, Content, Me.Font, DrawRect, Me._DrawDisabledForeColor, Me._DrawDisabledBackColor, OutFlags)

        DrawBrush.Dispose()
    End Sub


End Class
