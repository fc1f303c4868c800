Imports GridConvert

' The tests drive Windows Forms, which runs one message loop at a time under Mono.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AboutDialogTests

    ' Clicks OK as soon as the dialog is up, and returns what the dialog showed then.
    Private Function ShowAndClickOK(ByVal about As frmAbout) As String
        Dim shown As String = Nothing
        Dim clicker As New Timer With {.Interval = 50}
        AddHandler clicker.Tick, Sub()
                                     If Not about.Visible Then Return
                                     clicker.Stop()
                                     shown = about.lblVersion.Text & "|" & about.lblCopyright.Text & "|" & about.lblWebsite.Text
                                     about.btnAboutOK.PerformClick()
                                     If about.Visible Then shown = "OK left the dialog up" : about.Close()
                                 End Sub
        clicker.Start()
        about.ShowDialog()
        clicker.Dispose()
        Return shown
    End Function

    <Fact>
    Public Sub OKHidesTheDialogSoItShowsAgain()
        Using about As New frmAbout
            For Each showing As Integer In {1, 2}
                Assert.Equal("Grid Convert Version 1.0|(c) 2004 Sample Mapworks|www.samplemapworks.example", ShowAndClickOK(about))
                Assert.False(about.Visible)
                Assert.False(about.IsDisposed)
            Next
        End Using
    End Sub

End Class
