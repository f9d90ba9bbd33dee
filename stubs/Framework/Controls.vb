' Stand-in for the application framework's forms and controls (MicroFour.StrataFrame.UI.Windows.Forms):
' plain WinForms controls that carry the framework's designer settings and draw the themed ones
' (headers, detail windows) simply.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class Button
        Inherits System.Windows.Forms.Button
        Public Property ParentContainer As System.Windows.Forms.ContainerControl
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        ''' <summary>
        ''' Stored only: nothing in this stub reads it, so the control is never put into or taken
        ''' out of a read-only state. StrataFrame's forms read this flag and leave the control out
        ''' when they manage the read-only state of their controls.
        ''' </summary>
        Public Property IgnoreManageReadOnlyState As Boolean
    End Class

    Public Class GroupBox
        Inherits System.Windows.Forms.GroupBox
        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        Public Property IgnoreManageReadOnlyState As Boolean
    End Class

    Public Class LinkLabel
        Inherits System.Windows.Forms.LinkLabel
        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        Public Property IgnoreManageReadOnlyState As Boolean
    End Class

    ''' <summary>A docked header band: image, bold title and a line of detail text over a gradient.</summary>
    Public Class GradientFormHeader
        Inherits System.Windows.Forms.Control

        Private _Title As String = ""
        Private _DetailText As String = ""
        Private _HeaderImage As Image

        Public Sub New()
            SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.UserPaint, True)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Title As String
            Get
                Return _Title
            End Get
            Set(ByVal value As String)
                _Title = value
                Invalidate()
            End Set
        End Property

        Public Property DetailText As String
            Get
                Return _DetailText
            End Get
            Set(ByVal value As String)
                _DetailText = value
                Invalidate()
            End Set
        End Property

        Public Property HeaderImage As Image
            Get
                Return _HeaderImage
            End Get
            Set(ByVal value As Image)
                _HeaderImage = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Stored only: OnPaint draws Title and DetailText exactly as they were set, so nothing is
        ''' localized. StrataFrame uses this setting to choose which property it replaces with
        ''' localized text at run time.
        ''' </summary>
        Public Property PropertyToLocalize As String
        Public Property TitleYOffset As Integer
        Public Property UseAlternateThemeColors As Boolean
        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        Public Property LineColor As Color = Color.SteelBlue
        Public Property PrimaryGradient As Color = Color.White
        Public Property SecondaryGradient As Color = Color.FromArgb(214, 228, 245)

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            If Width <= 0 OrElse Height <= 0 Then Return
            Using brush As New LinearGradientBrush(ClientRectangle, PrimaryGradient, SecondaryGradient, LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
            Dim left = 10
            If _HeaderImage IsNot Nothing Then
                e.Graphics.DrawImage(_HeaderImage, New Rectangle(10, (Height - 32) \ 2, 32, 32))
                left = 52
            End If
            Using titleFont As New Font(Font.FontFamily, 11, FontStyle.Bold)
                e.Graphics.DrawString(_Title, titleFont, Brushes.Black, left, 8 + TitleYOffset)
            End Using
            e.Graphics.DrawString(_DetailText, Font, Brushes.DimGray, left + 8, 30 + TitleYOffset)
            Using pen As New Pen(LineColor)
                e.Graphics.DrawLine(pen, 0, Height - 1, Width, Height - 1)
            End Using
        End Sub

    End Class

    Public Class DetailWindowItem
        Private _Value As String = ""
        Private _ValueBold As Boolean
        Private _ValueColor As Color = SystemColors.WindowText

        ''' <summary>The window that shows the item; it repaints when a value changes.</summary>
        Friend Property Owner As ThemedDetailWindow

        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property DescriptionShadow As Boolean
        Public Property ValueTextAlignment As System.Windows.Forms.HorizontalAlignment = System.Windows.Forms.HorizontalAlignment.Left

        Public Property Value As String
            Get
                Return _Value
            End Get
            Set(ByVal value As String)
                _Value = value
                Changed()
            End Set
        End Property

        Public Property ValueBold As Boolean
            Get
                Return _ValueBold
            End Get
            Set(ByVal value As Boolean)
                _ValueBold = value
                Changed()
            End Set
        End Property

        Public Property ValueColor As Color
            Get
                Return _ValueColor
            End Get
            Set(ByVal value As Color)
                _ValueColor = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.ItemChanged()
        End Sub
    End Class

    Public Class DetailWindowItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DetailWindowItem)

        Private ReadOnly _Owner As ThemedDetailWindow

        Public Sub New(ByVal owner As ThemedDetailWindow)
            _Owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As DetailWindowItem
            Get
                Return Me.First(Function(i) String.Equals(i.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub AddRange(ByVal items As DetailWindowItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DetailWindowItem)
            item.Owner = _Owner
            MyBase.InsertItem(index, item)
            _Owner.ItemChanged()
        End Sub
    End Class

    ''' <summary>Rows of "description: value", each value in its own colour and weight.</summary>
    Public Class ThemedDetailWindow
        Inherits System.Windows.Forms.Control

        Private _Updating As Integer

        Public Sub New()
            SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.UserPaint, True)
            BackColor = Color.White
            Items = New DetailWindowItemCollection(Me)
        End Sub

        Friend Sub ItemChanged()
            If _Updating = 0 Then Invalidate()
        End Sub

        Public ReadOnly Property Items As DetailWindowItemCollection
        Public Property RowHeight As Integer = 18
        Public Property UseAlternateThemeColors As Boolean
        Public Property ParentContainer As System.Windows.Forms.ContainerControl

        Public Sub BeginUpdate()
            _Updating += 1
        End Sub

        Public Sub EndUpdate()
            _Updating = Math.Max(0, _Updating - 1)
            If _Updating = 0 Then Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            e.Graphics.Clear(BackColor)
            Dim descriptionWidth = 0
            For Each i In Items
                descriptionWidth = Math.Max(descriptionWidth, CInt(e.Graphics.MeasureString(i.Description, Font).Width))
            Next
            Dim y = 4
            Using bold As New Font(Font, FontStyle.Bold)
                For Each i In Items
                    e.Graphics.DrawString(i.Description, Font, Brushes.DimGray, 6, y)
                    Using brush As New SolidBrush(i.ValueColor)
                        e.Graphics.DrawString(i.Value, If(i.ValueBold, bold, Font), brush, descriptionWidth + 16, y)
                    End Using
                    y += RowHeight
                Next
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
        End Sub

    End Class


End Namespace
