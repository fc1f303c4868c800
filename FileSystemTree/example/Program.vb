' Runs a form holding the file system tree, docked to fill it.

Module Program
    Sub Main()
        Dim form As New Form With {.Text = "FileSystemTree"}
        form.Controls.Add(New FileSystemTree.FileSystemTree With {.Dock = DockStyle.Fill})
        Application.Run(form)
    End Sub
End Module
