''' <summary>
''' About dialog whose OK button hides the form and whose link label passes a fixed web address to
''' Process.Start.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnAboutOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAboutOK.Click
        ' Hiding instead of closing leaves this form instance undisposed, so the same instance can
        ' be shown again.
        Me.Hide()
    End Sub

    Private Sub lblWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWebsite.LinkClicked
        System.Diagnostics.Process.Start("http://www.samplemapworks.example")
    End Sub
End Class
