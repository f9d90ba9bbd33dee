' Stand-in for the application framework's lists, containers and menus
' (MicroFour.StrataFrame.UI.Windows.Forms): the list view that fills itself from a business object,
' titled and collapsible panels, page managers, link menus, themed strips and the theme settings.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    ''' <summary>
    ''' Imitates the framework's list, panel, menu, strip and theme classes on top of Windows Forms
    ''' controls. The list view's Requery runs its population settings and builds one
    ''' RowPopulatingEventArgs per record, with one value per format column. RowPopulating can then
    ''' reshape those values before they become a row whose Tag holds the ValueMember field.
    ''' Selecting a row moves the bound business object to that key, and the Add, Edit and Delete
    ''' objects get Click handlers that open the child form, or delete the record and query again.
    ''' The titled and collapsible panels paint a title band above padding that keeps their children
    ''' below it; the collapsible one keeps its height while its body is hidden so that height can
    ''' come back. The link menu lays its items out from the top whenever the collection or its size
    ''' changes, and setting a theme through DefaultApplicationTheme writes one shared value and
    ''' raises ApplicationThemeChanged.
    ''' </summary>
    Public Class RowPopulatingValue
        Public Property DisplayValue As String = ""
    End Class

    Public Class RowPopulatingValues
        Inherits List(Of RowPopulatingValue)

        Public Function ItemByColumnIndex(ByVal index As Integer) As RowPopulatingValue
            Return Me(index)
        End Function
    End Class

    Public Class RowPopulatingEventArgs
        Inherits EventArgs
        Public Property BusinessObject As BusinessLayer
        Public Property ImageKey As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property UseGroup As Boolean
        Public Property GroupHeaderText As String = ""
        Public Property RowForeColor As Color = SystemColors.WindowText
        Public ReadOnly Property Values As New RowPopulatingValues
    End Class

    ''' <summary>
    ''' A list view filled from a business object's fill method (one row a record, Tag = ValueMember),
    ''' with Add / Edit / Delete buttons that open its child form on the bound business object.
    ''' </summary>
    Public Class ListView
        Inherits System.Windows.Forms.ListView

        Private _AddObject, _EditObject, _DeleteObject As Object

        Public Event ListPopulating(ByVal e As ListPopulatingEventArgs)
        Public Event RowPopulating(ByVal e As RowPopulatingEventArgs)
        Public Event AfterRequery()
        Public Event ChildFormResults(ByVal sender As Object, ByVal e As ListViewChildFormResultsEventArgs)

        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        Public Property PopulationDataSourceSettings As New ListViewPopulationSettings
        Public Property PopulateOnFormLoad As PopulateOnLoadOptions
        Public Property AutoColumnSort As Boolean
        Public Property DefaultSortColumn As Integer
        Public Property ChildForm As ChildFormDialog
        Public Property AutoNavigateToSelectedRecord As Boolean

        Private _BusinessObject As BusinessLayer

        ''' <summary>The record the selected row navigates to; a filled list is filled again when it saves (new keys).</summary>
        Public Property BusinessObject As BusinessLayer
            Get
                Return _BusinessObject
            End Get
            Set(ByVal value As BusinessLayer)
                If _BusinessObject IsNot Nothing Then RemoveHandler _BusinessObject.AfterSave, AddressOf BusinessObjectSaved
                _BusinessObject = value
                If value IsNot Nothing Then AddHandler value.AfterSave, AddressOf BusinessObjectSaved
            End Set
        End Property

        Private Sub BusinessObjectSaved(ByVal e As MicroFour.StrataFrame.Data.AfterSaveUndoEventArgs)
            If Items.Count > 0 Then Requery()
        End Sub

        Public Property AddObject As Object
            Get
                Return _AddObject
            End Get
            Set(ByVal value As Object)
                _AddObject = value
                HookClick(value, AddressOf AddRecord)
            End Set
        End Property

        Public Property EditObject As Object
            Get
                Return _EditObject
            End Get
            Set(ByVal value As Object)
                _EditObject = value
                HookClick(value, AddressOf EditRecord)
            End Set
        End Property

        Public Property DeleteObject As Object
            Get
                Return _DeleteObject
            End Get
            Set(ByVal value As Object)
                _DeleteObject = value
                HookClick(value, AddressOf DeleteRecord)
            End Set
        End Property

        Private Shared Sub HookClick(ByVal clickable As Object, ByVal handler As EventHandler)
            Dim item = TryCast(clickable, System.Windows.Forms.ToolStripItem)
            If item IsNot Nothing Then AddHandler item.Click, handler
            Dim control = TryCast(clickable, System.Windows.Forms.Control)
            If control IsNot Nothing Then AddHandler control.Click, handler
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If PopulateOnFormLoad = PopulateOnLoadOptions.FormLoad AndAlso Not DesignMode AndAlso PopulationDataSourceSettings IsNot Nothing AndAlso PopulationDataSourceSettings.MethodToExecute.Length > 0 Then Requery()
        End Sub

        ''' <summary>Runs the population method and shows one row per record, as RowPopulating shapes it.</summary>
        Public Sub Requery()
            Dim settings = PopulationDataSourceSettings
            Dim bo = settings.Execute(Sub(e) RaiseEvent ListPopulating(e))
            BeginUpdate()
            Items.Clear()
            Groups.Clear()
            For Each record As BusinessLayer In bo.GetEnumerable()
                Dim e As New RowPopulatingEventArgs With {.BusinessObject = record}
                For Each column In settings.FormatColumns
                    Dim byEvent = column.PopulationType = ListViewColumnPopulationType.PopulatedThroughEvent OrElse column.PopulationType = ListViewColumnPopulationType.ColumnEvaluatedEvent OrElse column.PopulationType = ListViewColumnPopulationType.Event
                    e.Values.Add(New RowPopulatingValue With {.DisplayValue = If(byEvent OrElse column.FormatString.Length = 0, column.FormatString, settings.FormatRow(column.FormatString, record.CurrentRow))})
                Next
                RaiseEvent RowPopulating(e)
                Dim item As New System.Windows.Forms.ListViewItem(If(e.Values.Count > 0, e.Values(0).DisplayValue, ""))
                For i = 1 To e.Values.Count - 1
                    item.SubItems.Add(e.Values(i).DisplayValue)
                Next
                If e.ImageKey.Length > 0 Then item.ImageKey = e.ImageKey Else If e.ImageIndex >= 0 Then item.ImageIndex = e.ImageIndex
                item.ForeColor = e.RowForeColor
                If settings.ValueMember.Length > 0 Then item.Tag = record.CurrentRow(settings.ValueMember)
                If e.UseGroup Then
                    Dim group = Groups.Cast(Of System.Windows.Forms.ListViewGroup)().FirstOrDefault(Function(g) g.Header = e.GroupHeaderText)
                    If group Is Nothing Then group = Groups.Add(e.GroupHeaderText, e.GroupHeaderText)
                    item.Group = group
                End If
                Items.Add(item)
            Next
            EndUpdate()
            bo.Dispose()
            RaiseEvent AfterRequery()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            NavigateToSelection()
        End Sub

        Private Function NavigateToSelection() As Boolean
            If BusinessObject Is Nothing OrElse SelectedItems.Count = 0 OrElse SelectedItems(0).Tag Is Nothing Then Return False
            Return BusinessObject.NavigateToPrimaryKey(SelectedItems(0).Tag)
        End Function

        Private Sub AddRecord(ByVal sender As Object, ByVal e As EventArgs)
            If BusinessObject Is Nothing OrElse ChildForm Is Nothing Then Return
            ShowChildForm(Sub() BusinessObject.Add())
        End Sub

        Private Sub EditRecord(ByVal sender As Object, ByVal e As EventArgs)
            If ChildForm Is Nothing OrElse Not NavigateToSelection() Then Return
            ShowChildForm(Sub() BusinessObject.Edit())
        End Sub

        Private Sub DeleteRecord(ByVal sender As Object, ByVal e As EventArgs)
            If Not NavigateToSelection() Then Return
            BusinessObject.DeleteCurrentRow(True)
            Requery()
        End Sub

        Private Sub ShowChildForm(ByVal prepare As Action)
            Dim result = ChildForm.ShowDialog(New Object() {}, prepare)
            Dim e As New ListViewChildFormResultsEventArgs With {.Results = result}
            RaiseEvent ChildFormResults(Me, e)
            If e.Requery Then Requery()
        End Sub

    End Class

    ''' <summary>Sorts list view rows by the text of one column.</summary>
    Public Class ListViewColumnSorter
        Implements IComparer

        Private _Order As System.Windows.Forms.SortOrder
        Private _Column As Integer

        Public Sub New(ByVal order As System.Windows.Forms.SortOrder, ByVal column As Integer)
            SetSort(order, column)
        End Sub

        Public Sub SetSort(ByVal order As System.Windows.Forms.SortOrder, ByVal column As Integer)
            _Order = order
            _Column = column
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            If _Order = System.Windows.Forms.SortOrder.None Then Return 0
            Dim result = String.Compare(CellText(x), CellText(y), StringComparison.CurrentCultureIgnoreCase)
            Return If(_Order = System.Windows.Forms.SortOrder.Descending, -result, result)
        End Function

        Private Function CellText(ByVal item As Object) As String
            Dim row = CType(item, System.Windows.Forms.ListViewItem)
            Return If(_Column < row.SubItems.Count, row.SubItems(_Column).Text, "")
        End Function
    End Class

    Public Enum ApplicationThemeName
        None
        Professional2007_Light
    End Enum

    Public Enum ApplicationThemeSupport
        None
        ApplyTheme
        MatchTheme
        Active
        UseApplicationTheme
        Supported
        Disabled
    End Enum

    Public Class ThemeProperties
        Public Property TextboxDisabledBackcolor As Color = Color.White
        Public Property TextboxDisabledForecolor As Color = Color.FromArgb(70, 70, 70)
    End Class

    Public NotInheritable Class ApplicationTheme
        Private Sub New()
        End Sub

        Public Shared Event ApplicationThemeChanged As EventHandler
        Private Shared _Theme As ApplicationThemeName

        Public Shared ReadOnly Property ThemeProperties As New ThemeProperties

        Public Shared Property Theme As ApplicationThemeName
            Get
                Return _Theme
            End Get
            Set(ByVal value As ApplicationThemeName)
                _Theme = value
                RaiseEvent ApplicationThemeChanged(Nothing, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>Sets the application's theme when the form that holds it is built.</summary>
    Public Class DefaultApplicationTheme
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property SynchronizingObject As ISynchronizeInvoke

        Public Property Theme As ApplicationThemeName
            Get
                Return ApplicationTheme.Theme
            End Get
            Set(ByVal value As ApplicationThemeName)
                ApplicationTheme.Theme = value
            End Set
        End Property
    End Class

    Public Class BrowseDialog
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class ThemedPanel
        Inherits System.Windows.Forms.Panel
        Public Property RenderAsSolidBackground As Boolean
    End Class

    ''' <summary>A panel with a title band; its children sit below the title.</summary>
    Public Class ThemedGroupBox
        Inherits System.Windows.Forms.Panel
        Implements ISupportInitialize

        Private _Title As String = ""

        Public Sub New()
            Padding = New System.Windows.Forms.Padding(3, 22, 3, 3)
            SetStyle(System.Windows.Forms.ControlStyles.ResizeRedraw, True)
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

        Public Property TitleStyle As ThemedGroupBoxTitleType
        Public Property ThemeSupport As ApplicationThemeSupport
        Public Property FillBody As Boolean
        Public Property TransparentBackground As Boolean
        Public Property TitleHeadingGradientBegin As Color = Color.FromArgb(214, 228, 245)
        Public Property TitleTextColor As Color = Color.Black
        Public Property TitleHeadingGradientDirection As LinearGradientMode
        Public Property TitleXOffset As Integer
        Public Property ParentContainer As System.Windows.Forms.ContainerControl

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Dim band = New Rectangle(0, 0, Width, 20)
            If band.Width <= 0 Then Return
            Using brush As New LinearGradientBrush(band, TitleHeadingGradientBegin, BackColor, LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(brush, band)
            End Using
            Using bold As New Font(Font, FontStyle.Bold), text As New SolidBrush(If(Enabled, TitleTextColor, SystemColors.GrayText))
                e.Graphics.DrawString(_Title, bold, text, 4 + TitleXOffset, 3)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A titled panel whose body can be hidden and shown again by clicking its title.</summary>
    Public Class ThemedContainer
        Inherits System.Windows.Forms.Panel
        Implements ISupportInitialize

        Private Const TitleHeight As Integer = 22
        Private _Title As String = ""
        Private _BodyHeight As Integer
        Private _BodyHidden As Boolean

        Public Event BodyHidden()
        Public Event BodyRestored()

        Public Sub New()
            Padding = New System.Windows.Forms.Padding(1, TitleHeight, 1, 1)
            SetStyle(System.Windows.Forms.ControlStyles.ResizeRedraw, True)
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

        Public Property TitleFont As Font
        Public Property TitlePrimaryColor As Color = Color.FromArgb(214, 228, 245)
        Public Property TitleSecondaryColor As Color = Color.White
        Public Property BodyBackgroundPrimaryColor As Color = Color.White
        Public Property BodyBackgroundSecondaryColor As Color = Color.White
        Public Property TitleGradientDirection As LinearGradientMode
        Public Property TitleYOffset As Integer
        Public Property CloseButtonStyle As CloseButtonType
        Public Property MinimizeButtonStyle As MinimizeButtonType
        Public Property MinimizeBodyBehavior As MinimizeBodyBehaviorType
        Public Property ParentContainer As System.Windows.Forms.ContainerControl

        Public Sub HideBody()
            If _BodyHidden Then Return
            _BodyHidden = True
            _BodyHeight = Height
            Height = TitleHeight
            RaiseEvent BodyHidden()
        End Sub

        Private Sub RestoreBody()
            If Not _BodyHidden Then Return
            _BodyHidden = False
            Height = _BodyHeight
            RaiseEvent BodyRestored()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Y >= TitleHeight Then Return
            If _BodyHidden Then RestoreBody() Else HideBody()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Dim band = New Rectangle(0, 0, Width, TitleHeight)
            If band.Width <= 0 Then Return
            Using brush As New LinearGradientBrush(band, TitlePrimaryColor, TitleSecondaryColor, TitleGradientDirection)
                e.Graphics.FillRectangle(brush, band)
            End Using
            Using bold As New Font(If(TitleFont, Font), FontStyle.Bold)
                e.Graphics.DrawString(_Title, bold, Brushes.Black, 4, 4 + TitleYOffset)
            End Using
            e.Graphics.DrawString(If(_BodyHidden, "+", "-"), Font, Brushes.Black, Width - 14, 4)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelManagerPage
        Inherits System.Windows.Forms.Panel
        Public Property PageDescription As String = ""
        Public Property RenderAsSolidBackground As Boolean
    End Class

    Public Class PanelManagerPageCollection
        Inherits List(Of PanelManagerPage)

        Private ReadOnly _Owner As PanelManager

        Public Sub New(ByVal owner As PanelManager)
            _Owner = owner
        End Sub

        Public Overloads Sub AddRange(ByVal pages As PanelManagerPage())
            MyBase.AddRange(pages)
            For Each page In pages
                page.Dock = System.Windows.Forms.DockStyle.Fill
                page.Visible = page Is Me(0)
                If Not _Owner.Controls.Contains(page) Then _Owner.Controls.Add(page)
            Next
        End Sub
    End Class

    ''' <summary>Shows one of its pages at a time.</summary>
    Public Class PanelManager
        Inherits System.Windows.Forms.Control
        Implements ISupportInitialize

        Public Sub New()
            PageCollection = New PanelManagerPageCollection(Me)
        End Sub

        Public ReadOnly Property PageCollection As PanelManagerPageCollection
        Public Property ShowPageNumbersInDesigner As Boolean
        Public Property ParentContainer As System.Windows.Forms.ContainerControl

        Public Sub SetActivePage(ByVal page As PanelManagerPage)
            For Each other In PageCollection
                other.Visible = other Is page
            Next
            page.BringToFront()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum LinkMenuItemBehavior
        NavigateOnly
    End Enum

    Public Enum LinkMenuItemType
        Link
        Separator
    End Enum

    Public Enum ThemedLinkMenuGlyph
        None
        ExpandingMenu
    End Enum

    Public Class ThemedLinkMenuItem
        Public Property Title As String = ""
        Public Property Key As String = ""
        Public Property ItemImage As Image
        Public Property ItemType As LinkMenuItemType
        Public Property RightGlyph As ThemedLinkMenuGlyph
        ''' <summary>The menu that shows the item, and the item's place in it.</summary>
        Public Property Parent As System.Windows.Forms.Control
        Public Property Bounds As Rectangle
    End Class

    Public Class ThemedLinkMenuItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of ThemedLinkMenuItem)

        Private ReadOnly _Owner As ThemedLinkMenu

        Public Sub New(ByVal owner As ThemedLinkMenu)
            _Owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As ThemedLinkMenuItem
            Get
                Return Me.FirstOrDefault(Function(i) String.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub AddRange(ByVal items As ThemedLinkMenuItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ThemedLinkMenuItem)
            MyBase.InsertItem(index, item)
            _Owner.LayoutItems()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _Owner.LayoutItems()
        End Sub
    End Class

    Public Class ThemedLinkMenuClickEventArgs
        Inherits EventArgs
        Public Property Item As ThemedLinkMenuItem
    End Class

    ''' <summary>A column of link items (image and title); clicking one raises ItemClicked.</summary>
    Public Class ThemedLinkMenu
        Inherits System.Windows.Forms.Control

        Public Event ItemClicked(ByVal sender As Object, ByVal e As ThemedLinkMenuClickEventArgs)

        Public Sub New()
            ItemCollection = New ThemedLinkMenuItemCollection(Me)
            SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.UserPaint, True)
            Cursor = System.Windows.Forms.Cursors.Hand
        End Sub

        Public ReadOnly Property ItemCollection As ThemedLinkMenuItemCollection
        Public Property BorderColor As Color = Color.White
        Public Property GradientBegin As Color = Color.White
        Public Property GradientEnd As Color = Color.White
        Public Property ItemTextNormalColor As Color = Color.Blue
        Public Property ItemTextHoverColor As Color = Color.Blue
        Public Property ItemTextDownColor As Color = Color.Purple
        Public Property SubItemBackgroundGradientEnd As Color
        Public Property ItemHeight As Integer = 20
        Public Property NoItemsText As String = ""
        Public Property ShowNoItemsText As Boolean
        Public Property LinkedPanelManager As PanelManager
        Public Property LinkItemBehavior As LinkMenuItemBehavior
        Public Property ThemeSupport As ApplicationThemeSupport

        Friend Sub LayoutItems()
            Dim y = 2
            For Each item In ItemCollection
                Dim height = If(item.ItemType = LinkMenuItemType.Separator, 8, ItemHeight)
                item.Parent = Me
                item.Bounds = New Rectangle(0, y, Width, height)
                y += height
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            LayoutItems()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            If Width <= 0 OrElse Height <= 0 Then Return
            Using brush As New LinearGradientBrush(ClientRectangle, GradientBegin, GradientEnd, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
            If ItemCollection.Count = 0 AndAlso ShowNoItemsText Then e.Graphics.DrawString(NoItemsText, Font, Brushes.Gray, 6, 4)
            Using text As New SolidBrush(ItemTextNormalColor), link As New Font(Font, FontStyle.Underline)
                For Each item In ItemCollection
                    If item.ItemType = LinkMenuItemType.Separator Then
                        e.Graphics.DrawLine(SystemPens.ControlDark, 6, item.Bounds.Top + 4, Width - 6, item.Bounds.Top + 4)
                        Continue For
                    End If
                    If item.ItemImage IsNot Nothing Then e.Graphics.DrawImage(item.ItemImage, 6, item.Bounds.Top + 2, 16, 16)
                    e.Graphics.DrawString(item.Title, link, text, 26, item.Bounds.Top + 3)
                    If item.RightGlyph = ThemedLinkMenuGlyph.ExpandingMenu Then e.Graphics.DrawString(">", Font, text, Width - 14, item.Bounds.Top + 3)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim item = ItemCollection.FirstOrDefault(Function(i) i.ItemType <> LinkMenuItemType.Separator AndAlso i.Bounds.Contains(e.Location))
            If item IsNot Nothing Then PerformClick(item)
        End Sub

        ''' <summary>Raises ItemClicked for the item, as a click on it does.</summary>
        Public Sub PerformClick(ByVal item As ThemedLinkMenuItem)
            RaiseEvent ItemClicked(Me, New ThemedLinkMenuClickEventArgs With {.Item = item})
        End Sub
    End Class

    Public Class ThemedToolStrip
        Inherits System.Windows.Forms.ToolStrip
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>Mono lays a text box item out at its preferred width, 0; the width it was given is kept as its least.</summary>
        Protected Overrides Sub OnLayout(ByVal e As System.Windows.Forms.LayoutEventArgs)
            For Each box In Items.OfType(Of System.Windows.Forms.ToolStripTextBox)()
                If box.Control.MinimumSize.Width = 0 AndAlso box.Control.Width > 0 Then box.Control.MinimumSize = New Size(box.Control.Width, 0)
            Next
            MyBase.OnLayout(e)
        End Sub
    End Class

    Public Class ThemedStatusStrip
        Inherits System.Windows.Forms.StatusStrip
    End Class

    Public Class ThemedContextMenuStrip
        Inherits System.Windows.Forms.ContextMenuStrip
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ThemedSplitContainer
        Inherits System.Windows.Forms.SplitContainer
        Public Property DrawFlat As Boolean
        Public Property TickMarks As Boolean

        ''' <summary>
        ''' Mono scales the panels' controls of a split container that sits on the form itself, but
        ''' only moves one that sits in a panel; that one scales its panels' controls here.
        ''' </summary>
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            If specified <> System.Windows.Forms.BoundsSpecified.Location OrElse TypeOf Parent Is System.Windows.Forms.ContainerControl Then Return
            For Each child In Panel1.Controls.Cast(Of System.Windows.Forms.Control)().Concat(Panel2.Controls.Cast(Of System.Windows.Forms.Control)()).ToList()
                child.Scale(factor)
            Next
        End Sub
    End Class

    ''' <summary>Bold, italic and underline buttons for the rich text box that has the focus.</summary>
    Public Class RichTextToolStrip
        Inherits System.Windows.Forms.ToolStrip

        Public Sub New()
            MyBase.New()
            Items.Add(New System.Windows.Forms.ToolStripButton("B", Nothing, Sub() Bold()) With {.Font = New Font(Font, FontStyle.Bold)})
            Items.Add(New System.Windows.Forms.ToolStripButton("I", Nothing, Sub() Italic()) With {.Font = New Font(Font, FontStyle.Italic)})
            Items.Add(New System.Windows.Forms.ToolStripButton("U", Nothing, Sub() Underline()) With {.Font = New Font(Font, FontStyle.Underline)})
        End Sub

        Public Property ActiveRichTextControl As System.Windows.Forms.RichTextBox
        Public Property LosingFocus As Boolean

        Private Sub Toggle(ByVal style As FontStyle)
            Dim box = ActiveRichTextControl
            If box Is Nothing OrElse box.SelectionFont Is Nothing Then Return
            box.SelectionFont = New Font(box.SelectionFont, box.SelectionFont.Style Xor style)
            box.Focus()
        End Sub

        Public Sub Bold()
            Toggle(FontStyle.Bold)
        End Sub

        Public Sub Italic()
            Toggle(FontStyle.Italic)
        End Sub

        Public Sub Underline()
            Toggle(FontStyle.Underline)
        End Sub
    End Class

End Namespace
