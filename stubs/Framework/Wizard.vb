' Stand-in for the application framework's wizard (MicroFour.StrataFrame.UI.Windows.Forms): pages
' shown one at a time, with Back, Next, Finish and Cancel buttons and a progress
' list of steps.
Imports System.ComponentModel
Imports MicroFour.StrataFrame.UI

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class PageEventArgs
        Inherits EventArgs
    End Class

    Public Class WizardPage
        Inherits System.Windows.Forms.Panel
        Implements ISupportInitialize

        Public Event PageActivated(ByVal e As PageEventArgs)

        Public Property PageDescription As String = ""
        Public Property PropertyToLocalize As String = ""
        Public Property ProgressIndicatorItemKey As String = ""
        Public Property GradientBegin As Color
        Public Property GradientEnd As Color
        Public Property SeparatorGradientBegin As Color
        Public Property SeparatorGradientEnd As Color
        Public Property WelcomePageImage As Image
        Public Property WatermarkImage As Image
        Public Property WatermarkAlignment As ContentAlignment
        Public Property RenderAsSolidBackground As Boolean
        Public Property AllowProgressIndicator As Boolean
        Public Property DisplayStyle As WizardPageDisplayStyle
        Public Property NavigationType As WizardPageNavigationType
        Public Property PageType As WizardPageType
        Public Property ParentContainer As System.Windows.Forms.ContainerControl

        Friend Sub Activate()
            RaiseEvent PageActivated(New PageEventArgs())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class WizardPageCollection
        Inherits List(Of WizardPage)

        Private ReadOnly _Owner As WizardControl

        Public Sub New(ByVal owner As WizardControl)
            _Owner = owner
        End Sub

        Public Overloads Sub AddRange(ByVal pages As WizardPage())
            MyBase.AddRange(pages)
            For Each page In pages
                page.Dock = System.Windows.Forms.DockStyle.Fill
                page.Visible = False
                _Owner.Body.Controls.Add(page)
            Next
        End Sub
    End Class

    Public Class CancelButtonSettings
        Private ReadOnly _Button As System.Windows.Forms.Button

        Public Sub New(ByVal button As System.Windows.Forms.Button)
            _Button = button
        End Sub

        Public Property ButtonText As String
            Get
                Return _Button.Text
            End Get
            Set(ByVal value As String)
                _Button.Text = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shows its pages one at a time. Next leaves a welcome page for the page after it; on the
    ''' other pages Finish raises FinishClicked and the form takes over; Cancel closes the form.
    ''' </summary>
    Public Class WizardControl
        Inherits System.Windows.Forms.Control
        Implements ISupportInitialize

        ''' <summary>The pages carry their own titles and are designed 45 px shorter than the wizard: the buttons' bar.</summary>
        Private ReadOnly _Footer As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 45, .FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft, .Padding = New System.Windows.Forms.Padding(6)}
        Private ReadOnly _Back As New System.Windows.Forms.Button With {.Text = "< &Back"}
        Private ReadOnly _Next As New System.Windows.Forms.Button With {.Text = "&Next >"}
        Private ReadOnly _Finish As New System.Windows.Forms.Button With {.Text = "&Finish"}
        Private ReadOnly _Cancel As New System.Windows.Forms.Button With {.Text = "&Cancel"}
        Private _Active As WizardPage
        Private _ShowBackButton As Boolean = True
        Private _ShowNextButton As Boolean = True
        Private _ProgressIndicator As ProgressIndicator

        Friend ReadOnly Body As New System.Windows.Forms.Panel With {.Dock = System.Windows.Forms.DockStyle.Fill}

        Public Event FinishClicked()

        Public Sub New()
            PageCollection = New WizardPageCollection(Me)
            CancelButtonSettings = New CancelButtonSettings(_Cancel)
            _Footer.Controls.AddRange(New System.Windows.Forms.Control() {_Cancel, _Finish, _Next, _Back})
            MyBase.Controls.Add(Body)
            MyBase.Controls.Add(_Footer)
            AddHandler _Back.Click, Sub() Move(-1)
            AddHandler _Next.Click, Sub() Move(1)
            AddHandler _Finish.Click, Sub() RaiseEvent FinishClicked()
            AddHandler _Cancel.Click, Sub()
                                          Dim form = FindForm()
                                          If form IsNot Nothing Then
                                              form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                              form.Close()
                                          End If
                                      End Sub
        End Sub

        Public ReadOnly Property PageCollection As WizardPageCollection
        Public ReadOnly Property CancelButtonSettings As CancelButtonSettings
        Public Property DefaultHeaderTitle As String = ""
        Public Property DefaultHeaderDetailText As String = ""
        Public Property DefaultHeaderImage As Image
        Public Property HeaderTitleFont As Font
        Public Property HeaderDetailFont As Font
        Public Property FooterGradientBegin As Color
        Public Property FooterGradientEnd As Color
        Public Property SeparatorGradientBegin As Color
        Public Property SeparatorGradientEnd As Color
        Public Property ShowPageNumbersInDesigner As Boolean
        Public Property ShowHelpButton As Boolean
        Public Property ProgressIndicatorLeft As Integer
        Public Property ProgressIndicatorTop As Integer
        Public Property ParentContainer As System.Windows.Forms.ContainerControl

        Public Property ProgressIndicatorInstance As ProgressIndicator
            Get
                Return _ProgressIndicator
            End Get
            Set(ByVal value As ProgressIndicator)
                _ProgressIndicator = value
            End Set
        End Property

        Public Property ShowBackButton As Boolean
            Get
                Return _ShowBackButton
            End Get
            Set(ByVal value As Boolean)
                _ShowBackButton = value
                UpdateButtons()
            End Set
        End Property

        Public Property ShowNextButton As Boolean
            Get
                Return _ShowNextButton
            End Get
            Set(ByVal value As Boolean)
                _ShowNextButton = value
                UpdateButtons()
            End Set
        End Property

        Public Sub SetActivePage(ByVal page As WizardPage)
            _Active = page
            For Each other In PageCollection
                other.Visible = other Is page
            Next
            If _ProgressIndicator IsNot Nothing Then _ProgressIndicator.ActiveKey = page.ProgressIndicatorItemKey
            UpdateButtons()
            page.Activate()
        End Sub

        Public Sub SetNavigationButtonStatus(ByVal button As WizardNavigationButtons, ByVal status As WizardNavigationButtonStatus)
            Dim target = If(button = WizardNavigationButtons.Cancel, _Cancel, _Finish)
            target.Enabled = status <> WizardNavigationButtonStatus.Disabled
        End Sub

        Private Sub Move(ByVal offset As Integer)
            Dim index = PageCollection.IndexOf(_Active) + offset
            If index >= 0 AndAlso index < PageCollection.Count Then SetActivePage(PageCollection(index))
        End Sub

        Private Function OnWelcomePage() As Boolean
            Return _Active IsNot Nothing AndAlso (_Active.PageType = WizardPageType.Welcome OrElse _Active.PageType = WizardPageType.ExtWelcome)
        End Function

        Private Sub UpdateButtons()
            Dim index = PageCollection.IndexOf(_Active)
            _Back.Visible = _ShowBackButton
            _Back.Enabled = index > 0
            _Next.Visible = _ShowNextButton
            _Next.Enabled = OnWelcomePage() AndAlso index < PageCollection.Count - 1
            _Finish.Enabled = Not OnWelcomePage()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If _Active Is Nothing AndAlso PageCollection.Count > 0 Then SetActivePage(PageCollection(0))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ProgressIndicatorItem
        Public Property Key As String = ""
        Public Property Title As String = ""
        Public Property Description As String = ""
        Public Property ItemType As ProgressIndicatorItemType
    End Class

    Public Class ProgressIndicatorItemCollection
        Inherits List(Of ProgressIndicatorItem)
    End Class

    ''' <summary>The wizard's steps, the active one in bold.</summary>
    Public Class ProgressIndicator
        Inherits System.Windows.Forms.Control

        Private _ActiveKey As String = ""

        Public Sub New()
            SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property ItemCollection As New ProgressIndicatorItemCollection
        Public Property BackgroundStyle As ProgressIndicatorBackgroundStyle
        Public Property DescriptionHeight As Integer
        Public Property ShowBorder As Boolean

        Friend Property ActiveKey As String
            Get
                Return _ActiveKey
            End Get
            Set(ByVal value As String)
                _ActiveKey = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            e.Graphics.Clear(BackColor)
            Dim y = 8
            Using bold As New Font(Font, FontStyle.Bold)
                For Each item In ItemCollection
                    Dim active = item.Key = _ActiveKey
                    e.Graphics.DrawString(item.Title, If(active OrElse item.ItemType = ProgressIndicatorItemType.Title, bold, Font), If(active, Brushes.Black, Brushes.DimGray), 8, y)
                    y += 22
                Next
            End Using
            If ShowBorder Then e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class

End Namespace
