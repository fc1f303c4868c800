Imports System.IO
Imports System.Management

' Each test hosts the control in a shown Form, so that its Load runs, beside a folder of its own
' under the temp folder: a\a1\g.txt, a\f.txt, b\b1, c.txt and d.txt.
Public Class FileSystemTreeTests
    Implements IDisposable

    ''' <summary>
    ''' Guid.ToString("N") gives 32 hex digits with no hyphens, so each test instance gets a folder
    ''' name of its own, and leftovers from another run never clash with it.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "FileSystemTreeTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _form As New Form
    Private ReadOnly _tree As New FileSystemTree.FileSystemTree

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor and Dispose set up and remove
    ''' a fresh fixture and form around every test.
    ''' </summary>
    Public Sub New()
        ' Folders and files are made out of name order, so the a, b, c, d order the tests expect
        ' cannot come from creation order alone.
        Directory.CreateDirectory(Path.Combine(_folder, "b", "b1"))
        Directory.CreateDirectory(Path.Combine(_folder, "a", "a1"))
        For Each name As String In {"d.txt", "c.txt", Path.Combine("a", "f.txt"), Path.Combine("a", "a1", "g.txt")}
            File.WriteAllText(Path.Combine(_folder, name), "")
        Next
        _form.Controls.Add(_tree)
        _form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        ' True deletes recursively; without it the folder, which still holds files and subfolders,
        ' could not be removed.
        Directory.Delete(_folder, True)
    End Sub

    ' A listed child's path is its parent's and its name joined by the system's separator, as the
    ' directory listing gives it.
    Private Shared Function ChildPath(ByVal parent As String, ByVal name As String) As String
        ' A root such as "C:\" already ends in the separator, so "C:\" and "a" give "C:\a" and not
        ' "C:\\a".
        Return If(parent.EndsWith(Path.DirectorySeparatorChar), parent & name, parent & Path.DirectorySeparatorChar & name)
    End Function

    Private Shared Function Texts(ByVal node As TreeNode) As String()
        ' The texts come back in node order, so assertions on them check the order of children as
        ' well as the names.
        Return node.Nodes.Cast(Of TreeNode).Select(Function(child) child.Text).ToArray()
    End Function

    ' Reaches a folder as a user would: expands the drive that holds it, selects the drive, then
    ' types the path of each folder on the way. The stand-in lists the drives in DriveInfo's order.
    Private Function OpenFolder(ByVal folder As String) As TreeNode
        Dim drives As DriveInfo() = DriveInfo.GetDrives()
        Dim index As Integer = -1, root As String = ""
        For i As Integer = 0 To drives.Length - 1
            Dim driveRoot As String = drives(i).RootDirectory.FullName.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            ' The longest matching root wins, so with drives "/" and "/tmp/" the folder "/tmp/x"
            ' opens under "/tmp/"; trimming then appending the separator turns "/" into "/" and
            ' "/mnt" into "/mnt/".
            If folder.StartsWith(driveRoot) AndAlso driveRoot.Length > root.Length Then index = i : root = driveRoot
        Next
        Dim drive As TreeNode = _tree.TreeView1.Nodes(0).Nodes(index)
        drive.Expand()
        _tree.TreeView1.SelectedNode = drive
        ' What is left after the drive root is split into folder names, with empty pieces from
        ' doubled or trailing separators dropped; each assignment relies on the control selecting
        ' the typed child before the next name is joined to it.
        For Each name As String In folder.Substring(root.Length).Split({Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
            _tree.TextBox1.Text = ChildPath(_tree.TreeView1.SelectedNode.Text, name)
        Next
        Return _tree.TreeView1.SelectedNode
    End Function

    <Fact>
    Public Sub LoadListsEachDriveFilledWithAnEmptyPathBox()
        Dim names As New List(Of String)
        For Each disk As ManagementObject In New ManagementObjectSearcher("SELECT * From Win32_LogicalDisk").Get()
            ' The drive texts are built here as the control builds them, with "\" appended to
            ' Name.
            names.Add(disk("Name") & "\")
        Next
        Assert.Equal({"My Computer"}, _tree.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(node) node.Text))
        Assert.Equal(names.ToArray(), Texts(_tree.TreeView1.Nodes(0)))
        Assert.NotEmpty(_tree.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Where(Function(node) node.Nodes.Count > 0))
        Assert.Equal("", _tree.pathSelected)
    End Sub

    <Fact>
    Public Sub ExpandingAFolderListsFoldersThenFilesOneLevelAhead()
        Dim temp As TreeNode = OpenFolder(Path.GetDirectoryName(_folder))
        ' The folder's node was filled as temp expanded; b goes before the folder is expanded.
        Directory.Delete(Path.Combine(_folder, "b"), True)
        ' The folder was listed while b still existed, so b stays among its children, but b's own
        ' children are never read.
        _tree.TextBox1.Text = ChildPath(temp.Text, Path.GetFileName(_folder))
        Dim folder As TreeNode = _tree.TreeView1.SelectedNode
        Dim a As String = ChildPath(folder.Text, "a")
        Assert.Equal({a, ChildPath(folder.Text, "b"), ChildPath(folder.Text, "c.txt"), ChildPath(folder.Text, "d.txt")}, Texts(folder))
        Assert.Equal({ChildPath(a, "a1"), ChildPath(a, "f.txt")}, Texts(folder.Nodes(0)))
        ' Children are filled only one level ahead, so a1 gets no nodes until a is expanded.
        Assert.Empty(folder.Nodes(0).Nodes(0).Nodes)
        Assert.Empty(folder.Nodes(1).Nodes)
        folder.Collapse()
        folder.Expand()
        ' Expanding again leaves the counts unchanged, so a second expansion does not add
        ' duplicate nodes.
        Assert.Equal(4, folder.Nodes.Count)
        Assert.Equal(2, folder.Nodes(0).Nodes.Count)
    End Sub

    <Fact>
    Public Sub FoldersOnlyLeavesFilesOutOfNodesFilledAfterIt()
        Dim temp As TreeNode = OpenFolder(Path.GetDirectoryName(_folder))
        ' The flag is set after the folder's own children were filled, so c.txt and d.txt stay,
        ' while a, filled afterwards, loses f.txt.
        _tree.isFoldersOnly = True
        _tree.TextBox1.Text = ChildPath(temp.Text, Path.GetFileName(_folder))
        Dim folder As TreeNode = _tree.TreeView1.SelectedNode
        Assert.Equal(4, folder.Nodes.Count)
        Assert.Equal({ChildPath(ChildPath(folder.Text, "a"), "a1")}, Texts(folder.Nodes(0)))
    End Sub

    <Fact>
    Public Sub SelectingANodePutsItsPathInTheBox()
        Dim folder As TreeNode = OpenFolder(_folder)
        ' Index 2 is c.txt because folders a and b are listed before the files.
        _tree.TreeView1.SelectedNode = folder.Nodes(2)
        Assert.Equal(ChildPath(folder.Text, "c.txt"), _tree.pathSelected)
    End Sub

    <Fact>
    Public Sub TypingAChildsPathInOtherCaseExpandsAndSelectsIt()
        Dim folder As TreeNode = OpenFolder(_folder)
        ' The upper-cased path still matches, so the control compares typed paths without regard
        ' to case.
        _tree.TextBox1.Text = UCase(ChildPath(folder.Text, "a"))
        Dim a As TreeNode = folder.Nodes(0)
        Assert.Same(a, _tree.TreeView1.SelectedNode)
        Assert.True(a.IsExpanded)
        Assert.Equal({ChildPath(ChildPath(a.Text, "a1"), "g.txt")}, Texts(a.Nodes(0)))
        Assert.Equal(a.Text, _tree.pathSelected)
    End Sub

    <Fact>
    Public Sub GetFileNameAndGetFileFolderTakeTheLastPart()
        Assert.Equal("grid.txt", _tree.GETFILENAME("C:\Dir\Sub\grid.txt"))
        ' A trailing backslash leaves nothing after it, so the name is empty.
        Assert.Equal("", _tree.GETFILENAME("C:\Dir\Sub\"))
        Assert.Equal("Sub", _tree.GETFILEFOLDER("C:\Dir\Sub"))
        ' The trailing backslash is kept in the folder name.
        Assert.Equal("Sub\", _tree.GETFILEFOLDER("C:\Dir\Sub\"))
    End Sub

End Class
