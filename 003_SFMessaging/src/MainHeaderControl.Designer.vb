<Global.System.ComponentModel.ToolboxItem(True)> Partial Class MainHeaderControl
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StrataUserControlBase

End Class
