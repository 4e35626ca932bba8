Partial Class FileSelectorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Button_Select As System.Windows.Forms.Button
    Friend WithEvents TreeView_FoldersFiles As System.Windows.Forms.TreeView
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ComboBox_FileFilter As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FileSelectorForm))
        Me.Button_Select = New System.Windows.Forms.Button
        Me.TreeView_FoldersFiles = New System.Windows.Forms.TreeView
        Me.ImageList = New System.Windows.Forms.ImageList
        Me.ComboBox_FileFilter = New System.Windows.Forms.ComboBox
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        '
        'Button_Select
        '
        Me.Button_Select.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_Select.Location = New System.Drawing.Point(1, 1)
        Me.Button_Select.Size = New System.Drawing.Size(163, 20)
        Me.Button_Select.Text = "Select"
        '
        'TreeView_FoldersFiles
        '
        Me.TreeView_FoldersFiles.ImageList = Me.ImageList
        Me.TreeView_FoldersFiles.Location = New System.Drawing.Point(1, 45)
        Me.TreeView_FoldersFiles.Size = New System.Drawing.Size(238, 247)
        '
        'ImageList
        '
        Me.ImageList.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ImageList.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        '
        'ComboBox_FileFilter
        '
        Me.ComboBox_FileFilter.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox_FileFilter.Location = New System.Drawing.Point(40, 23)
        Me.ComboBox_FileFilter.Size = New System.Drawing.Size(198, 21)
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_Cancel.Location = New System.Drawing.Point(165, 1)
        Me.Button_Cancel.Size = New System.Drawing.Size(73, 20)
        Me.Button_Cancel.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 26)
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.Text = "Filter:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FileSelectorForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(239, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Select)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_FileFilter)
        Me.Controls.Add(Me.TreeView_FoldersFiles)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "GAviator"

    End Sub

End Class
