' A dialog that plays the asterisk system sound when it loads. One link opens a web address in the
' default browser, and the other ends the application.
Imports System.Windows.Forms

Public Class NotPurchased

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        System.Diagnostics.Process.Start("http://www.framework-store.example")

    End Sub

    ''' <summary>
    ''' The End statement stops the whole process immediately, without closing forms normally.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        End

    End Sub

    Private Sub NotPurchased_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
    End Sub
End Class
