''' <summary>
''' Each call reuses one RichTextBox, which is needed only to convert RTF text to plain text.
''' </summary>
Public Class AboutMessaging

    Private Sub AboutMessaging_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both labels are filled at load from the assembly info, replacing the designer's
        ' placeholder text.
        lblVersion.Text = $"{My.Application.Info.Version.ToString()}"
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'close this form
        Me.Close()
    End Sub

End Class
