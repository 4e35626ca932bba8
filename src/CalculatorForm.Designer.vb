Partial Class CalculatorForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents TextBox_ValueIn As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label_Calculator_Line1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Sunrise As System.Windows.Forms.Label
    Friend WithEvents Label_Landing_Sunrise As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Sunset As System.Windows.Forms.Label
    Friend WithEvents Label_Landing_Sunset As System.Windows.Forms.Label
    Friend WithEvents Label_StartingName As System.Windows.Forms.Label
    Friend WithEvents Label_LandingName As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Waypoints As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Waypoint_Sunrise As System.Windows.Forms.Label
    Friend WithEvents Label_Waypoint_Sunset As System.Windows.Forms.Label
    Friend WithEvents Label_SelectedDateWeekday As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Date As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_CalculationFunction As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Calculator_Line2 As System.Windows.Forms.Label
    Friend WithEvents Label_FunctionQuick As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Calculator_IAS As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Calculator_Alt As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Calculator_QNH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Calculator_Temp As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Calculator_Elevation As System.Windows.Forms.TextBox
    Friend WithEvents Label_Calculator_Units_Altitude1 As System.Windows.Forms.Label
    Friend WithEvents Label_Calculator_Units_Altitude2 As System.Windows.Forms.Label
    Friend WithEvents Label_Calculator_Units_Altitude3 As System.Windows.Forms.Label
    Friend WithEvents Label_Calculator_PressureAlt As System.Windows.Forms.Label
    Friend WithEvents Label_Calculator_DensityAlt As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label_Calculator_TAS As System.Windows.Forms.Label
    Friend WithEvents Label_ValueOut As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_Calculator_Line3 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_Close = New System.Windows.Forms.Button
        Me.TextBox_ValueIn = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Label_Calculator_Line1 = New System.Windows.Forms.Label
        Me.ComboBox_Date = New System.Windows.Forms.ComboBox
        Me.Label_StartingName = New System.Windows.Forms.Label
        Me.Label_LandingName = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label_Starting_Sunrise = New System.Windows.Forms.Label
        Me.Label_Landing_Sunrise = New System.Windows.Forms.Label
        Me.Label_Starting_Sunset = New System.Windows.Forms.Label
        Me.Label_Landing_Sunset = New System.Windows.Forms.Label
        Me.Label_SelectedDateWeekday = New System.Windows.Forms.Label
        Me.ComboBox_Waypoints = New System.Windows.Forms.ComboBox
        Me.Label_Waypoint_Sunrise = New System.Windows.Forms.Label
        Me.Label_Waypoint_Sunset = New System.Windows.Forms.Label
        Me.ComboBox_CalculationFunction = New System.Windows.Forms.ComboBox
        Me.Label_Calculator_Line2 = New System.Windows.Forms.Label
        Me.Label_FunctionQuick = New System.Windows.Forms.Label
        Me.TextBox_Calculator_IAS = New System.Windows.Forms.TextBox
        Me.TextBox_Calculator_Alt = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextBox_Calculator_QNH = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox_Calculator_Temp = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBox_Calculator_Elevation = New System.Windows.Forms.TextBox
        Me.Label_Calculator_Units_Altitude1 = New System.Windows.Forms.Label
        Me.Label_Calculator_Units_Altitude2 = New System.Windows.Forms.Label
        Me.Label_Calculator_Units_Altitude3 = New System.Windows.Forms.Label
        Me.Label_Calculator_PressureAlt = New System.Windows.Forms.Label
        Me.Label_Calculator_DensityAlt = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label_Calculator_TAS = New System.Windows.Forms.Label
        Me.Label_ValueOut = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label_Calculator_Line3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        '
        'Button_Close
        '
        Me.Button_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_Close.Location = New System.Drawing.Point(1, 1)
        Me.Button_Close.Size = New System.Drawing.Size(238, 20)
        Me.Button_Close.Text = "Close Calculator"
        '
        'TextBox_ValueIn
        '
        Me.TextBox_ValueIn.Location = New System.Drawing.Point(1, 22)
        Me.TextBox_ValueIn.Size = New System.Drawing.Size(50, 21)
        Me.TextBox_ValueIn.Text = "1"
        '
        'Label_Calculator_Line1
        '
        Me.Label_Calculator_Line1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Calculator_Line1.Location = New System.Drawing.Point(0, 63)
        Me.Label_Calculator_Line1.Size = New System.Drawing.Size(250, 1)
        '
        'ComboBox_Date
        '
        Me.ComboBox_Date.Location = New System.Drawing.Point(39, 185)
        Me.ComboBox_Date.Size = New System.Drawing.Size(82, 21)
        '
        'Label_StartingName
        '
        Me.Label_StartingName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_StartingName.ForeColor = System.Drawing.Color.Blue
        Me.Label_StartingName.Location = New System.Drawing.Point(1, 209)
        Me.Label_StartingName.Size = New System.Drawing.Size(149, 20)
        Me.Label_StartingName.Text = "Starting: n/a"
        '
        'Label_LandingName
        '
        Me.Label_LandingName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_LandingName.ForeColor = System.Drawing.Color.Firebrick
        Me.Label_LandingName.Location = New System.Drawing.Point(1, 229)
        Me.Label_LandingName.Size = New System.Drawing.Size(149, 20)
        Me.Label_LandingName.Text = "Landing: n/a"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(128, 188)
        Me.Label6.Size = New System.Drawing.Size(125, 20)
        Me.Label6.Text = "UTC: Sunrise  Sunset"
        '
        'Label_Starting_Sunrise
        '
        Me.Label_Starting_Sunrise.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Sunrise.Location = New System.Drawing.Point(160, 209)
        Me.Label_Starting_Sunrise.Size = New System.Drawing.Size(40, 20)
        Me.Label_Starting_Sunrise.Text = "00:00"
        '
        'Label_Landing_Sunrise
        '
        Me.Label_Landing_Sunrise.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Sunrise.Location = New System.Drawing.Point(160, 229)
        Me.Label_Landing_Sunrise.Size = New System.Drawing.Size(40, 20)
        Me.Label_Landing_Sunrise.Text = "00:00"
        '
        'Label_Starting_Sunset
        '
        Me.Label_Starting_Sunset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Sunset.Location = New System.Drawing.Point(202, 209)
        Me.Label_Starting_Sunset.Size = New System.Drawing.Size(50, 20)
        Me.Label_Starting_Sunset.Text = "00:00"
        '
        'Label_Landing_Sunset
        '
        Me.Label_Landing_Sunset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Sunset.Location = New System.Drawing.Point(202, 229)
        Me.Label_Landing_Sunset.Size = New System.Drawing.Size(50, 20)
        Me.Label_Landing_Sunset.Text = "00:00"
        '
        'Label_SelectedDateWeekday
        '
        Me.Label_SelectedDateWeekday.Location = New System.Drawing.Point(4, 187)
        Me.Label_SelectedDateWeekday.Size = New System.Drawing.Size(32, 20)
        Me.Label_SelectedDateWeekday.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox_Waypoints
        '
        Me.ComboBox_Waypoints.Location = New System.Drawing.Point(1, 246)
        Me.ComboBox_Waypoints.Size = New System.Drawing.Size(154, 21)
        '
        'Label_Waypoint_Sunrise
        '
        Me.Label_Waypoint_Sunrise.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_Waypoint_Sunrise.Location = New System.Drawing.Point(160, 249)
        Me.Label_Waypoint_Sunrise.Size = New System.Drawing.Size(40, 20)
        Me.Label_Waypoint_Sunrise.Text = "00:00"
        '
        'Label_Waypoint_Sunset
        '
        Me.Label_Waypoint_Sunset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_Waypoint_Sunset.Location = New System.Drawing.Point(202, 249)
        Me.Label_Waypoint_Sunset.Size = New System.Drawing.Size(50, 20)
        Me.Label_Waypoint_Sunset.Text = "00:00"
        '
        'ComboBox_CalculationFunction
        '
        Me.ComboBox_CalculationFunction.Location = New System.Drawing.Point(57, 22)
        Me.ComboBox_CalculationFunction.Size = New System.Drawing.Size(126, 21)
        '
        'Label_Calculator_Line2
        '
        Me.Label_Calculator_Line2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Calculator_Line2.Location = New System.Drawing.Point(0, 179)
        Me.Label_Calculator_Line2.Size = New System.Drawing.Size(250, 1)
        '
        'Label_FunctionQuick
        '
        Me.Label_FunctionQuick.Location = New System.Drawing.Point(57, 45)
        Me.Label_FunctionQuick.Size = New System.Drawing.Size(128, 19)
        Me.Label_FunctionQuick.Text = "-"
        Me.Label_FunctionQuick.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_Calculator_IAS
        '
        Me.TextBox_Calculator_IAS.Location = New System.Drawing.Point(28, 68)
        Me.TextBox_Calculator_IAS.Size = New System.Drawing.Size(35, 21)
        Me.TextBox_Calculator_IAS.Text = "120"
        '
        'TextBox_Calculator_Alt
        '
        Me.TextBox_Calculator_Alt.Location = New System.Drawing.Point(100, 68)
        Me.TextBox_Calculator_Alt.Size = New System.Drawing.Size(50, 21)
        Me.TextBox_Calculator_Alt.Text = "1000"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label41.Location = New System.Drawing.Point(-1, 155)
        Me.Label41.Size = New System.Drawing.Size(40, 20)
        Me.Label41.Text = "Temp.:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Calculator_QNH
        '
        Me.TextBox_Calculator_QNH.Location = New System.Drawing.Point(39, 132)
        Me.TextBox_Calculator_QNH.Size = New System.Drawing.Size(35, 21)
        Me.TextBox_Calculator_QNH.Text = "1013"
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label38.Location = New System.Drawing.Point(-1, 135)
        Me.Label38.Size = New System.Drawing.Size(40, 20)
        Me.Label38.Text = "QNH:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Calculator_Temp
        '
        Me.TextBox_Calculator_Temp.Location = New System.Drawing.Point(39, 152)
        Me.TextBox_Calculator_Temp.Size = New System.Drawing.Size(35, 21)
        Me.TextBox_Calculator_Temp.Text = "15"
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label52.Location = New System.Drawing.Point(75, 135)
        Me.Label52.Size = New System.Drawing.Size(25, 15)
        Me.Label52.Text = "hPa"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label39.Location = New System.Drawing.Point(98, 136)
        Me.Label39.Size = New System.Drawing.Size(80, 17)
        Me.Label39.Text = "Pressure-Alt.:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.Location = New System.Drawing.Point(34, 115)
        Me.Label29.Size = New System.Drawing.Size(145, 17)
        Me.Label29.Text = "Altitude/Elevation:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Calculator_Elevation
        '
        Me.TextBox_Calculator_Elevation.Location = New System.Drawing.Point(181, 113)
        Me.TextBox_Calculator_Elevation.Size = New System.Drawing.Size(35, 21)
        Me.TextBox_Calculator_Elevation.Text = "0"
        '
        'Label_Calculator_Units_Altitude1
        '
        Me.Label_Calculator_Units_Altitude1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Calculator_Units_Altitude1.Location = New System.Drawing.Point(220, 117)
        Me.Label_Calculator_Units_Altitude1.Size = New System.Drawing.Size(20, 17)
        Me.Label_Calculator_Units_Altitude1.Text = "n/a"
        '
        'Label_Calculator_Units_Altitude2
        '
        Me.Label_Calculator_Units_Altitude2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Calculator_Units_Altitude2.Location = New System.Drawing.Point(220, 136)
        Me.Label_Calculator_Units_Altitude2.Size = New System.Drawing.Size(20, 17)
        Me.Label_Calculator_Units_Altitude2.Text = "n/a"
        '
        'Label_Calculator_Units_Altitude3
        '
        Me.Label_Calculator_Units_Altitude3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Calculator_Units_Altitude3.Location = New System.Drawing.Point(220, 156)
        Me.Label_Calculator_Units_Altitude3.Size = New System.Drawing.Size(20, 17)
        Me.Label_Calculator_Units_Altitude3.Text = "n/a"
        '
        'Label_Calculator_PressureAlt
        '
        Me.Label_Calculator_PressureAlt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Calculator_PressureAlt.Location = New System.Drawing.Point(176, 136)
        Me.Label_Calculator_PressureAlt.Size = New System.Drawing.Size(40, 17)
        Me.Label_Calculator_PressureAlt.Text = "0"
        Me.Label_Calculator_PressureAlt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Calculator_DensityAlt
        '
        Me.Label_Calculator_DensityAlt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Calculator_DensityAlt.Location = New System.Drawing.Point(176, 156)
        Me.Label_Calculator_DensityAlt.Size = New System.Drawing.Size(40, 17)
        Me.Label_Calculator_DensityAlt.Text = "0"
        Me.Label_Calculator_DensityAlt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label47.Location = New System.Drawing.Point(76, 155)
        Me.Label47.Size = New System.Drawing.Size(25, 20)
        Me.Label47.Text = "°C"
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.Location = New System.Drawing.Point(99, 156)
        Me.Label44.Size = New System.Drawing.Size(80, 17)
        Me.Label44.Text = "Density-Alt.:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Calculator_TAS
        '
        Me.Label_Calculator_TAS.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Calculator_TAS.Location = New System.Drawing.Point(190, 70)
        Me.Label_Calculator_TAS.Size = New System.Drawing.Size(45, 17)
        Me.Label_Calculator_TAS.Text = "0"
        Me.Label_Calculator_TAS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_ValueOut
        '
        Me.Label_ValueOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_ValueOut.Location = New System.Drawing.Point(190, 25)
        Me.Label_ValueOut.Size = New System.Drawing.Size(45, 17)
        Me.Label_ValueOut.Text = "0"
        Me.Label_ValueOut.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(0, 70)
        Me.Label2.Size = New System.Drawing.Size(30, 20)
        Me.Label2.Text = "IAS:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(71, 70)
        Me.Label3.Size = New System.Drawing.Size(30, 20)
        Me.Label3.Text = "Alt.:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(155, 70)
        Me.Label4.Size = New System.Drawing.Size(30, 20)
        Me.Label4.Text = "TAS:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Calculator_Line3
        '
        Me.Label_Calculator_Line3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Calculator_Line3.Location = New System.Drawing.Point(0, 108)
        Me.Label_Calculator_Line3.Size = New System.Drawing.Size(250, 1)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(25, 90)
        Me.Label5.Size = New System.Drawing.Size(185, 19)
        Me.Label5.Text = "Quick: per 1000 ft 2 % more"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CalculatorForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(239, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox_Calculator_Alt)
        Me.Controls.Add(Me.TextBox_Calculator_IAS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.TextBox_Calculator_QNH)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.TextBox_Calculator_Temp)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TextBox_Calculator_Elevation)
        Me.Controls.Add(Me.Label_Calculator_Units_Altitude1)
        Me.Controls.Add(Me.Label_Calculator_Units_Altitude2)
        Me.Controls.Add(Me.Label_Calculator_Units_Altitude3)
        Me.Controls.Add(Me.Label_Calculator_PressureAlt)
        Me.Controls.Add(Me.Label_Calculator_DensityAlt)
        Me.Controls.Add(Me.Label_Calculator_Line1)
        Me.Controls.Add(Me.ComboBox_CalculationFunction)
        Me.Controls.Add(Me.Label_Waypoint_Sunrise)
        Me.Controls.Add(Me.Label_Waypoint_Sunset)
        Me.Controls.Add(Me.ComboBox_Waypoints)
        Me.Controls.Add(Me.Label_StartingName)
        Me.Controls.Add(Me.ComboBox_Date)
        Me.Controls.Add(Me.TextBox_ValueIn)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Label_LandingName)
        Me.Controls.Add(Me.Label_Starting_Sunrise)
        Me.Controls.Add(Me.Label_Landing_Sunrise)
        Me.Controls.Add(Me.Label_Starting_Sunset)
        Me.Controls.Add(Me.Label_Landing_Sunset)
        Me.Controls.Add(Me.Label_Calculator_Line2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label_SelectedDateWeekday)
        Me.Controls.Add(Me.Label_FunctionQuick)
        Me.Controls.Add(Me.Label_Calculator_TAS)
        Me.Controls.Add(Me.Label_ValueOut)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label_Calculator_Line3)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "GAviator"

    End Sub

End Class
