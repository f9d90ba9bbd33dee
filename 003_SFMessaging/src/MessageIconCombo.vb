' Owner-draws each combo item as a messaging icon followed by its text, taking items from a
' DataTable whose ValueMember column holds MessagingIcon values. The drop-down handlers switch the
' item height between 28 and 16. The draw handler reads DroppedDown to choose a 24- or 16-pixel
' icon with the matching text offset.
Imports MicroFour.StrataFrame.Messaging
Imports System.Windows.Forms.ComboBox
Imports System.Windows.Forms
Imports System.Drawing
Imports MicroFour.StrataFrame
Imports MicroFour.StrataFrame.UI

Public Class MessageIconCombo
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.ComboBox

    ''' <summary>
    ''' The height is raised before the base opens the list, so each row fits the 24-pixel icon
    ''' drawn while dropped down.
    ''' </summary>
    Protected Overrides Sub OnDropDown(ByVal e As System.EventArgs)
        MyBase.ItemHeight = 28
        MyBase.OnDropDown(e)
    End Sub

    ''' <summary>
    ''' This restores the 16-pixel height that matches the small icon drawn when the list is closed.
    ''' </summary>
    Protected Overrides Sub OnDropDownClosed(ByVal e As System.EventArgs)
        MyBase.ItemHeight = 16
        MyBase.OnDropDownClosed(e)
    End Sub

    Private Sub MessageIconCombo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
        ' Index -1 means there is no item to draw, so nothing is painted for it.
        If Not MyBase.DesignMode AndAlso e.Index >= 0 Then
            ' The cast fails unless DataSource is a DataTable whose ValueMember column holds
            ' MessagingIcon values.
            Dim mi As MessagingIcon = CType(CType(MyBase.DataSource, DataTable).Rows(e.Index).Item(MyBase.ValueMember), MessagingIcon)
            Dim miBitmap As Bitmap = MessagingBasics.LoadMessageIcon(mi)
            Dim sf As New StringFormat()
            sf.Alignment = StringAlignment.Near
            sf.LineAlignment = StringAlignment.Center

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
            ' The state must equal exactly Focus plus Selected; any extra flag draws the
            ' unselected colours.
            If e.Index = MyBase.SelectedIndex AndAlso e.State = (DrawItemState.Focus Or DrawItemState.Selected) Then
                e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
            Else
                e.Graphics.FillRectangle(SystemBrushes.Window, e.Bounds)
            End If

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            Dim rect As Rectangle
            If MyBase.DroppedDown Then
                ' The whole bitmap scales into 24x24 and the text starts 28 pixels in, for example
                ' bounds of width 200 give a text width of 172.
                e.Graphics.DrawImage(miBitmap, New Rectangle(e.Bounds.Left, e.Bounds.Top, 24, 24), New Rectangle(0, 0, miBitmap.Width, miBitmap.Height), GraphicsUnit.Pixel)
                rect = New Rectangle(e.Bounds.Left + 28, e.Bounds.Top, e.Bounds.Width - 28, e.Bounds.Height)
            Else
                e.Graphics.DrawImage(miBitmap, New Rectangle(e.Bounds.Left, e.Bounds.Top, 16, 16), New Rectangle(0, 0, miBitmap.Width, miBitmap.Height), GraphicsUnit.Pixel)
                rect = New Rectangle(e.Bounds.Left + 20, e.Bounds.Top, e.Bounds.Width - 20, e.Bounds.Height)
            End If

            If e.Index = MyBase.SelectedIndex AndAlso e.State = (DrawItemState.Focus Or DrawItemState.Selected) Then
                e.Graphics.DrawString(mi.ToString(), Me.Font, SystemBrushes.HighlightText, rect, sf)
            Else
                e.Graphics.DrawString(mi.ToString(), Me.Font, SystemBrushes.ControlText, rect, sf)
            End If
            ' A new StringFormat and bitmap are made for every drawn item, so both are released
            ' here.
            sf.Dispose()
            miBitmap.Dispose()
        End If
    End Sub

End Class
