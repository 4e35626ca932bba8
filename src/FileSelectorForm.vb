' Lets the user browse the file system as a tree and returns the chosen path to the calling form.
' When the form loads, it fills the filter combo and selects its first entry, which raises
' SelectedIndexChanged and builds the tree through initializeTreeView. Each folder node gets a
' blank placeholder child so it shows an expand box, and BeforeExpand swaps that placeholder for
' the real contents using displayChildNodes. Select stores the node's cleaned FullPath in
' FileNameSelected with DialogResult OK. Callers must set InitialFolder and showFoldersOnly before
' the form loads.
Option Explicit On 

Imports System.IO
Imports System.Drawing

Public Class FileSelectorForm

    ''' <summary>
    ''' Colors are applied after InitializeComponent because the buttons and combo do not exist
    ''' before it runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        '-----------------------------
        'set colors for the form
        '-----------------------------
        Me.BackColor = MainForm.ColorElements_TextNormalBack
        Me.Button_Cancel.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_Select.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.ComboBox_FileFilter.BackColor = MainForm.ColorElements_ActionButtonsBack

    End Sub

    ''' <summary>
    ''' Holds the full selected path after Select and an empty string after Cancel.
    ''' </summary>
    Public FileNameSelected As String = ""
    Public InitialFolder As String = ""
    ''' <summary>
    ''' When True, file nodes are never added and the only filter entry is "Folders".
    ''' </summary>
    Public showFoldersOnly As Boolean = False
    ''' <summary>
    ''' Indexes into the tree view's image list, used for both ImageIndex and SelectedImageIndex.
    ''' </summary>
    Private Const icoFile As Integer = 0
    Private Const icoFolder As Integer = 1
    Private Const icoRoot As Integer = 2
    Private Const icoFolderQuick As Integer = 3
    Private Const icoNothing As Integer = 4
    ''' <summary>
    ''' When True, the root node's text is "d:\" instead of "\".
    ''' </summary>
    Private Const WindowsXPTest As Boolean = False
    Private fileName As String
    Private pathName As String

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If showFoldersOnly = True Then
            Me.ComboBox_FileFilter.Items.Clear()
            Me.ComboBox_FileFilter.Items.Add("Folders")
        Else
            Me.ComboBox_FileFilter.Items.Add("All files (*.*)")
        End If

        ' Moving SelectedIndex from -1 to 0 raises FileFilter_SelectedIndexChanged, so the tree is
        ' first built here.
        Me.ComboBox_FileFilter.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Clears the tree and adds a root node, plus a second top-level node whose text is
    ''' InitialFolder when one is set. The shortcut node's FullPath is then the folder path itself.
    ''' </summary>
    Private Sub initializeTreeView()
        Dim trvRoot As New TreeNode
        Try
            Me.TreeView_FoldersFiles.Nodes.Clear()
            If WindowsXPTest = True Then
                trvRoot.Text = "d:\"
            Else
                trvRoot.Text = "\"
            End If
            trvRoot.ImageIndex = icoRoot
            trvRoot.SelectedImageIndex = icoRoot
            Me.TreeView_FoldersFiles.Nodes.Add(trvRoot)

            ' Placeholder child so the root can be expanded; BeforeExpand removes it.
            trvRoot.Nodes.Add("")
            If InitialFolder.Length > 0 Then
                Dim trvQuickFolder As New TreeNode
                trvQuickFolder.Text = InitialFolder
                trvQuickFolder.ImageIndex = icoFolderQuick
                trvQuickFolder.SelectedImageIndex = icoFolderQuick
                Me.TreeView_FoldersFiles.Nodes.Add(trvQuickFolder)
                ' Placeholder only; its text is discarded when the node expands.
                trvQuickFolder.Nodes.Add(InitialFolder)
                ' Expanding raises BeforeExpand, so the initial folder's contents load at once.
                Me.TreeView_FoldersFiles.Nodes.Item(1).Expand()
            Else
                Me.TreeView_FoldersFiles.Nodes.Item(0).Expand()
            End If
        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(excep.ToString)
        End Try
    End Sub

    Private Sub TreeView_FoldersFiles_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView_FoldersFiles.BeforeExpand
        'when a node is expanded, must expand the directories above it and show the next level of files and directories
        Try
            ' Drops the placeholder before the real children are loaded.
            e.Node.Nodes.Clear()
            displayChildNodes(e.Node)
        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(excep.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists subfolders first, each with a placeholder child, then lists files unless
    ''' showFoldersOnly is set. Files are sorted by name and shown either all together or only those
    ''' whose extension matches the filter. Errors such as denied access show a message box and
    ''' leave the node partly filled.
    ''' </summary>
    Private Sub displayChildNodes(ByVal parentNode As TreeNode)
        Dim nextNode As TreeNode
        Dim file As FileInfo
        Dim directory As DirectoryInfo
        Dim directoryName As New DirectoryInfo(stripExtraSlash(parentNode.FullPath))
        parentNode.Nodes.Clear()
        Dim arrFileNames() As String
        Dim arrFiles() As FileInfo
        Dim index As Integer
        Dim filter() As String
        Dim icmpr As IComparer
        Dim i As Integer
        Dim nodeName() As String
        Dim newFileNode As TreeNode
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'add all directories on this level 
            For Each directory In directoryName.GetDirectories()
                ' Every subfolder gets a placeholder even if it is empty, so it stays expandable
                ' until opened.
                nextNode = New TreeNode
                nextNode.Text = directory.Name
                If (directory.Name = "\") Then
                    nextNode.ImageIndex = icoRoot
                    nextNode.SelectedImageIndex = icoRoot
                Else
                    nextNode.ImageIndex = icoFolder
                    nextNode.SelectedImageIndex = icoFolder
                End If

                parentNode.Nodes.Add(nextNode)
                nextNode.Nodes.Add("")
            Next

            'then add all files on this level
            If showFoldersOnly = False Then
                arrFiles = directoryName.GetFiles()
                ' With no files, this makes an empty array; the Length check below skips the loop.
                ReDim arrFileNames(arrFiles.Length - 1)
                index = 0
                If arrFiles.Length > 0 Then
                    'store all file names 
                    For Each file In arrFiles
                        arrFileNames(index) = file.Name
                        index = index + 1
                    Next

                    'sort the file names array in ascending order
                    icmpr = New CaseInsensitiveComparer
                    ' Case-insensitive, so "b.txt" sorts after "A.txt".
                    Array.Sort(arrFileNames, 0, arrFiles.Length, icmpr)
                    ' For a filter text such as "Text (*.txt)", the split gives "Text (*", "txt"
                    ' and "", so filter(1) is the extension "txt".
                    filter = ComboBox_FileFilter.Text.Split("."c, ")"c)
                    i = 0
                    For i = 0 To arrFileNames.Length - 1
                        ' The last dot-separated piece is taken as the extension; a name with no
                        ' dot yields the whole name.
                        nodeName = arrFileNames(i).Split(".")
                        newFileNode = New TreeNode
                        If ComboBox_FileFilter.Text = "All files (*.*)" Or ComboBox_FileFilter.Text = "" Then
                            newFileNode.Text = arrFileNames(i)
                            ' Only AFT, RT2 and WPT files get the file icon; others get
                            ' icoNothing, but all use icoFile when selected.
                            If nodeName(nodeName.Length - 1).ToUpper = "AFT" Or nodeName(nodeName.Length - 1).ToUpper = "RT2" Or nodeName(nodeName.Length - 1).ToUpper = "WPT" Then
                                newFileNode.ImageIndex = icoFile
                            Else
                                newFileNode.ImageIndex = icoNothing
                            End If
                            newFileNode.SelectedImageIndex = icoFile
                            parentNode.Nodes.Add(newFileNode)
                        Else
                            If (nodeName(nodeName.Length - 1).ToUpper = filter(1).ToUpper) Then
                                newFileNode.Text = arrFileNames(i)
                                newFileNode.ImageIndex = icoFile
                                newFileNode.SelectedImageIndex = icoFile
                                parentNode.Nodes.Add(newFileNode)
                            End If
                        End If
                    Next
                End If
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(excep.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Under the "\" root, FullPath joins with the path separator, so a child folder "Temp" gives
    ''' "\\Temp". A string longer than two characters that starts with "\\" has every "\\" pair
    ''' replaced, giving "\Temp".
    ''' </summary>
    Public Function stripExtraSlash(ByVal str As String) As String
        Dim newStr As String
        Try
            If str.Length > 2 And Mid(str, 1, 2) = "\\" Then
                newStr = Replace(str, "\\", "\")
            Else
                newStr = str
            End If
            Return newStr
            'display an error message and then select the default mouse pointer icon

        Catch excep As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(excep.ToString)
        End Try
    End Function

    Private Sub Button_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Select.Click

        If TreeView_FoldersFiles.SelectedNode Is Nothing Then
            MsgBox("Nothing selected!")
            Exit Sub
        End If
        ' Any node can be chosen, including the root or a folder, so the result may be a directory
        ' path.
        pathName = stripExtraSlash(TreeView_FoldersFiles.SelectedNode.FullPath)
        FileNameSelected = pathName
        Me.DialogResult = DialogResult.OK  'this is what the previous form sees
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Close()
    End Sub
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        FileNameSelected = ""
        Me.DialogResult = DialogResult.Cancel  'this is what the previous form sees
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch, which collapses every branch expanded earlier.
    ''' </summary>
    Private Sub FileFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_FileFilter.SelectedIndexChanged
        initializeTreeView()
    End Sub
End Class
