' Stand-in for the application framework's forms (MicroFour.StrataFrame.UI.Windows.Forms): the
' standard form saves, undoes, adds and edits through the business objects it holds, user
' controls and child forms take over their host's business objects, and a form may keep its size
' and place in the registry.
Imports System.ComponentModel
Imports System.Reflection
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class BusinessObjectTranslationItem
        ''' <summary>"Type.Member" of the host's business object.</summary>
        Public Property SourceBusinessObject As String = ""
        ''' <summary>"Type.Member" that takes the host's business object over.</summary>
        Public Property DestinationBusinessObject As String = ""
    End Class

    Public Class BusinessObjectTranslationCollection
        Inherits List(Of BusinessObjectTranslationItem)
    End Class

    ''' <summary>Replaces one object's business object by another's, with every control bound to it.</summary>
    Friend NotInheritable Class BusinessObjectTranslator

        Private Sub New()
        End Sub

        Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

        Private Shared Function MemberName(ByVal typeAndMember As String) As String
            Return typeAndMember.Substring(typeAndMember.LastIndexOf("."c) + 1).TrimStart("_"c)
        End Function

        Public Shared Function GetBusinessObject(ByVal owner As Object, ByVal typeAndMember As String) As BusinessLayer
            Dim name = MemberName(typeAndMember)
            Dim prop = owner.GetType().GetProperty(name, Members)
            If prop IsNot Nothing Then Return TryCast(prop.GetValue(owner, Nothing), BusinessLayer)
            Dim field = owner.GetType().GetField("_" & name, Members)
            If field Is Nothing Then field = owner.GetType().GetField(name, Members)
            Return If(field Is Nothing, Nothing, TryCast(field.GetValue(owner), BusinessLayer))
        End Function

        Private Shared Sub SetBusinessObject(ByVal owner As Object, ByVal typeAndMember As String, ByVal value As BusinessLayer)
            Dim name = MemberName(typeAndMember)
            Dim prop = owner.GetType().GetProperty(name, Members)
            If prop IsNot Nothing AndAlso prop.CanWrite Then
                prop.SetValue(owner, value, Nothing)
            Else
                Dim field = If(owner.GetType().GetField("_" & name, Members), owner.GetType().GetField(name, Members))
                field.SetValue(owner, value)
            End If
        End Sub

        Public Shared Sub Translate(ByVal source As Object, ByVal target As Control, ByVal items As IEnumerable(Of BusinessObjectTranslationItem))
            For Each item In items
                Dim replacement = GetBusinessObject(source, item.SourceBusinessObject)
                Dim original = GetBusinessObject(target, item.DestinationBusinessObject)
                If replacement Is Nothing OrElse original Is replacement Then Continue For
                SetBusinessObject(target, item.DestinationBusinessObject, replacement)
                Rebind(target, original, replacement)
            Next
        End Sub

        ''' <summary>Every control, list and form setting of the target that used the old object uses the new one.</summary>
        Private Shared Sub Rebind(ByVal target As Control, ByVal original As BusinessLayer, ByVal replacement As BusinessLayer)
            Dim form = TryCast(target, StandardForm)
            If form IsNot Nothing AndAlso form.PrimaryBusinessObject Is original Then form.PrimaryBusinessObject = replacement
            For Each control In Descendants(target)
                Dim bindable = TryCast(control, IBusinessBindable)
                If bindable IsNot Nothing AndAlso bindable.BusinessObject Is original Then bindable.BusinessObject = replacement
                Dim list = TryCast(control, ListView)
                If list IsNot Nothing AndAlso list.BusinessObject Is original Then list.BusinessObject = replacement
            Next
        End Sub

        Public Shared Iterator Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
            For Each child As Control In parent.Controls
                Yield child
                For Each inner In Descendants(child)
                    Yield inner
                Next
            Next
        End Function

    End Class

    ''' <summary>The base form: its business objects are the ones its fields hold.</summary>
    Public Class StandardForm
        Inherits System.Windows.Forms.Form

        Public Event AfterSave(ByVal e As AfterSaveUndoByFormEventArgs)

        Public Property PrimaryBusinessObject As BusinessLayer
        ''' <summary>
        ''' This flag is only stored and never read in this stub, so closing a form with unsaved
        ''' changes asks nothing, whereas StrataFrame's StandardForm asks whether to save them when
        ''' the flag is set.
        ''' </summary>
        Public Property AutoShowSaveChangesMessage As Boolean = True
        Public Property AutoShowDeleteConfirmation As Boolean = True
        Public Property AutoDeleteMessage As String = ""
        Public Property AutoDeleteTitle As String = ""
        ''' <summary>
        ''' These error-provider settings are only stored in this stub: Save lists broken rules in
        ''' one message box instead of marking the bound controls with error icons, as StrataFrame's
        ''' form does.
        ''' </summary>
        Public Property ErrorProviderIconAlignment As System.Windows.Forms.ErrorIconAlignment
        Public Property ErrorProviderIconPadding As Integer
        Public Property ErrorProviderBlinkStyle As System.Windows.Forms.ErrorBlinkStyle
        Public Property FocusControlOnAdd As System.Windows.Forms.Control
        Public Property FocusControlOnEdit As System.Windows.Forms.Control
        Public Property IsChildForm As Boolean
        Public Property IncludeInFormUndoType As IncludeInFormTypeOptions
        Public Property BrokenRulesAlertTitle As String = "Broken Rules"
        Public Property BrokenRulesAlertText As String = "{0} broken rule(s) must be corrected before the record can be saved."

        ''' <summary>"HKEY_...\..." where the form keeps its place and size (value SF_FormState).</summary>
        Public Property RegistryRepositoryKey As String = ""

        ''' <summary>The business objects of this form, parents before their children.</summary>
        Friend Function BusinessObjects() As List(Of BusinessLayer)
            Dim found As New List(Of BusinessLayer)
            Dim type = Me.GetType()
            While type IsNot GetType(StandardForm)
                For Each field In type.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    Dim bo = TryCast(field.GetValue(Me), BusinessLayer)
                    If bo IsNot Nothing AndAlso Not found.Contains(bo) Then found.Add(bo)
                Next
                type = type.BaseType
            End While
            Return found.OrderBy(Function(bo) Depth(bo)).ToList()
        End Function

        Private Shared Function Depth(ByVal bo As BusinessLayer) As Integer
            Return If(bo.ParentBusinessObject Is Nothing, 0, 1 + Depth(bo.ParentBusinessObject))
        End Function

        ''' <summary>Checks the rules of every changed object, shows the broken ones, then saves them all.</summary>
        Public Function Save() As SaveUndoResult
            Dim dirty = BusinessObjects().Where(Function(bo) bo.IsDirty).ToList()
            Dim broken As New List(Of BrokenRule)
            For Each bo In dirty
                If Not bo.CheckRules() Then broken.AddRange(bo.BrokenRules)
            Next
            Dim result = SaveUndoResult.Success
            If broken.Count > 0 Then
                result = SaveUndoResult.FailedValidation
                Messaging.InfoBox.ErrorBox(BrokenRulesAlertTitle, String.Format(BrokenRulesAlertText, broken.Count) & vbCrLf & String.Join(vbCrLf, broken.Select(Function(r) r.Description)), Me)
            Else
                For Each bo In dirty
                    If bo.Save() <> SaveUndoResult.Success Then result = SaveUndoResult.FailedValidation
                Next
            End If
            RaiseEvent AfterSave(New AfterSaveUndoByFormEventArgs With {.SaveUndoResult = result})
            Return result
        End Function

        Public Function Undo() As SaveUndoResult
            For Each bo In BusinessObjects()
                bo.Undo()
            Next
            Return SaveUndoResult.Success
        End Function

        Public Sub Add()
            If PrimaryBusinessObject Is Nothing Then Return
            PrimaryBusinessObject.Add()
            If FocusControlOnAdd IsNot Nothing Then FocusControlOnAdd.Focus()
        End Sub

        Public Sub Edit()
            For Each bo In BusinessObjects()
                bo.Edit()
            Next
            If FocusControlOnEdit IsNot Nothing Then FocusControlOnEdit.Focus()
        End Sub

        Private Function OpenRegistryKey(ByVal writable As Boolean) As Microsoft.Win32.RegistryKey
            If String.IsNullOrEmpty(RegistryRepositoryKey) Then Return Nothing
            Dim hive = If(RegistryRepositoryKey.StartsWith("HKEY_LOCAL_MACHINE", StringComparison.OrdinalIgnoreCase), Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser)
            Dim path = RegistryRepositoryKey.Substring(RegistryRepositoryKey.IndexOf("\"c) + 1)
            Return If(writable, hive.CreateSubKey(path), hive.OpenSubKey(path))
        End Function

        ''' <summary>
        ''' A form that is given an MdiClient becomes the MDI parent through it, as under the .NET
        ''' Framework; Mono keeps its own client in the field mdi_container.
        ''' </summary>
        Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim client = GetType(System.Windows.Forms.Form).GetField("mdi_container", BindingFlags.Instance Or BindingFlags.NonPublic)
            If TypeOf e.Control Is System.Windows.Forms.MdiClient AndAlso client IsNot Nothing AndAlso client.GetValue(Me) Is Nothing Then client.SetValue(Me, e.Control)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Using key = OpenRegistryKey(False)
                Dim state = If(key Is Nothing, Nothing, TryCast(key.GetValue("SF_FormState"), String))
                If state IsNot Nothing Then
                    Dim parts = state.Split(","c).Select(Function(p) Integer.Parse(p)).ToArray()
                    StartPosition = System.Windows.Forms.FormStartPosition.Manual
                    Bounds = New Rectangle(parts(0), parts(1), parts(2), parts(3))
                    WindowState = CType(parts(4), System.Windows.Forms.FormWindowState)
                End If
            End Using
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
            Try
                Using key = OpenRegistryKey(True)
                    Dim place = If(WindowState = System.Windows.Forms.FormWindowState.Normal, Bounds, RestoreBounds)
                    If key IsNot Nothing Then key.SetValue("SF_FormState", String.Join(",", place.X, place.Y, place.Width, place.Height, CInt(WindowState)))
                End Using
            Catch ex As Exception When TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is System.Security.SecurityException
            End Try
            MyBase.OnFormClosed(e)
        End Sub

    End Class

    ''' <summary>A user control that, placed on a form, works on the form's business objects (BOTranslations).</summary>
    Public Class UserControl
        Inherits System.Windows.Forms.UserControl
        Implements ISupportInitialize

        Private _Translated As Boolean

        Public Property ParentContainer As System.Windows.Forms.ContainerControl
        Public ReadOnly Property BOTranslations As New BusinessObjectTranslationCollection

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _Translated OrElse ParentContainer Is Nothing OrElse BOTranslations.Count = 0 Then Return
            _Translated = True
            BusinessObjectTranslator.Translate(ParentContainer, Me, BOTranslations)
        End Sub

    End Class

    ''' <summary>A user control painted through OnStrataPaint.</summary>
    Public Class StrataUserControlBase
        Inherits System.Windows.Forms.UserControl

        Public Sub New()
            SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.UserPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            OnStrataPaint(e)
        End Sub

        Protected Overridable Sub OnStrataPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        End Sub

    End Class

    Public Class ListViewChildFormResultsEventArgs
        Inherits EventArgs
        Public Property Results As System.Windows.Forms.DialogResult
        Public Property Requery As Boolean
    End Class

    ''' <summary>
    ''' Opens a child form (by type name) modally on the host's business objects; on any answer
    ''' but OK the objects are put back as they were.
    ''' </summary>
    Public Class ChildFormDialog
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ChildForm As String = ""
        Public Property ParentForm As System.Windows.Forms.ContainerControl
        Public ReadOnly Property BusinessObjectTranslations As New BusinessObjectTranslationCollection

        Public Function ShowDialog(ByVal args As Object()) As System.Windows.Forms.DialogResult
            Return ShowDialog(args, Nothing)
        End Function

        ''' <summary>Shows the child; beforeShow runs on the shared objects once they are snapshotted.</summary>
        Friend Function ShowDialog(ByVal args As Object(), ByVal beforeShow As Action) As System.Windows.Forms.DialogResult
            Dim sharedObjects = BusinessObjectTranslations.Select(Function(t) BusinessObjectTranslator.GetBusinessObject(ParentForm, t.SourceBusinessObject)).Where(Function(bo) bo IsNot Nothing).ToList()
            For Each bo In sharedObjects
                bo.TakeCurrentDataTableSnapshot()
            Next
            If beforeShow IsNot Nothing Then beforeShow()
            Using child = CType(Activator.CreateInstance(UI.ListPopulationSettings.FindType(ChildForm), args), System.Windows.Forms.Form)
                BusinessObjectTranslator.Translate(ParentForm, child, BusinessObjectTranslations)
                Dim result = child.ShowDialog(ParentForm)
                If result <> System.Windows.Forms.DialogResult.OK Then
                    For Each bo In sharedObjects
                        bo.RestoreCurrentDataTableSnapshot(False)
                    Next
                End If
                Return result
            End Using
        End Function

    End Class

End Namespace
