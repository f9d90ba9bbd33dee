' Draws a header bar from three resource images: a strip stretched across the client area, a cap
' at the right edge, and a text image near the left. Background painting is skipped, and each
' resize repaints the whole control.
Imports System.ComponentModel.Design

Public Class MainHeaderControl
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StrataUserControlBase

    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        'Put in place to stop base class method from running.  This is a flicker fix.
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)

        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnStrataPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        e.Graphics.DrawImage(My.Resources.LM_Repeat, MyBase.ClientRectangle, New Rectangle(0, 0, My.Resources.LM_Repeat.Width - 1, My.Resources.LM_Repeat.Height), GraphicsUnit.Pixel)
        e.Graphics.DrawImage(My.Resources.LM_Right, MyBase.Width - My.Resources.LM_Right.Width, 0, My.Resources.LM_Right.Width, My.Resources.LM_Right.Height)
        ' The text image sits 10 pixels from the left, centered vertically and then moved down 5.
        ' For example, a height of 60 and an image of 30 give floor(15) + 5 = 20.
        e.Graphics.DrawImage(My.Resources.LM_Text, 10, CInt(Math.Floor((MyBase.Height - My.Resources.LM_Text.Height) / 2)) + 5, My.Resources.LM_Text.Width, My.Resources.LM_Text.Height)
    End Sub
End Class
