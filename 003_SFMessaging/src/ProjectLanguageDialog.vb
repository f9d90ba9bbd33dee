' Dialog that lists all languages in a combo box, then on OK stores the ISO language name derived
' from the MessageLanguages code page and closes with OK only if that row passes its rules.
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports System.Windows.Forms

Public Class ProjectLanguageDialog
    Inherits StandardForm

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This code goes below the call to InitializeComponent
        MessagingBasics.LoadListWithAllLanguages(cboLanguage)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Set before the rule check so the check sees the derived name.
        MessageLanguages.lng_isolanguage = MessagingBasics.GetISOLanguageName(MessageLanguages.lng_codepage)
        If MessageLanguages.CheckRulesOnRow(False) = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' Failing rules show an error and leave the dialog open; the broken-rule count fills
            ' all three format placeholders.
            InfoBox.ErrorBox(BrokenRulesAlertTitle, String.Format(BrokenRulesAlertText, MessageLanguages.BrokenRules.Count, MessageLanguages.BrokenRules.Count, MessageLanguages.BrokenRules.Count), Me)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
