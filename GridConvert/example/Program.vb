' Shows the About dialog as its program does; OK hides it, and the same dialog shows again.
Module Program
    Sub Main()
        Dim about As New GridConvert.frmAbout
        about.ShowDialog()
        about.ShowDialog()
    End Sub
End Module
