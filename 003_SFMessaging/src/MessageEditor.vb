' Designer-generated half of a form that declares its menu item, status strip and labels,
' background worker, timer and spell-check component, and releases the designer's component
' container on disposal.
Imports MicroFour.StrataFrame.Messaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MessageEditor
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose (disposing True), and it may be
        ' Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents mi_Languages_AllLanguages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssSearch As MicroFour.StrataFrame.UI.Windows.Forms.ThemedStatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblKeyCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents bwLoad As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmStart As System.Windows.Forms.Timer
    Friend WithEvents rapidSpellAsYouType1 As Keyoti.RapidSpell.RapidSpellAsYouType

#Region " Property "
#End Region

End Class
