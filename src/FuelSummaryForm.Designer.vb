Partial Class FuelSummaryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Button_FuelSummary_AddActualRoute As System.Windows.Forms.Button
    Friend WithEvents Button_FuelSummary_DeleteSelectedRoute As System.Windows.Forms.Button
    Friend WithEvents Label_FuelSummary_Remark As System.Windows.Forms.Label
    Friend WithEvents ListBox_FuelSummary As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Button_FuelSummary_AddActualRoute = New System.Windows.Forms.Button()
        Me.Button_FuelSummary_DeleteSelectedRoute = New System.Windows.Forms.Button()
        Me.Label_FuelSummary_Remark = New System.Windows.Forms.Label()
        Me.ListBox_FuelSummary = New System.Windows.Forms.ListBox()
        Me.Button_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_Close.Location = New System.Drawing.Point(1, 225)
        Me.Button_Close.Size = New System.Drawing.Size(238, 20)
        Me.Button_Close.Text = "Close fuel summary"
        Me.Button_FuelSummary_AddActualRoute.Location = New System.Drawing.Point(1, 204)
        Me.Button_FuelSummary_AddActualRoute.Size = New System.Drawing.Size(102, 20)
        Me.Button_FuelSummary_AddActualRoute.Text = "Add actual route"
        Me.Button_FuelSummary_DeleteSelectedRoute.Location = New System.Drawing.Point(104, 204)
        Me.Button_FuelSummary_DeleteSelectedRoute.Size = New System.Drawing.Size(135, 20)
        Me.Button_FuelSummary_DeleteSelectedRoute.Text = "Delete checked route"
        Me.Label_FuelSummary_Remark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_FuelSummary_Remark.Location = New System.Drawing.Point(1, 180)
        Me.Label_FuelSummary_Remark.Size = New System.Drawing.Size(239, 15)
        Me.ListBox_FuelSummary.Location = New System.Drawing.Point(1, 1)
        Me.ListBox_FuelSummary.Size = New System.Drawing.Size(238, 171)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(245, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListBox_FuelSummary)
        Me.Controls.Add(Me.Label_FuelSummary_Remark)
        Me.Controls.Add(Me.Button_FuelSummary_DeleteSelectedRoute)
        Me.Controls.Add(Me.Button_FuelSummary_AddActualRoute)
        Me.Controls.Add(Me.Button_Close)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "GAviator"

    End Sub

End Class
