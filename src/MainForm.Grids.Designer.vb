Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Friend WithEvents MenuItem_Calculator As System.Windows.Forms.MenuItem
    Public Shared WithEvents DataGridWaypoint As System.Windows.Forms.DataGrid
    Public Shared WithEvents DataGridRoute As System.Windows.Forms.DataGrid
End Class
