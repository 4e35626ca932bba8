Partial Class AppSettingsForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Button_SelectOziFolder As System.Windows.Forms.Button
    Friend WithEvents Button_RouteFolder As System.Windows.Forms.Button
    Friend WithEvents Button_WaypointFolder As System.Windows.Forms.Button
    Friend WithEvents Button_AircraftFolder As System.Windows.Forms.Button
    Friend WithEvents Button_DefaultRouteFileName As System.Windows.Forms.Button
    Friend WithEvents Button_DefaultWaypointFileName As System.Windows.Forms.Button
    Friend WithEvents Button_DefaultAircraftFileName As System.Windows.Forms.Button
    Friend WithEvents TextBox_OziFolder As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_RouteFolder As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WaypointFolder As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_AircraftFolder As System.Windows.Forms.TextBox
    Friend WithEvents Button_CancelConfiguration As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button_SaveConfiguration As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents TextBox_DefaultRouteFileName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DefaultWaypointFileName As System.Windows.Forms.TextBox
    Friend WithEvents Button_SeeActualLoadedFiles As System.Windows.Forms.Button
    Friend WithEvents Button_SetActualLoadedFilesAsDefault As System.Windows.Forms.Button
    Friend WithEvents TextBox_DefaultAircraftFileName As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button_SelectOziFolder = New System.Windows.Forms.Button
        Me.Button_RouteFolder = New System.Windows.Forms.Button
        Me.Button_WaypointFolder = New System.Windows.Forms.Button
        Me.Button_AircraftFolder = New System.Windows.Forms.Button
        Me.Button_DefaultRouteFileName = New System.Windows.Forms.Button
        Me.Button_DefaultWaypointFileName = New System.Windows.Forms.Button
        Me.Button_DefaultAircraftFileName = New System.Windows.Forms.Button
        Me.TextBox_OziFolder = New System.Windows.Forms.TextBox
        Me.TextBox_RouteFolder = New System.Windows.Forms.TextBox
        Me.TextBox_WaypointFolder = New System.Windows.Forms.TextBox
        Me.TextBox_AircraftFolder = New System.Windows.Forms.TextBox
        Me.TextBox_DefaultRouteFileName = New System.Windows.Forms.TextBox
        Me.TextBox_DefaultWaypointFileName = New System.Windows.Forms.TextBox
        Me.TextBox_DefaultAircraftFileName = New System.Windows.Forms.TextBox
        Me.Button_CancelConfiguration = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button_SaveConfiguration = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.Button_SetActualLoadedFilesAsDefault = New System.Windows.Forms.Button
        Me.Button_SeeActualLoadedFiles = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        '
        'Button_SelectOziFolder
        '
        Me.Button_SelectOziFolder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_SelectOziFolder.Location = New System.Drawing.Point(194, 26)
        Me.Button_SelectOziFolder.Size = New System.Drawing.Size(45, 20)
        Me.Button_SelectOziFolder.Text = "Select"
        '
        'Button_RouteFolder
        '
        Me.Button_RouteFolder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_RouteFolder.Location = New System.Drawing.Point(194, 180)
        Me.Button_RouteFolder.Size = New System.Drawing.Size(45, 20)
        Me.Button_RouteFolder.Text = "Select"
        '
        'Button_WaypointFolder
        '
        Me.Button_WaypointFolder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_WaypointFolder.Location = New System.Drawing.Point(194, 123)
        Me.Button_WaypointFolder.Size = New System.Drawing.Size(45, 20)
        Me.Button_WaypointFolder.Text = "Select"
        '
        'Button_AircraftFolder
        '
        Me.Button_AircraftFolder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_AircraftFolder.Location = New System.Drawing.Point(194, 64)
        Me.Button_AircraftFolder.Size = New System.Drawing.Size(45, 20)
        Me.Button_AircraftFolder.Text = "Select"
        '
        'Button_DefaultRouteFileName
        '
        Me.Button_DefaultRouteFileName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_DefaultRouteFileName.Location = New System.Drawing.Point(194, 199)
        Me.Button_DefaultRouteFileName.Size = New System.Drawing.Size(45, 20)
        Me.Button_DefaultRouteFileName.Text = "Select"
        '
        'Button_DefaultWaypointFileName
        '
        Me.Button_DefaultWaypointFileName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_DefaultWaypointFileName.Location = New System.Drawing.Point(194, 142)
        Me.Button_DefaultWaypointFileName.Size = New System.Drawing.Size(45, 20)
        Me.Button_DefaultWaypointFileName.Text = "Select"
        '
        'Button_DefaultAircraftFileName
        '
        Me.Button_DefaultAircraftFileName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_DefaultAircraftFileName.Location = New System.Drawing.Point(194, 83)
        Me.Button_DefaultAircraftFileName.Size = New System.Drawing.Size(45, 20)
        Me.Button_DefaultAircraftFileName.Text = "Select"
        '
        'TextBox_OziFolder
        '
        Me.TextBox_OziFolder.Location = New System.Drawing.Point(75, 26)
        Me.TextBox_OziFolder.Size = New System.Drawing.Size(120, 20)
        Me.TextBox_OziFolder.Text = ""
        '
        'TextBox_RouteFolder
        '
        Me.TextBox_RouteFolder.Location = New System.Drawing.Point(40, 180)
        Me.TextBox_RouteFolder.Size = New System.Drawing.Size(155, 20)
        Me.TextBox_RouteFolder.Text = ""
        '
        'TextBox_WaypointFolder
        '
        Me.TextBox_WaypointFolder.Location = New System.Drawing.Point(40, 123)
        Me.TextBox_WaypointFolder.Size = New System.Drawing.Size(155, 20)
        Me.TextBox_WaypointFolder.Text = ""
        '
        'TextBox_AircraftFolder
        '
        Me.TextBox_AircraftFolder.Location = New System.Drawing.Point(40, 64)
        Me.TextBox_AircraftFolder.Size = New System.Drawing.Size(155, 20)
        Me.TextBox_AircraftFolder.Text = ""
        '
        'TextBox_DefaultRouteFileName
        '
        Me.TextBox_DefaultRouteFileName.Location = New System.Drawing.Point(40, 199)
        Me.TextBox_DefaultRouteFileName.Size = New System.Drawing.Size(155, 20)
        Me.TextBox_DefaultRouteFileName.Text = ""
        '
        'TextBox_DefaultWaypointFileName
        '
        Me.TextBox_DefaultWaypointFileName.Location = New System.Drawing.Point(40, 142)
        Me.TextBox_DefaultWaypointFileName.Size = New System.Drawing.Size(155, 20)
        Me.TextBox_DefaultWaypointFileName.Text = ""
        '
        'TextBox_DefaultAircraftFileName
        '
        Me.TextBox_DefaultAircraftFileName.Location = New System.Drawing.Point(40, 83)
        Me.TextBox_DefaultAircraftFileName.Size = New System.Drawing.Size(155, 20)
        Me.TextBox_DefaultAircraftFileName.Text = ""
        '
        'Button_CancelConfiguration
        '
        Me.Button_CancelConfiguration.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_CancelConfiguration.Location = New System.Drawing.Point(165, 1)
        Me.Button_CancelConfiguration.Size = New System.Drawing.Size(74, 20)
        Me.Button_CancelConfiguration.Text = "Cancel"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(-4, 86)
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.Text = "default:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(-4, 145)
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.Text = "default:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button_SaveConfiguration
        '
        Me.Button_SaveConfiguration.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_SaveConfiguration.Location = New System.Drawing.Point(1, 1)
        Me.Button_SaveConfiguration.Size = New System.Drawing.Size(163, 20)
        Me.Button_SaveConfiguration.Text = "Save this configuration"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(1, 51)
        Me.Label7.Size = New System.Drawing.Size(100, 15)
        Me.Label7.Text = "Aircraft ~"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(-4, 126)
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.Text = "folder:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(-4, 185)
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.Text = "folder:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(-5, 29)
        Me.Label11.Size = New System.Drawing.Size(80, 15)
        Me.Label11.Text = "OziCE folder:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(-4, 204)
        Me.Label10.Size = New System.Drawing.Size(45, 15)
        Me.Label10.Text = "default:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button_SetActualLoadedFilesAsDefault
        '
        Me.Button_SetActualLoadedFilesAsDefault.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_SetActualLoadedFilesAsDefault.Location = New System.Drawing.Point(1, 246)
        Me.Button_SetActualLoadedFilesAsDefault.Size = New System.Drawing.Size(238, 20)
        Me.Button_SetActualLoadedFilesAsDefault.Text = "Set actual loaded files as default"
        '
        'Button_SeeActualLoadedFiles
        '
        Me.Button_SeeActualLoadedFiles.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button_SeeActualLoadedFiles.Location = New System.Drawing.Point(1, 224)
        Me.Button_SeeActualLoadedFiles.Size = New System.Drawing.Size(238, 20)
        Me.Button_SeeActualLoadedFiles.Text = "See actual loaded files"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(-4, 67)
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.Text = "folder:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(1, 110)
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.Text = "Waypoint ~"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(1, 167)
        Me.Label3.Size = New System.Drawing.Size(100, 15)
        Me.Label3.Text = "Route ~"
        '
        'AppSettingsForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(239, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_SetActualLoadedFilesAsDefault)
        Me.Controls.Add(Me.Button_AircraftFolder)
        Me.Controls.Add(Me.Button_DefaultRouteFileName)
        Me.Controls.Add(Me.Button_DefaultWaypointFileName)
        Me.Controls.Add(Me.Button_DefaultAircraftFileName)
        Me.Controls.Add(Me.TextBox_OziFolder)
        Me.Controls.Add(Me.TextBox_RouteFolder)
        Me.Controls.Add(Me.TextBox_WaypointFolder)
        Me.Controls.Add(Me.TextBox_AircraftFolder)
        Me.Controls.Add(Me.TextBox_DefaultRouteFileName)
        Me.Controls.Add(Me.TextBox_DefaultWaypointFileName)
        Me.Controls.Add(Me.TextBox_DefaultAircraftFileName)
        Me.Controls.Add(Me.Button_CancelConfiguration)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button_SaveConfiguration)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button_SelectOziFolder)
        Me.Controls.Add(Me.Button_RouteFolder)
        Me.Controls.Add(Me.Button_WaypointFolder)
        Me.Controls.Add(Me.Button_SeeActualLoadedFiles)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.Text = "GAviator"

    End Sub
End Class
