' A folder picker dialog that fills a TreeView from the file system only as nodes are expanded.
' Load builds a root node with an empty placeholder child and then walks the parts of strListPath
' or strDataPath, chosen by intPathMode, expanding and selecting each matching node. Each Expand
' call runs AfterExpand, which swaps the placeholder for real subfolders, so a node's children
' exist only after it has been expanded. The menu items set DialogResult, and Closing copies the
' selected path into strSelectedFolder only on OK.
Imports System.IO
Imports System.ComponentModel

Public Class Form_FolderSelect

    ''' <summary>
    ''' Rebuilds the children in SortedList key order, so they end up sorted by text; two children
    ''' with the same text would make SortedList.Add throw.
    ''' </summary>
    Private Sub SortNode(ByVal oNode As TreeNode)
        Dim i As Integer
        Dim oList As New SortedList()

        For i = 0 To oNode.GetNodeCount(False) - 1
            oList.Add(oNode.Nodes.Item(i).Text, oNode.Nodes.Item(i))
        Next
        oNode.Nodes.Clear()

        For i = 0 To oList.Count - 1
            oNode.Nodes.Add(CType(oList.GetByIndex(i), TreeNode))
        Next
    End Sub

    Private Sub TreeView1_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand

        Dim j, intCount As Integer
        Dim strPath As String

        Dim drive As String = "\"

        ' The root's text is "\", so a child's FullPath looks like "\\Windows"; dropping the first
        ' character and adding "\" again gives "\\Windows", which Replace turns into "\Windows".
        strPath = e.Node.FullPath
        If strPath <> Nothing Then
            If strPath.Substring(0, 1) = "\" Then
                strPath = strPath.Substring(1, strPath.Length - 1)
            End If
        End If

        ' Loads only while the first child is the empty placeholder, so expanding a node a second
        ' time does not read the disk again.
        If e.Node.GetNodeCount(True) > 0 And e.Node.Nodes(0).Text = "" Then
            e.Node.Nodes.Clear()

            Dim DirName As String = (drive & strPath).Replace("\\", "\")

            Dim di As New System.IO.DirectoryInfo(DirName)

            For Each dinfo As System.IO.DirectoryInfo In di.GetDirectories()
                intCount = intCount + 1
                Dim node As New TreeNode(dinfo.Name)
                e.Node.Nodes.Add(node)

                Dim dirInfo2 As New IO.DirectoryInfo(dinfo.FullName)
                ' A folder that may not be read shows without an expand sign.
                Try
                    j = dirInfo2.GetDirectories.Length
                Catch ex As UnauthorizedAccessException
                    j = 0
                End Try

                If j > 0 Then
                    ' Nodes are appended in order, so intCount - 1 is the node just added.
                    e.Node.Nodes(intCount - 1).Nodes.Add("")
                End If
            Next

            Call SortNode(e.Node)
        End If
    End Sub

    Private Sub Form_FolderSelect_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim selectedNode As TreeNode
            selectedNode = Me.TreeView1.SelectedNode
            ' With no folder chosen, strSelectedFolder stays Nothing and the caller takes the root.
            If selectedNode IsNot Nothing Then strSelectedFolder = selectedNode.FullPath.Replace("\\", "\")
        End If
    End Sub

    Private Sub Form_FolderSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i, j As Integer
        Dim bChk As Boolean
        Dim drive As String = "\"
        Dim rootNode As New TreeNode(Path.GetFileName(drive))
        Dim wNode As TreeNode

        With Me.TreeView1
            .Nodes.Clear()
            .Nodes.Add(rootNode)
            ' The placeholder lets Expand fire AfterExpand and fill the root. The text is still
            ' empty here, so the root's folders are read from "\".
            .Nodes(0).Nodes.Add("")
            .Nodes(0).Expand()
            .Nodes(0).Text = "\"
        End With

        Dim pathArray() As String
        Select Case intPathMode
            Case 1
                pathArray = strListPath.Split("\")
            Case Else
                pathArray = strDataPath.Split("\")
        End Select


        wNode = TreeView1.Nodes(0)
        ' Starts at 1 because a path like "\Data\Logs" splits into "", "Data", "Logs".
        For i = 1 To pathArray.Count - 1
            bChk = False
            For j = 0 To wNode.Nodes.Count - 1
                If wNode.Nodes(j).Text = pathArray(i) Then
                    ' The node is expanded before the walk moves into it, so its children exist
                    ' for the next part.
                    wNode.Nodes(j).Expand()
                    wNode = wNode.Nodes(j)
                    TreeView1.SelectedNode = wNode
                    bChk = True
                    Exit For
                End If
            Next
            ' Stops at the first part with no match, leaving the deepest match selected.
            If bChk = False Then
                Exit For
            End If
        Next

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
