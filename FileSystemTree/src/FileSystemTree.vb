' Lets the user pick a drive, folder or file from a tree and shows the chosen path in a text box,
' which pathSelected reads. On load, a WMI query adds one child per logical disk under a "My
' Computer" root. Expanding a node loads the children of each of its children, one level ahead.
' Selecting a node writes its path to the text box, and typing a child's full path in the box
' selects and expands that child.
Option Strict Off
Option Explicit On 
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.IO
Imports System.Management

Public Class FileSystemTree

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public ReadOnly Property pathSelected() As String
        Get
            Return TextBox1.Text
        End Get
    End Property
    Private _isFoldersOnly As Boolean
    Public Property isFoldersOnly() As Boolean
        Get
            Return _isFoldersOnly
        End Get
        Set(ByVal Value As Boolean)
            _isFoldersOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs a WMI query on Win32_LogicalDisk and returns its results, one per logical disk. There
    ''' is no declared return type, so the result is an Object, and the load handler relies on late
    ''' binding to treat it as a ManagementObjectCollection.
    ''' </summary>
    Protected Function getDrives()
        Dim moSearcher As New System.Management.ManagementObjectSearcher("SELECT * From Win32_LogicalDisk ")
        Return moSearcher.Get
    End Function
    ''' <summary>
    ''' Fills each child one level ahead of the node being expanded, so children that have content
    ''' can show their own expand marker.
    ''' </summary>
    Private Sub populateChildren(ByVal oNode As TreeNode)
        Dim oSubnode As TreeNode

        For Each oSubnode In oNode.Nodes
            getChildren(oSubnode)
        Next
    End Sub

    Private Sub getChildren(ByVal oNode As TreeNode)
        ' A node that already has children is left as it is, so expanding it again does not add
        ' duplicates.
        If oNode.Nodes.Count > 0 Then Exit Sub
        Dim sDirectories() As String
        Dim sFiles() As String

        ' Node text already holds a full path, so removing the parent's path recovers it. For
        ' example, "My Computer\C:\\C:\Windows" minus "My Computer\C:\\" gives "C:\Windows". Every
        ' node passed here is a child, so Parent is never Nothing.
        Dim strPath As String = Replace(oNode.FullPath, oNode.Parent.FullPath & "\", "")
        Try
            If Directory.Exists(strPath) Then
                sDirectories = Directory.GetDirectories(strPath)
                sFiles = Directory.GetFiles(strPath)
                Array.Sort(sDirectories)
                Array.Sort(sFiles)
                Dim strChildPath As String
                For Each strChildPath In sDirectories
                    Dim oChildNode As New TreeNode
                    oChildNode.Text = strChildPath
                    oChildNode.ImageIndex = 1
                    oNode.Nodes.Add(oChildNode)
                Next
                If Not isFoldersOnly Then
                    For Each strChildPath In sFiles
                        Dim oChildNode As New TreeNode
                        oChildNode.Text = strChildPath
                        oChildNode.ImageIndex = 2
                        oChildNode.SelectedImageIndex = 2
                        oNode.Nodes.Add(oChildNode)
                    Next
                End If
            Else
                Debug.WriteLine("drive not ready")
            End If
        Catch ex As IO.IOException
        Catch ex As UnauthorizedAccessException
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        Cursor.Current = Cursors.WaitCursor
        Me.populateChildren(e.Node)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim strNodePath As String = e.Node.FullPath
        ' The root has no parent, so its path stays "My Computer".
        If Not e.Node.Parent Is Nothing Then
            strNodePath = Replace(strNodePath, e.Node.Parent.FullPath & "\", "")
        End If
        TextBox1.Text = strNodePath
        TextBox1.SelectionStart = Len(TextBox1.Text)
    End Sub
    Private Sub FileSystemTree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()
        Me.TreeView1.Nodes.Clear()
        Me.TreeView1.Nodes.Add("My Computer")
        Me.TreeView1.Nodes(0).ImageIndex = 1
        Me.TreeView1.Nodes(0).SelectedImageIndex = 0
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0)
        Dim mnodes As TreeNodeCollection = Me.TreeView1.Nodes(0).Nodes
        Dim driveQRY As System.Management.ManagementObjectCollection = getDrives()
        For Each objDrive As ManagementObject In driveQRY
            Dim drvType As String = objDrive.Item("DriveType").ToString
            Dim nodx As New TreeNode
            '2 = removable disk
            Select Case CInt(drvType)
                Case 2
                    nodx.ImageIndex = 3
                    nodx.SelectedImageIndex = 3
                Case 3
                    nodx.ImageIndex = 4
                    nodx.SelectedImageIndex = 4
                Case 4
                    nodx.ImageIndex = 6
                    nodx.SelectedImageIndex = 6
                Case 5
                    nodx.ImageIndex = 5
                    nodx.SelectedImageIndex = 5
                Case Else
                    nodx.ImageIndex = 1
                    nodx.SelectedImageIndex = 0
            End Select
            ' WMI names look like "C:". The trailing backslash makes the text the drive root,
            ' which Directory.Exists can check.
            nodx.Text = objDrive.Item("Name").ToString & "\"
            mnodes.Add(nodx)
        Next
        ' Expanding the root raises BeforeExpand, which loads each drive's top level.
        Me.TreeView1.SelectedNode.Expand()
        ' Clears the "My Computer" text that AfterSelect wrote when the root was selected above.
        Me.TextBox1.Text = ""
        Cursor.Current = Cursors.Default
    End Sub
    Function GETFILENAME(ByVal fullpathname As String) As String
        ' Returns the text after the last backslash, for example "C:\a\b.txt" gives "b.txt". A
        ' string with no backslash is returned whole.
        GETFILENAME = Mid(fullpathname, InStrRev(fullpathname, "\") + 1, Len(fullpathname))
    End Function
    Function GETFILEFOLDER(ByVal fullpathname As String) As String
        ' The search starts before the last character, so a trailing backslash is kept. For
        ' example, "C:\a\b\" gives "b\".
        GETFILEFOLDER = Mid(fullpathname, InStrRev(fullpathname, "\", Len(fullpathname) - 1) + 1, Len(fullpathname))
    End Function

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim oNode As TreeNode
        ' Only the selected node's direct children are compared, by whole text and ignoring case.
        ' A match raises AfterSelect, which rewrites the box.
        For Each oNode In Me.TreeView1.SelectedNode.Nodes
            If LCase(oNode.Text) = LCase(TextBox1.Text) Then
                oNode.Expand()
                Me.TreeView1.SelectedNode = oNode
                Exit For
            End If
        Next
    End Sub
    Private Sub wait(ByVal milliseconds As Integer)
        Dim DateStart As Date
        DateStart = Now()
        ' The loop holds the UI thread until it ends.
        Do While DateStart.AddMilliseconds(milliseconds) > Now()
        Loop
    End Sub
End Class
