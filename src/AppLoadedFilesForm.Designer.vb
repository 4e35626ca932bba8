Partial Class AppLoadedFilesForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_ActualAircraftFileName As System.Windows.Forms.Label
    Friend WithEvents Label_ActualWaypointFileName As System.Windows.Forms.Label
    Friend WithEvents Label_ActualRouteFileName As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button_Close = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label_ActualAircraftFileName = New System.Windows.Forms.Label
        Me.Label_ActualWaypointFileName = New System.Windows.Forms.Label
        Me.Label_ActualRouteFileName = New System.Windows.Forms.Label
        '
        'Button_Close
        '
        Me.Button_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_Close.Location = New System.Drawing.Point(1, 1)
        Me.Button_Close.Size = New System.Drawing.Size(238, 20)
        Me.Button_Close.Text = "Close"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(1, 30)
        Me.Label1.Size = New System.Drawing.Size(238, 15)
        Me.Label1.Text = "Aircraft-File:"
        '
        'Label_ActualAircraftFileName
        '
        Me.Label_ActualAircraftFileName.Location = New System.Drawing.Point(1, 46)
        Me.Label_ActualAircraftFileName.Size = New System.Drawing.Size(238, 45)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(1, 100)
        Me.Label2.Size = New System.Drawing.Size(238, 15)
        Me.Label2.Text = "Waypoint-File:"
        '
        'Label_ActualWaypointFileName
        '
        Me.Label_ActualWaypointFileName.Location = New System.Drawing.Point(1, 116)
        Me.Label_ActualWaypointFileName.Size = New System.Drawing.Size(238, 45)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(1, 170)
        Me.Label3.Size = New System.Drawing.Size(238, 15)
        Me.Label3.Text = "Route-File:"
        '
        'Label_ActualRouteFileName
        '
        Me.Label_ActualRouteFileName.Location = New System.Drawing.Point(1, 186)
        Me.Label_ActualRouteFileName.Size = New System.Drawing.Size(238, 45)
        '
        'AppLoadedFilesForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(239, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_ActualAircraftFileName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_ActualWaypointFileName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label_ActualRouteFileName)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Text = "GAviator"

    End Sub

End Class
