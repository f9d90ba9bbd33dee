' Lists message projects so the user can pick one, and exposes the chosen project's primary key,
' read from each list item's Tag, through ReturnValue. Each selection change re-runs SetButtons,
' which enables Open, Edit and Delete only while an item is selected and records whether that item
' is the common repository. New and Edit hand that flag to ProjectNewDialog, and New, Edit and
' Delete requery the list when they succeed. Open and double-click close the dialog with OK.
#Region " Imports "
Imports MicroFour.StrataFrame.UI.ListViewUtilities
Imports MicroFour.StrataFrame.UI.Windows.Forms
#End Region
Public Class ProjectOpenDialog
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm
#Region " Class Level Variables "
    ''' <summary>
    ''' Starts ascending on column 1; the constructor installs it and each column click re-targets
    ''' it to the clicked column.
    ''' </summary>
    Private _ListSorter As New ListViewColumnSorter(SortOrder.Ascending, 1)
    ''' <summary>
    ''' Stays 0 until an item is selected or double-clicked.
    ''' </summary>
    Private _ReturnValue As Integer = 0
    ''' <summary>
    ''' Passed to ProjectNewDialog, so New uses whatever the current selection last set.
    ''' </summary>
    Private _IsRepository As Boolean = False
#End Region
#Region " Public Properties "
    ''' <summary>
    ''' The message project value to return (not necessarily the repository value).
    ''' </summary>
    ''' <value>Int32</value>
    ''' <returns>Int32</returns>
    Public ReadOnly Property ReturnValue() As Int32
        Get
            Return _ReturnValue
        End Get
    End Property
#End Region

    Private Sub cmdEdit_Click(sender As System.Object, e As System.EventArgs) Handles cmdEdit.Click
        ' Runs only with a selection, since SetButtons disables Edit otherwise.
        ShowProjectNewDialog(CInt(Me.lstProjects.SelectedItems(0).Tag))
    End Sub

    Private Sub lstProjects_AfterRequery() Handles lstProjects.AfterRequery
        Me.SetButtons()
    End Sub

    Private Sub lstProjects_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstProjects.ColumnClick
        ' Set new sort.
        _ListSorter.SetSort(SortOrder.Ascending, e.Column)
        ' Set new sorter
        Me.lstProjects.ListViewItemSorter = _ListSorter
        ' Perform sort
        Me.lstProjects.Sort()
    End Sub

    Private Sub lstProjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProjects.DoubleClick
        If (Me.lstProjects.SelectedItems.Count > 0) Then
            ' Does the same as selecting and pressing Open.
            _ReturnValue = CInt(Me.lstProjects.SelectedItems(0).Tag)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub lstProjects_RowPopulating(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.RowPopulatingEventArgs) Handles lstProjects.RowPopulating
        Dim prj As MessageProjectsBO = CType(e.BusinessObject, MessageProjectsBO)
        ' A prj_type of 1 gets the server icon; every other value gets the plain one.
        If (prj.prj_type = 1) Then
            e.ImageKey = "server_message.png"
        Else
            e.ImageKey = "message.png"
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Me.ShowProjectNewDialog()
    End Sub

    Private Sub lstProjects_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstProjects.SelectedIndexChanged
        Try
            Me.SetButtons()
            ' Any exception from SetButtons or the Tag conversion is ignored, leaving the previous
            ' ReturnValue.
            If (Me.lstProjects.SelectedItems.Count > 0) Then _ReturnValue = CInt(Me.lstProjects.SelectedItems(0).Tag)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        ' The selected row is loaded by key first, because DeleteCurrentRow acts on the business
        ' object's current row; the list is requeried only if a row was deleted.
        Me.MessageProjects.FillByPrimaryKey(Me.lstProjects.SelectedItems(0).Tag)
        If (Me.MessageProjects.DeleteCurrentRow(False) > 0) Then Me.lstProjects.Requery()
    End Sub

    Private Sub cmdOpen_Click(sender As System.Object, e As System.EventArgs) Handles cmdOpen.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub SetButtons()
        cmdOpen.Enabled = (lstProjects.SelectedItems.Count > 0)
        cmdDelete.Enabled = cmdOpen.Enabled
        cmdEdit.Enabled = cmdOpen.Enabled
        If cmdOpen.Enabled Then
            ' Compares the selected Tag with the common repository key to set the flag.
            _IsRepository = (lstProjects.SelectedItems(0).Tag = Me.MessageProjects.GetCommonRepositoryPrimaryKey())
            Return
        End If
        _IsRepository = False
    End Sub

    Private Sub ShowProjectNewDialog(Optional ByVal PrimaryKey As Integer = -1)
        ' New passes no key, so -1 is used.
        Dim dlg As New ProjectNewDialog(_IsRepository, PrimaryKey)
        If Windows.Forms.DialogResult.OK = dlg.ShowDialog() Then
            lstProjects.Requery()
        End If
        ' Runs whether or not the dialog returned OK.
        dlg.Close()
        dlg.Dispose()
    End Sub

#Region " New "
    ''' <summary>
    ''' Default constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Initial sort.
        Me.lstProjects.ListViewItemSorter = _ListSorter
        ' Sorts by column 1 ascending when the form opens.
        Me.lstProjects.Sort()
    End Sub
#End Region
End Class
