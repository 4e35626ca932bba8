Imports System.Data.OleDb
Imports System.Drawing.Drawing2D 
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form-Code"

#End Region

#Region " Windows Form-Designer "
    Private Sub InitializeComponent()
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MenuItem_Exit = New System.Windows.Forms.MenuItem
        Me.MenuItem_Config = New System.Windows.Forms.MenuItem
        Me.MenuItem_Calculator = New System.Windows.Forms.MenuItem
        Me.MenuItem_Help = New System.Windows.Forms.MenuItem
        Me.MenuItem_About = New System.Windows.Forms.MenuItem
        Me.Button_CalculateRoute = New System.Windows.Forms.Button
        Me.TabControl_Main = New System.Windows.Forms.TabControl
        Me.TabPage_Aircraft = New System.Windows.Forms.TabPage
        Me.Label_Aircraft1 = New System.Windows.Forms.Label
        Me.Label_Model = New System.Windows.Forms.Label
        Me.Label_Type = New System.Windows.Forms.Label
        Me.Label_CallSign = New System.Windows.Forms.Label
        Me.Button_LoadAircraft = New System.Windows.Forms.Button
        Me.Label_Aircraft2 = New System.Windows.Forms.Label
        Me.Label_Aircraft3 = New System.Windows.Forms.Label
        Me.Label_Tank = New System.Windows.Forms.Label
        Me.Label_Aircraft4 = New System.Windows.Forms.Label
        Me.Label_Performance = New System.Windows.Forms.Label
        Me.Label_Aircraft5 = New System.Windows.Forms.Label
        Me.Label_Aircraft_Line1 = New System.Windows.Forms.Label
        Me.TabPage_Waypoints = New System.Windows.Forms.TabPage
        Me.DataGridWaypoint = New System.Windows.Forms.DataGrid
        Me.ComboBox_OrderBy = New System.Windows.Forms.ComboBox
        Me.Button_OpenWaypointFile = New System.Windows.Forms.Button
        Me.Button_WaypointFormatChange = New System.Windows.Forms.Button
        Me.Button_GetPositionFromOzi = New System.Windows.Forms.Button
        Me.Button_SortNextWaypoints = New System.Windows.Forms.Button
        Me.TextBox_ActPos_Long = New System.Windows.Forms.TextBox
        Me.TextBox_ActPos_Lat = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage_Route = New System.Windows.Forms.TabPage
        Me.DataGridRoute = New System.Windows.Forms.DataGrid
        Me.TextBox_StartTime = New System.Windows.Forms.TextBox
        Me.ComboBox_Powersettings = New System.Windows.Forms.ComboBox
        Me.Button_SaveRoute = New System.Windows.Forms.Button
        Me.Button_RouteChart = New System.Windows.Forms.Button
        Me.TextBox_ALTELEV = New System.Windows.Forms.TextBox
        Me.Button_RouteFormatChange = New System.Windows.Forms.Button
        Me.Button_SetValues = New System.Windows.Forms.Button
        Me.ComboBox_ValuesForLegs = New System.Windows.Forms.ComboBox
        Me.TextBox_WV = New System.Windows.Forms.TextBox
        Me.TextBox_WD = New System.Windows.Forms.TextBox
        Me.Button_SetStartTime = New System.Windows.Forms.Button
        Me.Button_OpenRouteFile = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox_SetStartTimeSwitch = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage_Fuel = New System.Windows.Forms.TabPage
        Me.Button_Fuel_FuelSummary_Use = New System.Windows.Forms.Button
        Me.Button_Fuel_FuelSummary_Organize = New System.Windows.Forms.Button
        Me.Label_TankFill_Remark_1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label_NotUsableFuel_Remark = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label_NotUsableFuel = New System.Windows.Forms.Label
        Me.Label_FuelUsed_Remark = New System.Windows.Forms.Label
        Me.Label_FuelUsed = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label_Fuel_Line2 = New System.Windows.Forms.Label
        Me.Label_Fuel_Line1 = New System.Windows.Forms.Label
        Me.Label_Holding_Remark = New System.Windows.Forms.Label
        Me.ComboBox_AlternateAirport = New System.Windows.Forms.ComboBox
        Me.Label_FuelComplete_Remark = New System.Windows.Forms.Label
        Me.Label_FuelComplete = New System.Windows.Forms.Label
        Me.Label_Alternatefuel_Remark = New System.Windows.Forms.Label
        Me.Label_Descendfuel_Remark = New System.Windows.Forms.Label
        Me.Label_Climbfuel_Remark = New System.Windows.Forms.Label
        Me.Label_Taxifuel_Remark = New System.Windows.Forms.Label
        Me.Button_CalculateFuel = New System.Windows.Forms.Button
        Me.Label_Descendfuel = New System.Windows.Forms.Label
        Me.Label_Cruisefuel = New System.Windows.Forms.Label
        Me.Label_Climbfuel = New System.Windows.Forms.Label
        Me.Label_Taxifuel = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label_Holding = New System.Windows.Forms.Label
        Me.Label_Alternatefuel = New System.Windows.Forms.Label
        Me.Label_Cruisefuel_Remark = New System.Windows.Forms.Label
        Me.Label_Fuel_LineWhite = New System.Windows.Forms.Label
        Me.TrackBar_Fuel = New System.Windows.Forms.TrackBar
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabPage_WeightBalance = New System.Windows.Forms.TabPage
        Me.Label_WB_NoRoute = New System.Windows.Forms.Label
        Me.Label_WeightBalance_AircraftCallsign = New System.Windows.Forms.Label
        Me.Label_WeightBalance_Line3 = New System.Windows.Forms.Label
        Me.Label_WeightBalance_Line2 = New System.Windows.Forms.Label
        Me.Label_WeightBalance_Line1 = New System.Windows.Forms.Label
        Me.TextBox_Moment5_Weight = New System.Windows.Forms.TextBox
        Me.Label_Moment5_Arm = New System.Windows.Forms.Label
        Me.Label_Moment5_Weight_Max = New System.Windows.Forms.Label
        Me.Label_Moment5_Weight_Min = New System.Windows.Forms.Label
        Me.TextBox_Moment4_Weight = New System.Windows.Forms.TextBox
        Me.Label_Moment4_Arm = New System.Windows.Forms.Label
        Me.Label_Moment4_Weight_Max = New System.Windows.Forms.Label
        Me.Label_Moment4_Weight_Min = New System.Windows.Forms.Label
        Me.Label_WeightSum_Start = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBox_Moment3_Weight = New System.Windows.Forms.TextBox
        Me.Label_Moment3_Arm = New System.Windows.Forms.Label
        Me.Label_Moment3_Weight_Max = New System.Windows.Forms.Label
        Me.Label_Moment3_Weight_Min = New System.Windows.Forms.Label
        Me.TextBox_Moment2_Weight = New System.Windows.Forms.TextBox
        Me.Label_Moment2_Arm = New System.Windows.Forms.Label
        Me.Label_Moment2_Weight_Max = New System.Windows.Forms.Label
        Me.Label_Moment2_Weight_Min = New System.Windows.Forms.Label
        Me.TextBox_Moment1_Weight = New System.Windows.Forms.TextBox
        Me.Label_Moment1_Arm = New System.Windows.Forms.Label
        Me.Label_MomentTank_Arm = New System.Windows.Forms.Label
        Me.Label_Moment1_Weight_Max = New System.Windows.Forms.Label
        Me.Label_MomentTank_Weight_Max = New System.Windows.Forms.Label
        Me.Label_Moment1_Weight_Min = New System.Windows.Forms.Label
        Me.Label_MomentTank_Weight_Min = New System.Windows.Forms.Label
        Me.Label_MomentEmpty_Arm = New System.Windows.Forms.Label
        Me.Label_MomentEmpty_Weight_Max = New System.Windows.Forms.Label
        Me.Label_MomentEmpty_Weight_Min = New System.Windows.Forms.Label
        Me.Label_MomentTank_Weight = New System.Windows.Forms.Label
        Me.Label_MomentEmpty_Weight = New System.Windows.Forms.Label
        Me.Label_ArmUnit = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Button_ShowChart = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label_WeightSum_Landing = New System.Windows.Forms.Label
        Me.Label_MomentSum_Start = New System.Windows.Forms.Label
        Me.Label_WeightUnit = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label_MomentSum_Landing = New System.Windows.Forms.Label
        Me.Label_WeightBalance_Line4 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label_WeightUnit2 = New System.Windows.Forms.Label
        Me.Label_WeightUnit3 = New System.Windows.Forms.Label
        Me.Label_Moment5_ShownName = New System.Windows.Forms.Label
        Me.Label_Moment4_ShownName = New System.Windows.Forms.Label
        Me.Label_Moment3_ShownName = New System.Windows.Forms.Label
        Me.Label_Moment2_ShownName = New System.Windows.Forms.Label
        Me.Label_Moment1_ShownName = New System.Windows.Forms.Label
        Me.Label_MomentTank_ShownName = New System.Windows.Forms.Label
        Me.Label_MomentEmpty_ShownName = New System.Windows.Forms.Label
        Me.TabPage_Starting = New System.Windows.Forms.TabPage
        Me.Label_Starting_Line2 = New System.Windows.Forms.Label
        Me.Label_Starting_Line1 = New System.Windows.Forms.Label
        Me.Label_Starting_AirportName = New System.Windows.Forms.Label
        Me.Label_Starting_Spare_TakeOffDistance = New System.Windows.Forms.Label
        Me.Label_Starting_Spare_TakeOffGroundRollDistance = New System.Windows.Forms.Label
        Me.Label_Starting_Necessary_TakeOffDistance = New System.Windows.Forms.Label
        Me.Label_Starting_Necessary_TakeOffGroundRollDistance = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.RadioButton_Starting_Interferenced_PowderSnow = New System.Windows.Forms.RadioButton
        Me.RadioButton_Starting_Interferenced_Slop = New System.Windows.Forms.RadioButton
        Me.CheckBox_Starting_Interferenced = New System.Windows.Forms.CheckBox
        Me.CheckBox_Starting_Gras_Softened = New System.Windows.Forms.CheckBox
        Me.CheckBox_Starting_Gras_Wet = New System.Windows.Forms.CheckBox
        Me.CheckBox_Starting_Gras = New System.Windows.Forms.CheckBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextBox_Starting_QNH = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox_Starting_Temp = New System.Windows.Forms.TextBox
        Me.Label_Starting_Performance_Distances_TakeOffDistance = New System.Windows.Forms.Label
        Me.Label_Starting_Performance_Distances_TakeOffGroundRollDistance = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.CheckBox_Starting_Gras_High = New System.Windows.Forms.CheckBox
        Me.TextBox_Starting_Available_TakeOffGroundRollDistance = New System.Windows.Forms.TextBox
        Me.TextBox_Starting_Available_TakeOffDistance = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.RadioButton_Starting_Interferenced_Snow = New System.Windows.Forms.RadioButton
        Me.Label40 = New System.Windows.Forms.Label
        Me.TextBox_Starting_Slope = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.CheckBox_Starting_Gras_Damaged = New System.Windows.Forms.CheckBox
        Me.TextBox_Starting_Elevation = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label_Starting_Units_RunwayDistances = New System.Windows.Forms.Label
        Me.Label_Starting_Units_Altitude1 = New System.Windows.Forms.Label
        Me.Label_Starting_Units_Altitude2 = New System.Windows.Forms.Label
        Me.Label_Starting_Units_Altitude3 = New System.Windows.Forms.Label
        Me.Label_Starting_PressureAlt = New System.Windows.Forms.Label
        Me.Label_Starting_DensityAlt = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage_Landing = New System.Windows.Forms.TabPage
        Me.Label_Landing_Line2 = New System.Windows.Forms.Label
        Me.Label_Landing_Line1 = New System.Windows.Forms.Label
        Me.Label_Landing_AirportName = New System.Windows.Forms.Label
        Me.Label_Landing_Spare_LandingDistance = New System.Windows.Forms.Label
        Me.Label_Landing_Spare_LandingGroundRollDistance = New System.Windows.Forms.Label
        Me.Label_Landing_Necessary_LandingDistance = New System.Windows.Forms.Label
        Me.Label_Landing_Necessary_LandingGroundRollDistance = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.RadioButton_Landing_Interferenced_PowderSnow = New System.Windows.Forms.RadioButton
        Me.RadioButton_Landing_Interferenced_Slop = New System.Windows.Forms.RadioButton
        Me.CheckBox_Landing_Interferenced = New System.Windows.Forms.CheckBox
        Me.CheckBox_Landing_Gras_Softened = New System.Windows.Forms.CheckBox
        Me.CheckBox_Landing_Gras_Wet = New System.Windows.Forms.CheckBox
        Me.CheckBox_Landing_Gras = New System.Windows.Forms.CheckBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.TextBox_Landing_QNH = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TextBox_Landing_Temp = New System.Windows.Forms.TextBox
        Me.Label_Landing_Performance_Distances_LandingDistance = New System.Windows.Forms.Label
        Me.Label_Landing_Performance_Distances_LandingGroundRollDistance = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.CheckBox_Landing_Gras_High = New System.Windows.Forms.CheckBox
        Me.TextBox_Landing_Available_LandingGroundRollDistance = New System.Windows.Forms.TextBox
        Me.TextBox_Landing_Available_LandingDistance = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.RadioButton_Landing_Interferenced_Snow = New System.Windows.Forms.RadioButton
        Me.Label64 = New System.Windows.Forms.Label
        Me.TextBox_Landing_Slope = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.CheckBox_Landing_Gras_Damaged = New System.Windows.Forms.CheckBox
        Me.TextBox_Landing_Elevation = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label_Landing_Units_RunwayDistances = New System.Windows.Forms.Label
        Me.Label_Landing_Units_Altitude1 = New System.Windows.Forms.Label
        Me.Label_Landing_Units_Altitude2 = New System.Windows.Forms.Label
        Me.Label_Landing_Units_Altitude3 = New System.Windows.Forms.Label
        Me.Label_Landing_PressureAlt = New System.Windows.Forms.Label
        Me.Label_Landing_DensityAlt = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.Add(Me.MenuItem_Exit)
        Me.MainMenu.MenuItems.Add(Me.MenuItem_Config)
        Me.MainMenu.MenuItems.Add(Me.MenuItem_Calculator)
        Me.MainMenu.MenuItems.Add(Me.MenuItem_Help)
        Me.MainMenu.MenuItems.Add(Me.MenuItem_About)
        '
        'MenuItem_Exit
        '
        Me.MenuItem_Exit.Text = "Exit"
        '
        'MenuItem_Config
        '
        Me.MenuItem_Config.Text = "Config"
        '
        'MenuItem_Calculator
        '
        Me.MenuItem_Calculator.Text = "Calculator"
        '
        'MenuItem_Help
        '
        Me.MenuItem_Help.Text = "Help"
        '
        'MenuItem_About
        '
        Me.MenuItem_About.Text = "About"
        '
        'Button_CalculateRoute
        '
        Me.Button_CalculateRoute.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_CalculateRoute.Location = New System.Drawing.Point(98, 1)
        Me.Button_CalculateRoute.Size = New System.Drawing.Size(107, 20)
        Me.Button_CalculateRoute.Text = "Calculate Route"
        '
        'TabControl_Main
        '
        Me.TabControl_Main.Controls.Add(Me.TabPage_Aircraft)
        Me.TabControl_Main.Controls.Add(Me.TabPage_Waypoints)
        Me.TabControl_Main.Controls.Add(Me.TabPage_Route)
        Me.TabControl_Main.Controls.Add(Me.TabPage_Fuel)
        Me.TabControl_Main.Controls.Add(Me.TabPage_WeightBalance)
        Me.TabControl_Main.Controls.Add(Me.TabPage_Starting)
        Me.TabControl_Main.Controls.Add(Me.TabPage_Landing)
        Me.TabControl_Main.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TabControl_Main.SelectedIndex = 0
        Me.TabControl_Main.Size = New System.Drawing.Size(249, 270)
        '
        'TabPage_Aircraft
        '
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Aircraft1)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Model)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Type)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_CallSign)
        Me.TabPage_Aircraft.Controls.Add(Me.Button_LoadAircraft)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Aircraft2)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Aircraft3)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Tank)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Aircraft4)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Performance)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Aircraft5)
        Me.TabPage_Aircraft.Controls.Add(Me.Label_Aircraft_Line1)
        Me.TabPage_Aircraft.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_Aircraft.Size = New System.Drawing.Size(241, 244)
        Me.TabPage_Aircraft.Text = "Aircraft"
        '
        'Label_Aircraft1
        '
        Me.Label_Aircraft1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Aircraft1.Location = New System.Drawing.Point(1, 25)
        Me.Label_Aircraft1.Size = New System.Drawing.Size(55, 15)
        Me.Label_Aircraft1.Text = "Callsign:"
        '
        'Label_Model
        '
        Me.Label_Model.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Model.Location = New System.Drawing.Point(60, 55)
        Me.Label_Model.Size = New System.Drawing.Size(175, 15)
        Me.Label_Model.Text = "-"
        '
        'Label_Type
        '
        Me.Label_Type.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Type.Location = New System.Drawing.Point(60, 40)
        Me.Label_Type.Size = New System.Drawing.Size(175, 15)
        Me.Label_Type.Text = "-"
        '
        'Label_CallSign
        '
        Me.Label_CallSign.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_CallSign.Location = New System.Drawing.Point(60, 25)
        Me.Label_CallSign.Size = New System.Drawing.Size(175, 15)
        Me.Label_CallSign.Text = "-"
        '
        'Button_LoadAircraft
        '
        Me.Button_LoadAircraft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_LoadAircraft.Location = New System.Drawing.Point(1, 1)
        Me.Button_LoadAircraft.Size = New System.Drawing.Size(105, 20)
        Me.Button_LoadAircraft.Text = "Load Aircraft"
        '
        'Label_Aircraft2
        '
        Me.Label_Aircraft2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Aircraft2.Location = New System.Drawing.Point(1, 40)
        Me.Label_Aircraft2.Size = New System.Drawing.Size(55, 15)
        Me.Label_Aircraft2.Text = "Type:"
        '
        'Label_Aircraft3
        '
        Me.Label_Aircraft3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Aircraft3.Location = New System.Drawing.Point(1, 55)
        Me.Label_Aircraft3.Size = New System.Drawing.Size(55, 15)
        Me.Label_Aircraft3.Text = "Model:"
        '
        'Label_Tank
        '
        Me.Label_Tank.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Tank.Location = New System.Drawing.Point(60, 79)
        Me.Label_Tank.Size = New System.Drawing.Size(175, 15)
        '
        'Label_Aircraft4
        '
        Me.Label_Aircraft4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Aircraft4.Location = New System.Drawing.Point(1, 79)
        Me.Label_Aircraft4.Size = New System.Drawing.Size(55, 15)
        Me.Label_Aircraft4.Text = "Tank:"
        '
        'Label_Performance
        '
        Me.Label_Performance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Performance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Performance.Location = New System.Drawing.Point(1, 111)
        Me.Label_Performance.Size = New System.Drawing.Size(238, 134)
        '
        'Label_Aircraft5
        '
        Me.Label_Aircraft5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Aircraft5.Location = New System.Drawing.Point(1, 96)
        Me.Label_Aircraft5.Size = New System.Drawing.Size(100, 15)
        Me.Label_Aircraft5.Text = "Performance:"
        '
        'Label_Aircraft_Line1
        '
        Me.Label_Aircraft_Line1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Aircraft_Line1.Location = New System.Drawing.Point(-5, 72)
        Me.Label_Aircraft_Line1.Size = New System.Drawing.Size(250, 1)
        '
        'TabPage_Waypoints
        '
        Me.TabPage_Waypoints.Controls.Add(Me.DataGridWaypoint)
        Me.TabPage_Waypoints.Controls.Add(Me.ComboBox_OrderBy)
        Me.TabPage_Waypoints.Controls.Add(Me.Button_OpenWaypointFile)
        Me.TabPage_Waypoints.Controls.Add(Me.Button_WaypointFormatChange)
        Me.TabPage_Waypoints.Controls.Add(Me.Button_GetPositionFromOzi)
        Me.TabPage_Waypoints.Controls.Add(Me.Button_SortNextWaypoints)
        Me.TabPage_Waypoints.Controls.Add(Me.TextBox_ActPos_Long)
        Me.TabPage_Waypoints.Controls.Add(Me.TextBox_ActPos_Lat)
        Me.TabPage_Waypoints.Controls.Add(Me.Label1)
        Me.TabPage_Waypoints.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_Waypoints.Size = New System.Drawing.Size(241, 244)
        Me.TabPage_Waypoints.Text = "Waypoints"
        '
        'DataGridWaypoint
        '
        Me.DataGridWaypoint.Location = New System.Drawing.Point(1, 23)
        Me.DataGridWaypoint.Size = New System.Drawing.Size(238, 178)
        Me.DataGridWaypoint.Text = "DataGrid1"
        '
        'ComboBox_OrderBy
        '
        Me.ComboBox_OrderBy.Items.Add("ID")
        Me.ComboBox_OrderBy.Items.Add("WP")
        Me.ComboBox_OrderBy.Items.Add("Dist")
        Me.ComboBox_OrderBy.Items.Add("Elev")
        Me.ComboBox_OrderBy.Location = New System.Drawing.Point(142, 1)
        Me.ComboBox_OrderBy.Size = New System.Drawing.Size(63, 21)
        '
        'Button_OpenWaypointFile
        '
        Me.Button_OpenWaypointFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_OpenWaypointFile.Location = New System.Drawing.Point(1, 1)
        Me.Button_OpenWaypointFile.Size = New System.Drawing.Size(103, 20)
        Me.Button_OpenWaypointFile.Text = "Load Waypoints"
        '
        'Button_WaypointFormatChange
        '
        Me.Button_WaypointFormatChange.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_WaypointFormatChange.Location = New System.Drawing.Point(206, 1)
        Me.Button_WaypointFormatChange.Size = New System.Drawing.Size(33, 20)
        Me.Button_WaypointFormatChange.Text = "Min"
        '
        'Button_GetPositionFromOzi
        '
        Me.Button_GetPositionFromOzi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_GetPositionFromOzi.Location = New System.Drawing.Point(1, 203)
        Me.Button_GetPositionFromOzi.Size = New System.Drawing.Size(109, 20)
        Me.Button_GetPositionFromOzi.Text = "Get Ozi-Position"
        '
        'Button_SortNextWaypoints
        '
        Me.Button_SortNextWaypoints.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_SortNextWaypoints.Location = New System.Drawing.Point(1, 225)
        Me.Button_SortNextWaypoints.Size = New System.Drawing.Size(238, 20)
        Me.Button_SortNextWaypoints.Text = "Calculate distances to actual position"
        '
        'TextBox_ActPos_Long
        '
        Me.TextBox_ActPos_Long.Location = New System.Drawing.Point(175, 203)
        Me.TextBox_ActPos_Long.Size = New System.Drawing.Size(64, 20)
        Me.TextBox_ActPos_Long.Text = ""
        '
        'TextBox_ActPos_Lat
        '
        Me.TextBox_ActPos_Lat.Location = New System.Drawing.Point(112, 203)
        Me.TextBox_ActPos_Lat.Size = New System.Drawing.Size(64, 20)
        Me.TextBox_ActPos_Lat.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(110, 4)
        Me.Label1.Size = New System.Drawing.Size(35, 15)
        Me.Label1.Text = "Sort:"
        '
        'TabPage_Route
        '
        Me.TabPage_Route.Controls.Add(Me.DataGridRoute)
        Me.TabPage_Route.Controls.Add(Me.TextBox_StartTime)
        Me.TabPage_Route.Controls.Add(Me.ComboBox_Powersettings)
        Me.TabPage_Route.Controls.Add(Me.Button_SaveRoute)
        Me.TabPage_Route.Controls.Add(Me.Button_RouteChart)
        Me.TabPage_Route.Controls.Add(Me.TextBox_ALTELEV)
        Me.TabPage_Route.Controls.Add(Me.Button_RouteFormatChange)
        Me.TabPage_Route.Controls.Add(Me.Button_SetValues)
        Me.TabPage_Route.Controls.Add(Me.ComboBox_ValuesForLegs)
        Me.TabPage_Route.Controls.Add(Me.TextBox_WV)
        Me.TabPage_Route.Controls.Add(Me.TextBox_WD)
        Me.TabPage_Route.Controls.Add(Me.Button_SetStartTime)
        Me.TabPage_Route.Controls.Add(Me.Button_OpenRouteFile)
        Me.TabPage_Route.Controls.Add(Me.Button_CalculateRoute)
        Me.TabPage_Route.Controls.Add(Me.Label9)
        Me.TabPage_Route.Controls.Add(Me.Label3)
        Me.TabPage_Route.Controls.Add(Me.Label2)
        Me.TabPage_Route.Controls.Add(Me.ComboBox_SetStartTimeSwitch)
        Me.TabPage_Route.Controls.Add(Me.Label5)
        Me.TabPage_Route.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_Route.Size = New System.Drawing.Size(241, 244)
        Me.TabPage_Route.Text = "Route"
        '
        'DataGridRoute
        '
        Me.DataGridRoute.Location = New System.Drawing.Point(1, 23)
        Me.DataGridRoute.Size = New System.Drawing.Size(238, 138)
        Me.DataGridRoute.Text = "DataGrid1"
        '
        'TextBox_StartTime
        '
        Me.TextBox_StartTime.Location = New System.Drawing.Point(70, 225)
        Me.TextBox_StartTime.Size = New System.Drawing.Size(40, 20)
        Me.TextBox_StartTime.Text = "00:00"
        '
        'ComboBox_Powersettings
        '
        Me.ComboBox_Powersettings.Location = New System.Drawing.Point(80, 203)
        Me.ComboBox_Powersettings.Size = New System.Drawing.Size(85, 21)
        '
        'Button_SaveRoute
        '
        Me.Button_SaveRoute.Enabled = False
        Me.Button_SaveRoute.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_SaveRoute.Location = New System.Drawing.Point(166, 225)
        Me.Button_SaveRoute.Size = New System.Drawing.Size(73, 20)
        Me.Button_SaveRoute.Text = "Save Route"
        '
        'Button_RouteChart
        '
        Me.Button_RouteChart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_RouteChart.Location = New System.Drawing.Point(166, 203)
        Me.Button_RouteChart.Size = New System.Drawing.Size(73, 20)
        Me.Button_RouteChart.Text = "Chart"
        '
        'TextBox_ALTELEV
        '
        Me.TextBox_ALTELEV.Location = New System.Drawing.Point(125, 181)
        Me.TextBox_ALTELEV.Size = New System.Drawing.Size(47, 20)
        Me.TextBox_ALTELEV.Text = "-"
        '
        'Button_RouteFormatChange
        '
        Me.Button_RouteFormatChange.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_RouteFormatChange.Location = New System.Drawing.Point(206, 1)
        Me.Button_RouteFormatChange.Size = New System.Drawing.Size(33, 20)
        Me.Button_RouteFormatChange.Text = "Min"
        '
        'Button_SetValues
        '
        Me.Button_SetValues.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_SetValues.Location = New System.Drawing.Point(1, 163)
        Me.Button_SetValues.Size = New System.Drawing.Size(125, 20)
        Me.Button_SetValues.Text = "Set values for"
        '
        'ComboBox_ValuesForLegs
        '
        Me.ComboBox_ValuesForLegs.Location = New System.Drawing.Point(1, 181)
        Me.ComboBox_ValuesForLegs.Size = New System.Drawing.Size(125, 21)
        '
        'TextBox_WV
        '
        Me.TextBox_WV.Location = New System.Drawing.Point(207, 181)
        Me.TextBox_WV.Size = New System.Drawing.Size(32, 20)
        Me.TextBox_WV.Text = "-"
        '
        'TextBox_WD
        '
        Me.TextBox_WD.Location = New System.Drawing.Point(171, 181)
        Me.TextBox_WD.Size = New System.Drawing.Size(37, 20)
        Me.TextBox_WD.Text = "-"
        '
        'Button_SetStartTime
        '
        Me.Button_SetStartTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_SetStartTime.Location = New System.Drawing.Point(1, 225)
        Me.Button_SetStartTime.Size = New System.Drawing.Size(70, 20)
        Me.Button_SetStartTime.Text = "Set time"
        '
        'Button_OpenRouteFile
        '
        Me.Button_OpenRouteFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_OpenRouteFile.Location = New System.Drawing.Point(1, 1)
        Me.Button_OpenRouteFile.Size = New System.Drawing.Size(96, 20)
        Me.Button_OpenRouteFile.Text = "Load Route"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(1, 206)
        Me.Label9.Size = New System.Drawing.Size(95, 20)
        Me.Label9.Text = "Powersetting:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(209, 166)
        Me.Label3.Size = New System.Drawing.Size(30, 15)
        Me.Label3.Text = "WV"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(172, 166)
        Me.Label2.Size = New System.Drawing.Size(35, 15)
        Me.Label2.Text = "WD"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboBox_SetStartTimeSwitch
        '
        Me.ComboBox_SetStartTimeSwitch.Items.Add("00:00")
        Me.ComboBox_SetStartTimeSwitch.Items.Add("UTC")
        Me.ComboBox_SetStartTimeSwitch.Items.Add("Local")
        Me.ComboBox_SetStartTimeSwitch.Location = New System.Drawing.Point(109, 225)
        Me.ComboBox_SetStartTimeSwitch.Size = New System.Drawing.Size(55, 21)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(125, 166)
        Me.Label5.Size = New System.Drawing.Size(50, 15)
        Me.Label5.Text = "Alt/Elev"
        '
        'TabPage_Fuel
        '
        Me.TabPage_Fuel.Controls.Add(Me.Button_Fuel_FuelSummary_Use)
        Me.TabPage_Fuel.Controls.Add(Me.Button_Fuel_FuelSummary_Organize)
        Me.TabPage_Fuel.Controls.Add(Me.Label_TankFill_Remark_1)
        Me.TabPage_Fuel.Controls.Add(Me.Label4)
        Me.TabPage_Fuel.Controls.Add(Me.Label_NotUsableFuel_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Label6)
        Me.TabPage_Fuel.Controls.Add(Me.Label_NotUsableFuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label_FuelUsed_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Label_FuelUsed)
        Me.TabPage_Fuel.Controls.Add(Me.Label7)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Fuel_Line2)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Fuel_Line1)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Holding_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.ComboBox_AlternateAirport)
        Me.TabPage_Fuel.Controls.Add(Me.Label_FuelComplete_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Label_FuelComplete)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Alternatefuel_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Descendfuel_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Climbfuel_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Taxifuel_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Button_CalculateFuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Descendfuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Cruisefuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Climbfuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Taxifuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label8)
        Me.TabPage_Fuel.Controls.Add(Me.Label20)
        Me.TabPage_Fuel.Controls.Add(Me.Label18)
        Me.TabPage_Fuel.Controls.Add(Me.Label17)
        Me.TabPage_Fuel.Controls.Add(Me.Label16)
        Me.TabPage_Fuel.Controls.Add(Me.Label15)
        Me.TabPage_Fuel.Controls.Add(Me.Label14)
        Me.TabPage_Fuel.Controls.Add(Me.Label19)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Holding)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Alternatefuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Cruisefuel_Remark)
        Me.TabPage_Fuel.Controls.Add(Me.Label_Fuel_LineWhite)
        Me.TabPage_Fuel.Controls.Add(Me.TrackBar_Fuel)
        Me.TabPage_Fuel.Controls.Add(Me.Label13)
        Me.TabPage_Fuel.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_Fuel.Size = New System.Drawing.Size(241, 244)
        Me.TabPage_Fuel.Text = "Fuel"
        '
        'Button_Fuel_FuelSummary_Use
        '
        Me.Button_Fuel_FuelSummary_Use.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_Fuel_FuelSummary_Use.Location = New System.Drawing.Point(85, 225)
        Me.Button_Fuel_FuelSummary_Use.Size = New System.Drawing.Size(90, 20)
        Me.Button_Fuel_FuelSummary_Use.Text = "Use"
        '
        'Button_Fuel_FuelSummary_Organize
        '
        Me.Button_Fuel_FuelSummary_Organize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button_Fuel_FuelSummary_Organize.Location = New System.Drawing.Point(176, 225)
        Me.Button_Fuel_FuelSummary_Organize.Size = New System.Drawing.Size(63, 20)
        Me.Button_Fuel_FuelSummary_Organize.Text = "Organize"
        '
        'Label_TankFill_Remark_1
        '
        Me.Label_TankFill_Remark_1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_TankFill_Remark_1.Location = New System.Drawing.Point(65, 180)
        Me.Label_TankFill_Remark_1.Size = New System.Drawing.Size(170, 15)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(1, 227)
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Text = "Fuel summary:"
        '
        'Label_NotUsableFuel_Remark
        '
        Me.Label_NotUsableFuel_Remark.Location = New System.Drawing.Point(137, 148)
        Me.Label_NotUsableFuel_Remark.Size = New System.Drawing.Size(103, 15)
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(1, 148)
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.Text = "+Not Usable:"
        '
        'Label_NotUsableFuel
        '
        Me.Label_NotUsableFuel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_NotUsableFuel.Location = New System.Drawing.Point(100, 148)
        Me.Label_NotUsableFuel.Size = New System.Drawing.Size(35, 15)
        Me.Label_NotUsableFuel.Text = "0"
        Me.Label_NotUsableFuel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_FuelUsed_Remark
        '
        Me.Label_FuelUsed_Remark.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_FuelUsed_Remark.Location = New System.Drawing.Point(137, 105)
        Me.Label_FuelUsed_Remark.Size = New System.Drawing.Size(10, 15)
        '
        'Label_FuelUsed
        '
        Me.Label_FuelUsed.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_FuelUsed.Location = New System.Drawing.Point(100, 105)
        Me.Label_FuelUsed.Size = New System.Drawing.Size(35, 15)
        Me.Label_FuelUsed.Text = "0"
        Me.Label_FuelUsed.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(1, 105)
        Me.Label7.Size = New System.Drawing.Size(89, 15)
        Me.Label7.Text = "USED FUEL:"
        '
        'Label_Fuel_Line2
        '
        Me.Label_Fuel_Line2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Fuel_Line2.Location = New System.Drawing.Point(-5, 103)
        Me.Label_Fuel_Line2.Size = New System.Drawing.Size(250, 1)
        '
        'Label_Fuel_Line1
        '
        Me.Label_Fuel_Line1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Fuel_Line1.Location = New System.Drawing.Point(-5, 163)
        Me.Label_Fuel_Line1.Size = New System.Drawing.Size(250, 1)
        '
        'Label_Holding_Remark
        '
        Me.Label_Holding_Remark.Location = New System.Drawing.Point(137, 134)
        Me.Label_Holding_Remark.Size = New System.Drawing.Size(103, 15)
        '
        'ComboBox_AlternateAirport
        '
        Me.ComboBox_AlternateAirport.Location = New System.Drawing.Point(65, 1)
        Me.ComboBox_AlternateAirport.Size = New System.Drawing.Size(174, 21)
        '
        'Label_FuelComplete_Remark
        '
        Me.Label_FuelComplete_Remark.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_FuelComplete_Remark.Location = New System.Drawing.Point(137, 165)
        Me.Label_FuelComplete_Remark.Size = New System.Drawing.Size(10, 15)
        '
        'Label_FuelComplete
        '
        Me.Label_FuelComplete.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_FuelComplete.Location = New System.Drawing.Point(100, 165)
        Me.Label_FuelComplete.Size = New System.Drawing.Size(35, 15)
        Me.Label_FuelComplete.Text = "0"
        Me.Label_FuelComplete.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Alternatefuel_Remark
        '
        Me.Label_Alternatefuel_Remark.Location = New System.Drawing.Point(137, 120)
        Me.Label_Alternatefuel_Remark.Size = New System.Drawing.Size(103, 15)
        '
        'Label_Descendfuel_Remark
        '
        Me.Label_Descendfuel_Remark.Location = New System.Drawing.Point(137, 88)
        Me.Label_Descendfuel_Remark.Size = New System.Drawing.Size(103, 15)
        '
        'Label_Climbfuel_Remark
        '
        Me.Label_Climbfuel_Remark.Location = New System.Drawing.Point(137, 60)
        Me.Label_Climbfuel_Remark.Size = New System.Drawing.Size(103, 15)
        '
        'Label_Taxifuel_Remark
        '
        Me.Label_Taxifuel_Remark.Location = New System.Drawing.Point(137, 46)
        Me.Label_Taxifuel_Remark.Size = New System.Drawing.Size(103, 15)
        '
        'Button_CalculateFuel
        '
        Me.Button_CalculateFuel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_CalculateFuel.Location = New System.Drawing.Point(1, 24)
        Me.Button_CalculateFuel.Size = New System.Drawing.Size(238, 20)
        Me.Button_CalculateFuel.Text = "Calculate necessary fuel for route"
        '
        'Label_Descendfuel
        '
        Me.Label_Descendfuel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Descendfuel.Location = New System.Drawing.Point(100, 88)
        Me.Label_Descendfuel.Size = New System.Drawing.Size(35, 15)
        Me.Label_Descendfuel.Text = "0"
        Me.Label_Descendfuel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Cruisefuel
        '
        Me.Label_Cruisefuel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Cruisefuel.Location = New System.Drawing.Point(100, 74)
        Me.Label_Cruisefuel.Size = New System.Drawing.Size(35, 15)
        Me.Label_Cruisefuel.Text = "0"
        Me.Label_Cruisefuel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Climbfuel
        '
        Me.Label_Climbfuel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Climbfuel.Location = New System.Drawing.Point(100, 60)
        Me.Label_Climbfuel.Size = New System.Drawing.Size(35, 15)
        Me.Label_Climbfuel.Text = "0"
        Me.Label_Climbfuel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Taxifuel
        '
        Me.Label_Taxifuel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Taxifuel.Location = New System.Drawing.Point(100, 46)
        Me.Label_Taxifuel.Size = New System.Drawing.Size(35, 15)
        Me.Label_Taxifuel.Text = "0"
        Me.Label_Taxifuel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(1, 4)
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.Text = "Alternate:"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(1, 134)
        Me.Label20.Size = New System.Drawing.Size(90, 15)
        Me.Label20.Text = "+Holding:"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(1, 120)
        Me.Label18.Size = New System.Drawing.Size(90, 15)
        Me.Label18.Text = "+Alter. Airport:"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(1, 88)
        Me.Label17.Size = New System.Drawing.Size(85, 15)
        Me.Label17.Text = "Descending:"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(1, 74)
        Me.Label16.Size = New System.Drawing.Size(85, 15)
        Me.Label16.Text = "Cruising:"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(1, 60)
        Me.Label15.Size = New System.Drawing.Size(85, 15)
        Me.Label15.Text = "Climbing:"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(1, 46)
        Me.Label14.Size = New System.Drawing.Size(85, 15)
        Me.Label14.Text = "Taxiing:"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(1, 165)
        Me.Label19.Size = New System.Drawing.Size(104, 15)
        Me.Label19.Text = "MINIMUM FILL:"
        '
        'Label_Holding
        '
        Me.Label_Holding.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Holding.Location = New System.Drawing.Point(100, 134)
        Me.Label_Holding.Size = New System.Drawing.Size(35, 15)
        Me.Label_Holding.Text = "0"
        Me.Label_Holding.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Alternatefuel
        '
        Me.Label_Alternatefuel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Alternatefuel.Location = New System.Drawing.Point(100, 120)
        Me.Label_Alternatefuel.Size = New System.Drawing.Size(35, 15)
        Me.Label_Alternatefuel.Text = "0"
        Me.Label_Alternatefuel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Cruisefuel_Remark
        '
        Me.Label_Cruisefuel_Remark.Location = New System.Drawing.Point(137, 74)
        Me.Label_Cruisefuel_Remark.Size = New System.Drawing.Size(103, 15)
        '
        'Label_Fuel_LineWhite
        '
        Me.Label_Fuel_LineWhite.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Fuel_LineWhite.Location = New System.Drawing.Point(-5, 224)
        Me.Label_Fuel_LineWhite.Size = New System.Drawing.Size(250, 20)
        '
        'TrackBar_Fuel
        '
        Me.TrackBar_Fuel.LargeChange = 10
        Me.TrackBar_Fuel.Location = New System.Drawing.Point(1, 196)
        Me.TrackBar_Fuel.Maximum = 0
        Me.TrackBar_Fuel.Size = New System.Drawing.Size(238, 45)
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(1, 180)
        Me.Label13.Size = New System.Drawing.Size(57, 15)
        Me.Label13.Text = "Tank-Fill:"
        '
        'TabPage_WeightBalance
        '
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WB_NoRoute)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightBalance_AircraftCallsign)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightBalance_Line3)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightBalance_Line2)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightBalance_Line1)
        Me.TabPage_WeightBalance.Controls.Add(Me.TextBox_Moment5_Weight)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment5_Arm)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment5_Weight_Max)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment5_Weight_Min)
        Me.TabPage_WeightBalance.Controls.Add(Me.TextBox_Moment4_Weight)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment4_Arm)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment4_Weight_Max)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment4_Weight_Min)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightSum_Start)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label21)
        Me.TabPage_WeightBalance.Controls.Add(Me.TextBox_Moment3_Weight)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment3_Arm)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment3_Weight_Max)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment3_Weight_Min)
        Me.TabPage_WeightBalance.Controls.Add(Me.TextBox_Moment2_Weight)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment2_Arm)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment2_Weight_Max)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment2_Weight_Min)
        Me.TabPage_WeightBalance.Controls.Add(Me.TextBox_Moment1_Weight)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment1_Arm)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentTank_Arm)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment1_Weight_Max)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentTank_Weight_Max)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment1_Weight_Min)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentTank_Weight_Min)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentEmpty_Arm)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentEmpty_Weight_Max)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentEmpty_Weight_Min)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentTank_Weight)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentEmpty_Weight)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_ArmUnit)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label25)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label24)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label23)
        Me.TabPage_WeightBalance.Controls.Add(Me.Button_ShowChart)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label22)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightSum_Landing)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentSum_Start)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightUnit)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label27)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label28)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentSum_Landing)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightBalance_Line4)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label26)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightUnit2)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_WeightUnit3)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment5_ShownName)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment4_ShownName)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment3_ShownName)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment2_ShownName)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_Moment1_ShownName)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentTank_ShownName)
        Me.TabPage_WeightBalance.Controls.Add(Me.Label_MomentEmpty_ShownName)
        Me.TabPage_WeightBalance.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_WeightBalance.Size = New System.Drawing.Size(241, 244)
        Me.TabPage_WeightBalance.Text = "WeightBalance"
        '
        'Label_WB_NoRoute
        '
        Me.Label_WB_NoRoute.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_WB_NoRoute.ForeColor = System.Drawing.Color.Firebrick
        Me.Label_WB_NoRoute.Location = New System.Drawing.Point(1, 201)
        Me.Label_WB_NoRoute.Size = New System.Drawing.Size(240, 15)
        Me.Label_WB_NoRoute.Text = "LANDING:           Calculate fuel first!"
        '
        'Label_WeightBalance_AircraftCallsign
        '
        Me.Label_WeightBalance_AircraftCallsign.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_WeightBalance_AircraftCallsign.ForeColor = System.Drawing.Color.Black
        Me.Label_WeightBalance_AircraftCallsign.Location = New System.Drawing.Point(1, 4)
        Me.Label_WeightBalance_AircraftCallsign.Size = New System.Drawing.Size(75, 16)
        Me.Label_WeightBalance_AircraftCallsign.Text = "No Aircraft!"
        '
        'Label_WeightBalance_Line3
        '
        Me.Label_WeightBalance_Line3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WeightBalance_Line3.Location = New System.Drawing.Point(193, 2)
        Me.Label_WeightBalance_Line3.Size = New System.Drawing.Size(1, 175)
        '
        'Label_WeightBalance_Line2
        '
        Me.Label_WeightBalance_Line2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WeightBalance_Line2.Location = New System.Drawing.Point(0, 35)
        Me.Label_WeightBalance_Line2.Size = New System.Drawing.Size(250, 1)
        Me.Label_WeightBalance_Line2.Text = "-"
        '
        'Label_WeightBalance_Line1
        '
        Me.Label_WeightBalance_Line1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WeightBalance_Line1.Location = New System.Drawing.Point(0, 177)
        Me.Label_WeightBalance_Line1.Size = New System.Drawing.Size(250, 1)
        '
        'TextBox_Moment5_Weight
        '
        Me.TextBox_Moment5_Weight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox_Moment5_Weight.Location = New System.Drawing.Point(85, 150)
        Me.TextBox_Moment5_Weight.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Moment5_Weight.Text = "0"
        '
        'Label_Moment5_Arm
        '
        Me.Label_Moment5_Arm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment5_Arm.Location = New System.Drawing.Point(195, 152)
        Me.Label_Moment5_Arm.Size = New System.Drawing.Size(40, 15)
        Me.Label_Moment5_Arm.Text = "0"
        Me.Label_Moment5_Arm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment5_Weight_Max
        '
        Me.Label_Moment5_Weight_Max.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment5_Weight_Max.Location = New System.Drawing.Point(157, 152)
        Me.Label_Moment5_Weight_Max.Size = New System.Drawing.Size(33, 15)
        Me.Label_Moment5_Weight_Max.Text = "0"
        Me.Label_Moment5_Weight_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment5_Weight_Min
        '
        Me.Label_Moment5_Weight_Min.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment5_Weight_Min.Location = New System.Drawing.Point(132, 152)
        Me.Label_Moment5_Weight_Min.Size = New System.Drawing.Size(25, 15)
        Me.Label_Moment5_Weight_Min.Text = "0"
        Me.Label_Moment5_Weight_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Moment4_Weight
        '
        Me.TextBox_Moment4_Weight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox_Moment4_Weight.Location = New System.Drawing.Point(85, 131)
        Me.TextBox_Moment4_Weight.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Moment4_Weight.Text = "0"
        '
        'Label_Moment4_Arm
        '
        Me.Label_Moment4_Arm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment4_Arm.Location = New System.Drawing.Point(195, 133)
        Me.Label_Moment4_Arm.Size = New System.Drawing.Size(40, 15)
        Me.Label_Moment4_Arm.Text = "0"
        Me.Label_Moment4_Arm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment4_Weight_Max
        '
        Me.Label_Moment4_Weight_Max.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment4_Weight_Max.Location = New System.Drawing.Point(157, 133)
        Me.Label_Moment4_Weight_Max.Size = New System.Drawing.Size(33, 15)
        Me.Label_Moment4_Weight_Max.Text = "0"
        Me.Label_Moment4_Weight_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment4_Weight_Min
        '
        Me.Label_Moment4_Weight_Min.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment4_Weight_Min.Location = New System.Drawing.Point(132, 133)
        Me.Label_Moment4_Weight_Min.Size = New System.Drawing.Size(25, 15)
        Me.Label_Moment4_Weight_Min.Text = "0"
        Me.Label_Moment4_Weight_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_WeightSum_Start
        '
        Me.Label_WeightSum_Start.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_WeightSum_Start.Location = New System.Drawing.Point(85, 181)
        Me.Label_WeightSum_Start.Size = New System.Drawing.Size(35, 15)
        Me.Label_WeightSum_Start.Text = "0"
        Me.Label_WeightSum_Start.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(1, 181)
        Me.Label21.Size = New System.Drawing.Size(75, 15)
        Me.Label21.Text = "STARTING:"
        '
        'TextBox_Moment3_Weight
        '
        Me.TextBox_Moment3_Weight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox_Moment3_Weight.Location = New System.Drawing.Point(85, 112)
        Me.TextBox_Moment3_Weight.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Moment3_Weight.Text = "0"
        '
        'Label_Moment3_Arm
        '
        Me.Label_Moment3_Arm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment3_Arm.Location = New System.Drawing.Point(195, 114)
        Me.Label_Moment3_Arm.Size = New System.Drawing.Size(40, 15)
        Me.Label_Moment3_Arm.Text = "0"
        Me.Label_Moment3_Arm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment3_Weight_Max
        '
        Me.Label_Moment3_Weight_Max.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment3_Weight_Max.Location = New System.Drawing.Point(157, 114)
        Me.Label_Moment3_Weight_Max.Size = New System.Drawing.Size(33, 15)
        Me.Label_Moment3_Weight_Max.Text = "0"
        Me.Label_Moment3_Weight_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment3_Weight_Min
        '
        Me.Label_Moment3_Weight_Min.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment3_Weight_Min.Location = New System.Drawing.Point(132, 114)
        Me.Label_Moment3_Weight_Min.Size = New System.Drawing.Size(25, 15)
        Me.Label_Moment3_Weight_Min.Text = "0"
        Me.Label_Moment3_Weight_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Moment2_Weight
        '
        Me.TextBox_Moment2_Weight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox_Moment2_Weight.Location = New System.Drawing.Point(85, 93)
        Me.TextBox_Moment2_Weight.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Moment2_Weight.Text = "0"
        '
        'Label_Moment2_Arm
        '
        Me.Label_Moment2_Arm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment2_Arm.Location = New System.Drawing.Point(195, 95)
        Me.Label_Moment2_Arm.Size = New System.Drawing.Size(40, 15)
        Me.Label_Moment2_Arm.Text = "0"
        Me.Label_Moment2_Arm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment2_Weight_Max
        '
        Me.Label_Moment2_Weight_Max.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment2_Weight_Max.Location = New System.Drawing.Point(157, 95)
        Me.Label_Moment2_Weight_Max.Size = New System.Drawing.Size(33, 15)
        Me.Label_Moment2_Weight_Max.Text = "0"
        Me.Label_Moment2_Weight_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment2_Weight_Min
        '
        Me.Label_Moment2_Weight_Min.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment2_Weight_Min.Location = New System.Drawing.Point(132, 95)
        Me.Label_Moment2_Weight_Min.Size = New System.Drawing.Size(25, 15)
        Me.Label_Moment2_Weight_Min.Text = "0"
        Me.Label_Moment2_Weight_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Moment1_Weight
        '
        Me.TextBox_Moment1_Weight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox_Moment1_Weight.Location = New System.Drawing.Point(85, 74)
        Me.TextBox_Moment1_Weight.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Moment1_Weight.Text = "0"
        '
        'Label_Moment1_Arm
        '
        Me.Label_Moment1_Arm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment1_Arm.Location = New System.Drawing.Point(195, 76)
        Me.Label_Moment1_Arm.Size = New System.Drawing.Size(40, 15)
        Me.Label_Moment1_Arm.Text = "0"
        Me.Label_Moment1_Arm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentTank_Arm
        '
        Me.Label_MomentTank_Arm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentTank_Arm.Location = New System.Drawing.Point(195, 56)
        Me.Label_MomentTank_Arm.Size = New System.Drawing.Size(40, 15)
        Me.Label_MomentTank_Arm.Text = "0"
        Me.Label_MomentTank_Arm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment1_Weight_Max
        '
        Me.Label_Moment1_Weight_Max.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment1_Weight_Max.Location = New System.Drawing.Point(157, 76)
        Me.Label_Moment1_Weight_Max.Size = New System.Drawing.Size(33, 15)
        Me.Label_Moment1_Weight_Max.Text = "0"
        Me.Label_Moment1_Weight_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentTank_Weight_Max
        '
        Me.Label_MomentTank_Weight_Max.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentTank_Weight_Max.Location = New System.Drawing.Point(157, 56)
        Me.Label_MomentTank_Weight_Max.Size = New System.Drawing.Size(33, 15)
        Me.Label_MomentTank_Weight_Max.Text = "0"
        Me.Label_MomentTank_Weight_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Moment1_Weight_Min
        '
        Me.Label_Moment1_Weight_Min.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Moment1_Weight_Min.Location = New System.Drawing.Point(132, 76)
        Me.Label_Moment1_Weight_Min.Size = New System.Drawing.Size(25, 15)
        Me.Label_Moment1_Weight_Min.Text = "0"
        Me.Label_Moment1_Weight_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentTank_Weight_Min
        '
        Me.Label_MomentTank_Weight_Min.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentTank_Weight_Min.Location = New System.Drawing.Point(132, 56)
        Me.Label_MomentTank_Weight_Min.Size = New System.Drawing.Size(25, 15)
        Me.Label_MomentTank_Weight_Min.Text = "0"
        Me.Label_MomentTank_Weight_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentEmpty_Arm
        '
        Me.Label_MomentEmpty_Arm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentEmpty_Arm.Location = New System.Drawing.Point(195, 38)
        Me.Label_MomentEmpty_Arm.Size = New System.Drawing.Size(40, 15)
        Me.Label_MomentEmpty_Arm.Text = "0"
        Me.Label_MomentEmpty_Arm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentEmpty_Weight_Max
        '
        Me.Label_MomentEmpty_Weight_Max.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentEmpty_Weight_Max.Location = New System.Drawing.Point(157, 38)
        Me.Label_MomentEmpty_Weight_Max.Size = New System.Drawing.Size(33, 15)
        Me.Label_MomentEmpty_Weight_Max.Text = "0"
        Me.Label_MomentEmpty_Weight_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentEmpty_Weight_Min
        '
        Me.Label_MomentEmpty_Weight_Min.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentEmpty_Weight_Min.Location = New System.Drawing.Point(132, 38)
        Me.Label_MomentEmpty_Weight_Min.Size = New System.Drawing.Size(25, 15)
        Me.Label_MomentEmpty_Weight_Min.Text = "0"
        Me.Label_MomentEmpty_Weight_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentTank_Weight
        '
        Me.Label_MomentTank_Weight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentTank_Weight.Location = New System.Drawing.Point(85, 56)
        Me.Label_MomentTank_Weight.Size = New System.Drawing.Size(35, 15)
        Me.Label_MomentTank_Weight.Text = "0"
        Me.Label_MomentTank_Weight.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentEmpty_Weight
        '
        Me.Label_MomentEmpty_Weight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_MomentEmpty_Weight.Location = New System.Drawing.Point(85, 38)
        Me.Label_MomentEmpty_Weight.Size = New System.Drawing.Size(35, 15)
        Me.Label_MomentEmpty_Weight.Text = "0"
        Me.Label_MomentEmpty_Weight.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_ArmUnit
        '
        Me.Label_ArmUnit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_ArmUnit.Location = New System.Drawing.Point(195, 20)
        Me.Label_ArmUnit.Size = New System.Drawing.Size(40, 15)
        Me.Label_ArmUnit.Text = "n/a"
        Me.Label_ArmUnit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.Location = New System.Drawing.Point(160, 4)
        Me.Label25.Size = New System.Drawing.Size(30, 15)
        Me.Label25.Text = "max"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.Location = New System.Drawing.Point(135, 4)
        Me.Label24.Size = New System.Drawing.Size(30, 15)
        Me.Label24.Text = "min"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(195, 4)
        Me.Label23.Size = New System.Drawing.Size(40, 15)
        Me.Label23.Text = "ARM"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button_ShowChart
        '
        Me.Button_ShowChart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_ShowChart.Location = New System.Drawing.Point(1, 225)
        Me.Button_ShowChart.Size = New System.Drawing.Size(238, 20)
        Me.Button_ShowChart.Text = "Show Chart"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(85, 4)
        Me.Label22.Size = New System.Drawing.Size(55, 15)
        Me.Label22.Text = "WEIGHT"
        '
        'Label_WeightSum_Landing
        '
        Me.Label_WeightSum_Landing.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_WeightSum_Landing.Location = New System.Drawing.Point(85, 201)
        Me.Label_WeightSum_Landing.Size = New System.Drawing.Size(35, 15)
        Me.Label_WeightSum_Landing.Text = "0"
        Me.Label_WeightSum_Landing.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_MomentSum_Start
        '
        Me.Label_MomentSum_Start.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_MomentSum_Start.Location = New System.Drawing.Point(195, 181)
        Me.Label_MomentSum_Start.Size = New System.Drawing.Size(40, 15)
        Me.Label_MomentSum_Start.Text = "0"
        Me.Label_MomentSum_Start.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_WeightUnit
        '
        Me.Label_WeightUnit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WeightUnit.Location = New System.Drawing.Point(115, 20)
        Me.Label_WeightUnit.Size = New System.Drawing.Size(45, 15)
        Me.Label_WeightUnit.Text = "n/a"
        Me.Label_WeightUnit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(138, 181)
        Me.Label27.Size = New System.Drawing.Size(55, 15)
        Me.Label27.Text = "Moment:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.Location = New System.Drawing.Point(138, 201)
        Me.Label28.Size = New System.Drawing.Size(55, 15)
        Me.Label28.Text = "Moment:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_MomentSum_Landing
        '
        Me.Label_MomentSum_Landing.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_MomentSum_Landing.Location = New System.Drawing.Point(195, 201)
        Me.Label_MomentSum_Landing.Size = New System.Drawing.Size(40, 15)
        Me.Label_MomentSum_Landing.Text = "0"
        Me.Label_MomentSum_Landing.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_WeightBalance_Line4
        '
        Me.Label_WeightBalance_Line4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WeightBalance_Line4.Location = New System.Drawing.Point(80, 2)
        Me.Label_WeightBalance_Line4.Size = New System.Drawing.Size(1, 175)
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.Firebrick
        Me.Label26.Location = New System.Drawing.Point(1, 201)
        Me.Label26.Size = New System.Drawing.Size(70, 15)
        Me.Label26.Text = "LANDING:"
        '
        'Label_WeightUnit2
        '
        Me.Label_WeightUnit2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WeightUnit2.Location = New System.Drawing.Point(120, 181)
        Me.Label_WeightUnit2.Size = New System.Drawing.Size(25, 15)
        '
        'Label_WeightUnit3
        '
        Me.Label_WeightUnit3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WeightUnit3.Location = New System.Drawing.Point(120, 201)
        Me.Label_WeightUnit3.Size = New System.Drawing.Size(25, 15)
        '
        'Label_Moment5_ShownName
        '
        Me.Label_Moment5_ShownName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Moment5_ShownName.Location = New System.Drawing.Point(1, 152)
        Me.Label_Moment5_ShownName.Size = New System.Drawing.Size(80, 15)
        Me.Label_Moment5_ShownName.Text = "-"
        '
        'Label_Moment4_ShownName
        '
        Me.Label_Moment4_ShownName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Moment4_ShownName.Location = New System.Drawing.Point(1, 133)
        Me.Label_Moment4_ShownName.Size = New System.Drawing.Size(80, 15)
        Me.Label_Moment4_ShownName.Text = "-"
        '
        'Label_Moment3_ShownName
        '
        Me.Label_Moment3_ShownName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Moment3_ShownName.Location = New System.Drawing.Point(1, 114)
        Me.Label_Moment3_ShownName.Size = New System.Drawing.Size(80, 15)
        Me.Label_Moment3_ShownName.Text = "-"
        '
        'Label_Moment2_ShownName
        '
        Me.Label_Moment2_ShownName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Moment2_ShownName.Location = New System.Drawing.Point(1, 95)
        Me.Label_Moment2_ShownName.Size = New System.Drawing.Size(80, 15)
        Me.Label_Moment2_ShownName.Text = "-"
        '
        'Label_Moment1_ShownName
        '
        Me.Label_Moment1_ShownName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Moment1_ShownName.Location = New System.Drawing.Point(1, 76)
        Me.Label_Moment1_ShownName.Size = New System.Drawing.Size(80, 15)
        Me.Label_Moment1_ShownName.Text = "-"
        '
        'Label_MomentTank_ShownName
        '
        Me.Label_MomentTank_ShownName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_MomentTank_ShownName.Location = New System.Drawing.Point(1, 56)
        Me.Label_MomentTank_ShownName.Size = New System.Drawing.Size(80, 15)
        Me.Label_MomentTank_ShownName.Text = "-"
        '
        'Label_MomentEmpty_ShownName
        '
        Me.Label_MomentEmpty_ShownName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_MomentEmpty_ShownName.Location = New System.Drawing.Point(1, 38)
        Me.Label_MomentEmpty_ShownName.Size = New System.Drawing.Size(80, 15)
        Me.Label_MomentEmpty_ShownName.Text = "-"
        '
        'TabPage_Starting
        '
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Line2)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Line1)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_AirportName)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Spare_TakeOffDistance)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Spare_TakeOffGroundRollDistance)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Necessary_TakeOffDistance)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Necessary_TakeOffGroundRollDistance)
        Me.TabPage_Starting.Controls.Add(Me.Label56)
        Me.TabPage_Starting.Controls.Add(Me.Label53)
        Me.TabPage_Starting.Controls.Add(Me.RadioButton_Starting_Interferenced_PowderSnow)
        Me.TabPage_Starting.Controls.Add(Me.RadioButton_Starting_Interferenced_Slop)
        Me.TabPage_Starting.Controls.Add(Me.CheckBox_Starting_Interferenced)
        Me.TabPage_Starting.Controls.Add(Me.CheckBox_Starting_Gras_Softened)
        Me.TabPage_Starting.Controls.Add(Me.CheckBox_Starting_Gras_Wet)
        Me.TabPage_Starting.Controls.Add(Me.CheckBox_Starting_Gras)
        Me.TabPage_Starting.Controls.Add(Me.Label42)
        Me.TabPage_Starting.Controls.Add(Me.Label41)
        Me.TabPage_Starting.Controls.Add(Me.TextBox_Starting_QNH)
        Me.TabPage_Starting.Controls.Add(Me.Label38)
        Me.TabPage_Starting.Controls.Add(Me.TextBox_Starting_Temp)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Performance_Distances_TakeOffDistance)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Performance_Distances_TakeOffGroundRollDistance)
        Me.TabPage_Starting.Controls.Add(Me.Label47)
        Me.TabPage_Starting.Controls.Add(Me.Label52)
        Me.TabPage_Starting.Controls.Add(Me.Label39)
        Me.TabPage_Starting.Controls.Add(Me.Label44)
        Me.TabPage_Starting.Controls.Add(Me.CheckBox_Starting_Gras_High)
        Me.TabPage_Starting.Controls.Add(Me.TextBox_Starting_Available_TakeOffGroundRollDistance)
        Me.TabPage_Starting.Controls.Add(Me.TextBox_Starting_Available_TakeOffDistance)
        Me.TabPage_Starting.Controls.Add(Me.Label43)
        Me.TabPage_Starting.Controls.Add(Me.Label29)
        Me.TabPage_Starting.Controls.Add(Me.RadioButton_Starting_Interferenced_Snow)
        Me.TabPage_Starting.Controls.Add(Me.Label40)
        Me.TabPage_Starting.Controls.Add(Me.TextBox_Starting_Slope)
        Me.TabPage_Starting.Controls.Add(Me.Label46)
        Me.TabPage_Starting.Controls.Add(Me.CheckBox_Starting_Gras_Damaged)
        Me.TabPage_Starting.Controls.Add(Me.TextBox_Starting_Elevation)
        Me.TabPage_Starting.Controls.Add(Me.Label32)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Units_RunwayDistances)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Units_Altitude1)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Units_Altitude2)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_Units_Altitude3)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_PressureAlt)
        Me.TabPage_Starting.Controls.Add(Me.Label_Starting_DensityAlt)
        Me.TabPage_Starting.Controls.Add(Me.Label31)
        Me.TabPage_Starting.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_Starting.Size = New System.Drawing.Size(241, 244)
        Me.TabPage_Starting.Text = "Starting"
        '
        'Label_Starting_Line2
        '
        Me.Label_Starting_Line2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Starting_Line2.Location = New System.Drawing.Point(0, 153)
        Me.Label_Starting_Line2.Size = New System.Drawing.Size(250, 1)
        '
        'Label_Starting_Line1
        '
        Me.Label_Starting_Line1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Starting_Line1.Location = New System.Drawing.Point(0, 65)
        Me.Label_Starting_Line1.Size = New System.Drawing.Size(250, 1)
        '
        'Label_Starting_AirportName
        '
        Me.Label_Starting_AirportName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_AirportName.ForeColor = System.Drawing.Color.Blue
        Me.Label_Starting_AirportName.Location = New System.Drawing.Point(1, 4)
        Me.Label_Starting_AirportName.Size = New System.Drawing.Size(105, 16)
        Me.Label_Starting_AirportName.Text = "Start-Airport"
        '
        'Label_Starting_Spare_TakeOffDistance
        '
        Me.Label_Starting_Spare_TakeOffDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Spare_TakeOffDistance.Location = New System.Drawing.Point(123, 226)
        Me.Label_Starting_Spare_TakeOffDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Starting_Spare_TakeOffDistance.Text = "0"
        Me.Label_Starting_Spare_TakeOffDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Starting_Spare_TakeOffGroundRollDistance
        '
        Me.Label_Starting_Spare_TakeOffGroundRollDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Spare_TakeOffGroundRollDistance.Location = New System.Drawing.Point(189, 226)
        Me.Label_Starting_Spare_TakeOffGroundRollDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Starting_Spare_TakeOffGroundRollDistance.Text = "0"
        Me.Label_Starting_Spare_TakeOffGroundRollDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Starting_Necessary_TakeOffDistance
        '
        Me.Label_Starting_Necessary_TakeOffDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Necessary_TakeOffDistance.Location = New System.Drawing.Point(123, 190)
        Me.Label_Starting_Necessary_TakeOffDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Starting_Necessary_TakeOffDistance.Text = "0"
        Me.Label_Starting_Necessary_TakeOffDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Starting_Necessary_TakeOffGroundRollDistance
        '
        Me.Label_Starting_Necessary_TakeOffGroundRollDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Necessary_TakeOffGroundRollDistance.Location = New System.Drawing.Point(190, 190)
        Me.Label_Starting_Necessary_TakeOffGroundRollDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Starting_Necessary_TakeOffGroundRollDistance.Text = "0"
        Me.Label_Starting_Necessary_TakeOffGroundRollDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label56.Location = New System.Drawing.Point(1, 226)
        Me.Label56.Size = New System.Drawing.Size(105, 15)
        Me.Label56.Text = "Spare distances:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label53.Location = New System.Drawing.Point(1, 190)
        Me.Label53.Size = New System.Drawing.Size(105, 15)
        Me.Label53.Text = "NECESSARY:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RadioButton_Starting_Interferenced_PowderSnow
        '
        Me.RadioButton_Starting_Interferenced_PowderSnow.Enabled = False
        Me.RadioButton_Starting_Interferenced_PowderSnow.Location = New System.Drawing.Point(107, 115)
        Me.RadioButton_Starting_Interferenced_PowderSnow.Size = New System.Drawing.Size(120, 15)
        Me.RadioButton_Starting_Interferenced_PowderSnow.Text = "Powdersnow < 8cm"
        '
        'RadioButton_Starting_Interferenced_Slop
        '
        Me.RadioButton_Starting_Interferenced_Slop.Enabled = False
        Me.RadioButton_Starting_Interferenced_Slop.Location = New System.Drawing.Point(107, 85)
        Me.RadioButton_Starting_Interferenced_Slop.Size = New System.Drawing.Size(120, 15)
        Me.RadioButton_Starting_Interferenced_Slop.Text = "Slop; Snow-slobber"
        '
        'CheckBox_Starting_Interferenced
        '
        Me.CheckBox_Starting_Interferenced.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBox_Starting_Interferenced.Location = New System.Drawing.Point(92, 66)
        Me.CheckBox_Starting_Interferenced.Size = New System.Drawing.Size(148, 20)
        Me.CheckBox_Starting_Interferenced.Text = "Interferenced runway"
        '
        'CheckBox_Starting_Gras_Softened
        '
        Me.CheckBox_Starting_Gras_Softened.Enabled = False
        Me.CheckBox_Starting_Gras_Softened.Location = New System.Drawing.Point(14, 100)
        Me.CheckBox_Starting_Gras_Softened.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox_Starting_Gras_Softened.Text = "Softened"
        '
        'CheckBox_Starting_Gras_Wet
        '
        Me.CheckBox_Starting_Gras_Wet.Enabled = False
        Me.CheckBox_Starting_Gras_Wet.Location = New System.Drawing.Point(14, 84)
        Me.CheckBox_Starting_Gras_Wet.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Starting_Gras_Wet.Text = "Wet gras"
        '
        'CheckBox_Starting_Gras
        '
        Me.CheckBox_Starting_Gras.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBox_Starting_Gras.Location = New System.Drawing.Point(1, 66)
        Me.CheckBox_Starting_Gras.Size = New System.Drawing.Size(55, 20)
        Me.CheckBox_Starting_Gras.Text = "Gras"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label42.Location = New System.Drawing.Point(1, 172)
        Me.Label42.Size = New System.Drawing.Size(105, 15)
        Me.Label42.Text = "Aircraft-Standard:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label41.Location = New System.Drawing.Point(-2, 45)
        Me.Label41.Size = New System.Drawing.Size(40, 20)
        Me.Label41.Text = "Temp.:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Starting_QNH
        '
        Me.TextBox_Starting_QNH.Location = New System.Drawing.Point(38, 22)
        Me.TextBox_Starting_QNH.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Starting_QNH.Text = "1013"
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label38.Location = New System.Drawing.Point(-2, 25)
        Me.Label38.Size = New System.Drawing.Size(40, 20)
        Me.Label38.Text = "QNH:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Starting_Temp
        '
        Me.TextBox_Starting_Temp.Location = New System.Drawing.Point(38, 42)
        Me.TextBox_Starting_Temp.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Starting_Temp.Text = "15"
        '
        'Label_Starting_Performance_Distances_TakeOffDistance
        '
        Me.Label_Starting_Performance_Distances_TakeOffDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Performance_Distances_TakeOffDistance.Location = New System.Drawing.Point(123, 172)
        Me.Label_Starting_Performance_Distances_TakeOffDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Starting_Performance_Distances_TakeOffDistance.Text = "-"
        Me.Label_Starting_Performance_Distances_TakeOffDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Starting_Performance_Distances_TakeOffGroundRollDistance
        '
        Me.Label_Starting_Performance_Distances_TakeOffGroundRollDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_Performance_Distances_TakeOffGroundRollDistance.Location = New System.Drawing.Point(190, 172)
        Me.Label_Starting_Performance_Distances_TakeOffGroundRollDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Starting_Performance_Distances_TakeOffGroundRollDistance.Text = "-"
        Me.Label_Starting_Performance_Distances_TakeOffGroundRollDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label47.Location = New System.Drawing.Point(74, 45)
        Me.Label47.Size = New System.Drawing.Size(25, 20)
        Me.Label47.Text = "°C"
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label52.Location = New System.Drawing.Point(74, 25)
        Me.Label52.Size = New System.Drawing.Size(25, 15)
        Me.Label52.Text = "hPa"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label39.Location = New System.Drawing.Point(97, 26)
        Me.Label39.Size = New System.Drawing.Size(80, 17)
        Me.Label39.Text = "Pressure-Alt.:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.Location = New System.Drawing.Point(97, 46)
        Me.Label44.Size = New System.Drawing.Size(80, 17)
        Me.Label44.Text = "Density-Alt.:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CheckBox_Starting_Gras_High
        '
        Me.CheckBox_Starting_Gras_High.Enabled = False
        Me.CheckBox_Starting_Gras_High.Location = New System.Drawing.Point(14, 134)
        Me.CheckBox_Starting_Gras_High.Size = New System.Drawing.Size(72, 15)
        Me.CheckBox_Starting_Gras_High.Text = "High gras"
        '
        'TextBox_Starting_Available_TakeOffGroundRollDistance
        '
        Me.TextBox_Starting_Available_TakeOffGroundRollDistance.Location = New System.Drawing.Point(189, 205)
        Me.TextBox_Starting_Available_TakeOffGroundRollDistance.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Starting_Available_TakeOffGroundRollDistance.Text = "?"
        '
        'TextBox_Starting_Available_TakeOffDistance
        '
        Me.TextBox_Starting_Available_TakeOffDistance.Location = New System.Drawing.Point(123, 205)
        Me.TextBox_Starting_Available_TakeOffDistance.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Starting_Available_TakeOffDistance.Text = "?"
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label43.Location = New System.Drawing.Point(1, 208)
        Me.Label43.Size = New System.Drawing.Size(105, 15)
        Me.Label43.Text = "Available (AIP):"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.Location = New System.Drawing.Point(114, 7)
        Me.Label29.Size = New System.Drawing.Size(65, 17)
        Me.Label29.Text = "Elevation:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RadioButton_Starting_Interferenced_Snow
        '
        Me.RadioButton_Starting_Interferenced_Snow.Enabled = False
        Me.RadioButton_Starting_Interferenced_Snow.Location = New System.Drawing.Point(107, 100)
        Me.RadioButton_Starting_Interferenced_Snow.Size = New System.Drawing.Size(120, 15)
        Me.RadioButton_Starting_Interferenced_Snow.Text = "Wet snow < 5cm"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label40.Location = New System.Drawing.Point(89, 135)
        Me.Label40.Size = New System.Drawing.Size(40, 20)
        Me.Label40.Text = "Slope:"
        '
        'TextBox_Starting_Slope
        '
        Me.TextBox_Starting_Slope.Location = New System.Drawing.Point(129, 131)
        Me.TextBox_Starting_Slope.Size = New System.Drawing.Size(30, 20)
        Me.TextBox_Starting_Slope.Text = "0"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(159, 134)
        Me.Label46.Size = New System.Drawing.Size(20, 15)
        Me.Label46.Text = "%"
        '
        'CheckBox_Starting_Gras_Damaged
        '
        Me.CheckBox_Starting_Gras_Damaged.Enabled = False
        Me.CheckBox_Starting_Gras_Damaged.Location = New System.Drawing.Point(14, 116)
        Me.CheckBox_Starting_Gras_Damaged.Size = New System.Drawing.Size(76, 18)
        Me.CheckBox_Starting_Gras_Damaged.Text = "Damaged"
        '
        'TextBox_Starting_Elevation
        '
        Me.TextBox_Starting_Elevation.Location = New System.Drawing.Point(180, 3)
        Me.TextBox_Starting_Elevation.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Starting_Elevation.Text = "0"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label32.Location = New System.Drawing.Point(165, 155)
        Me.Label32.Size = New System.Drawing.Size(70, 15)
        Me.Label32.Text = "GroundRoll"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Starting_Units_RunwayDistances
        '
        Me.Label_Starting_Units_RunwayDistances.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Starting_Units_RunwayDistances.Location = New System.Drawing.Point(35, 155)
        Me.Label_Starting_Units_RunwayDistances.Size = New System.Drawing.Size(70, 15)
        Me.Label_Starting_Units_RunwayDistances.Text = "(Units: n/a)"
        Me.Label_Starting_Units_RunwayDistances.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Starting_Units_Altitude1
        '
        Me.Label_Starting_Units_Altitude1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Starting_Units_Altitude1.Location = New System.Drawing.Point(219, 7)
        Me.Label_Starting_Units_Altitude1.Size = New System.Drawing.Size(20, 17)
        Me.Label_Starting_Units_Altitude1.Text = "n/a"
        '
        'Label_Starting_Units_Altitude2
        '
        Me.Label_Starting_Units_Altitude2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Starting_Units_Altitude2.Location = New System.Drawing.Point(219, 26)
        Me.Label_Starting_Units_Altitude2.Size = New System.Drawing.Size(20, 17)
        Me.Label_Starting_Units_Altitude2.Text = "n/a"
        '
        'Label_Starting_Units_Altitude3
        '
        Me.Label_Starting_Units_Altitude3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Starting_Units_Altitude3.Location = New System.Drawing.Point(219, 46)
        Me.Label_Starting_Units_Altitude3.Size = New System.Drawing.Size(20, 17)
        Me.Label_Starting_Units_Altitude3.Text = "n/a"
        '
        'Label_Starting_PressureAlt
        '
        Me.Label_Starting_PressureAlt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Starting_PressureAlt.Location = New System.Drawing.Point(175, 26)
        Me.Label_Starting_PressureAlt.Size = New System.Drawing.Size(40, 17)
        Me.Label_Starting_PressureAlt.Text = "0"
        Me.Label_Starting_PressureAlt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Starting_DensityAlt
        '
        Me.Label_Starting_DensityAlt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Starting_DensityAlt.Location = New System.Drawing.Point(175, 46)
        Me.Label_Starting_DensityAlt.Size = New System.Drawing.Size(40, 17)
        Me.Label_Starting_DensityAlt.Text = "0"
        Me.Label_Starting_DensityAlt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label31.Location = New System.Drawing.Point(115, 155)
        Me.Label31.Size = New System.Drawing.Size(50, 15)
        Me.Label31.Text = "Starting"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage_Landing
        '
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Line2)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Line1)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_AirportName)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Spare_LandingDistance)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Spare_LandingGroundRollDistance)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Necessary_LandingDistance)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Necessary_LandingGroundRollDistance)
        Me.TabPage_Landing.Controls.Add(Me.Label48)
        Me.TabPage_Landing.Controls.Add(Me.Label49)
        Me.TabPage_Landing.Controls.Add(Me.RadioButton_Landing_Interferenced_PowderSnow)
        Me.TabPage_Landing.Controls.Add(Me.RadioButton_Landing_Interferenced_Slop)
        Me.TabPage_Landing.Controls.Add(Me.CheckBox_Landing_Interferenced)
        Me.TabPage_Landing.Controls.Add(Me.CheckBox_Landing_Gras_Softened)
        Me.TabPage_Landing.Controls.Add(Me.CheckBox_Landing_Gras_Wet)
        Me.TabPage_Landing.Controls.Add(Me.CheckBox_Landing_Gras)
        Me.TabPage_Landing.Controls.Add(Me.Label50)
        Me.TabPage_Landing.Controls.Add(Me.Label51)
        Me.TabPage_Landing.Controls.Add(Me.TextBox_Landing_QNH)
        Me.TabPage_Landing.Controls.Add(Me.Label54)
        Me.TabPage_Landing.Controls.Add(Me.TextBox_Landing_Temp)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Performance_Distances_LandingDistance)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Performance_Distances_LandingGroundRollDistance)
        Me.TabPage_Landing.Controls.Add(Me.Label58)
        Me.TabPage_Landing.Controls.Add(Me.Label59)
        Me.TabPage_Landing.Controls.Add(Me.Label60)
        Me.TabPage_Landing.Controls.Add(Me.Label61)
        Me.TabPage_Landing.Controls.Add(Me.CheckBox_Landing_Gras_High)
        Me.TabPage_Landing.Controls.Add(Me.TextBox_Landing_Available_LandingGroundRollDistance)
        Me.TabPage_Landing.Controls.Add(Me.TextBox_Landing_Available_LandingDistance)
        Me.TabPage_Landing.Controls.Add(Me.Label62)
        Me.TabPage_Landing.Controls.Add(Me.Label63)
        Me.TabPage_Landing.Controls.Add(Me.RadioButton_Landing_Interferenced_Snow)
        Me.TabPage_Landing.Controls.Add(Me.Label64)
        Me.TabPage_Landing.Controls.Add(Me.TextBox_Landing_Slope)
        Me.TabPage_Landing.Controls.Add(Me.Label65)
        Me.TabPage_Landing.Controls.Add(Me.CheckBox_Landing_Gras_Damaged)
        Me.TabPage_Landing.Controls.Add(Me.TextBox_Landing_Elevation)
        Me.TabPage_Landing.Controls.Add(Me.Label66)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Units_RunwayDistances)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Units_Altitude1)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Units_Altitude2)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_Units_Altitude3)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_PressureAlt)
        Me.TabPage_Landing.Controls.Add(Me.Label_Landing_DensityAlt)
        Me.TabPage_Landing.Controls.Add(Me.Label73)
        Me.TabPage_Landing.Location = New System.Drawing.Point(4, 4)
        Me.TabPage_Landing.Size = New System.Drawing.Size(241, 244)
        Me.TabPage_Landing.Text = "Landing"
        '
        'Label_Landing_Line2
        '
        Me.Label_Landing_Line2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Landing_Line2.Location = New System.Drawing.Point(0, 153)
        Me.Label_Landing_Line2.Size = New System.Drawing.Size(250, 1)
        '
        'Label_Landing_Line1
        '
        Me.Label_Landing_Line1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Landing_Line1.Location = New System.Drawing.Point(0, 65)
        Me.Label_Landing_Line1.Size = New System.Drawing.Size(250, 1)
        '
        'Label_Landing_AirportName
        '
        Me.Label_Landing_AirportName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_AirportName.ForeColor = System.Drawing.Color.Firebrick
        Me.Label_Landing_AirportName.Location = New System.Drawing.Point(1, 4)
        Me.Label_Landing_AirportName.Size = New System.Drawing.Size(105, 16)
        Me.Label_Landing_AirportName.Text = "Landing-Airport"
        '
        'Label_Landing_Spare_LandingDistance
        '
        Me.Label_Landing_Spare_LandingDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Spare_LandingDistance.Location = New System.Drawing.Point(123, 226)
        Me.Label_Landing_Spare_LandingDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Landing_Spare_LandingDistance.Text = "0"
        Me.Label_Landing_Spare_LandingDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Landing_Spare_LandingGroundRollDistance
        '
        Me.Label_Landing_Spare_LandingGroundRollDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Spare_LandingGroundRollDistance.Location = New System.Drawing.Point(189, 226)
        Me.Label_Landing_Spare_LandingGroundRollDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Landing_Spare_LandingGroundRollDistance.Text = "0"
        Me.Label_Landing_Spare_LandingGroundRollDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Landing_Necessary_LandingDistance
        '
        Me.Label_Landing_Necessary_LandingDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Necessary_LandingDistance.Location = New System.Drawing.Point(123, 190)
        Me.Label_Landing_Necessary_LandingDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Landing_Necessary_LandingDistance.Text = "0"
        Me.Label_Landing_Necessary_LandingDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Landing_Necessary_LandingGroundRollDistance
        '
        Me.Label_Landing_Necessary_LandingGroundRollDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Necessary_LandingGroundRollDistance.Location = New System.Drawing.Point(190, 190)
        Me.Label_Landing_Necessary_LandingGroundRollDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Landing_Necessary_LandingGroundRollDistance.Text = "0"
        Me.Label_Landing_Necessary_LandingGroundRollDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label48.Location = New System.Drawing.Point(1, 226)
        Me.Label48.Size = New System.Drawing.Size(105, 15)
        Me.Label48.Text = "Spare distances:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label49.Location = New System.Drawing.Point(1, 190)
        Me.Label49.Size = New System.Drawing.Size(105, 15)
        Me.Label49.Text = "NECESSARY:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RadioButton_Landing_Interferenced_PowderSnow
        '
        Me.RadioButton_Landing_Interferenced_PowderSnow.Enabled = False
        Me.RadioButton_Landing_Interferenced_PowderSnow.Location = New System.Drawing.Point(107, 115)
        Me.RadioButton_Landing_Interferenced_PowderSnow.Size = New System.Drawing.Size(120, 15)
        Me.RadioButton_Landing_Interferenced_PowderSnow.Text = "Powdersnow < 8cm"
        '
        'RadioButton_Landing_Interferenced_Slop
        '
        Me.RadioButton_Landing_Interferenced_Slop.Enabled = False
        Me.RadioButton_Landing_Interferenced_Slop.Location = New System.Drawing.Point(107, 85)
        Me.RadioButton_Landing_Interferenced_Slop.Size = New System.Drawing.Size(120, 15)
        Me.RadioButton_Landing_Interferenced_Slop.Text = "Slop; Snow-slobber"
        '
        'CheckBox_Landing_Interferenced
        '
        Me.CheckBox_Landing_Interferenced.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBox_Landing_Interferenced.Location = New System.Drawing.Point(92, 66)
        Me.CheckBox_Landing_Interferenced.Size = New System.Drawing.Size(155, 20)
        Me.CheckBox_Landing_Interferenced.Text = "Interferenced runway"
        '
        'CheckBox_Landing_Gras_Softened
        '
        Me.CheckBox_Landing_Gras_Softened.Enabled = False
        Me.CheckBox_Landing_Gras_Softened.Location = New System.Drawing.Point(14, 100)
        Me.CheckBox_Landing_Gras_Softened.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox_Landing_Gras_Softened.Text = "Softened"
        '
        'CheckBox_Landing_Gras_Wet
        '
        Me.CheckBox_Landing_Gras_Wet.Enabled = False
        Me.CheckBox_Landing_Gras_Wet.Location = New System.Drawing.Point(14, 84)
        Me.CheckBox_Landing_Gras_Wet.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_Landing_Gras_Wet.Text = "Wet gras"
        '
        'CheckBox_Landing_Gras
        '
        Me.CheckBox_Landing_Gras.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBox_Landing_Gras.Location = New System.Drawing.Point(1, 66)
        Me.CheckBox_Landing_Gras.Size = New System.Drawing.Size(55, 20)
        Me.CheckBox_Landing_Gras.Text = "Gras"
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label50.Location = New System.Drawing.Point(1, 172)
        Me.Label50.Size = New System.Drawing.Size(105, 15)
        Me.Label50.Text = "Aircraft-Standard:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label51.Location = New System.Drawing.Point(-2, 45)
        Me.Label51.Size = New System.Drawing.Size(40, 20)
        Me.Label51.Text = "Temp.:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Landing_QNH
        '
        Me.TextBox_Landing_QNH.Location = New System.Drawing.Point(38, 22)
        Me.TextBox_Landing_QNH.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Landing_QNH.Text = "1013"
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label54.Location = New System.Drawing.Point(-2, 25)
        Me.Label54.Size = New System.Drawing.Size(40, 20)
        Me.Label54.Text = "QNH:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_Landing_Temp
        '
        Me.TextBox_Landing_Temp.Location = New System.Drawing.Point(38, 42)
        Me.TextBox_Landing_Temp.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Landing_Temp.Text = "15"
        '
        'Label_Landing_Performance_Distances_LandingDistance
        '
        Me.Label_Landing_Performance_Distances_LandingDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Performance_Distances_LandingDistance.Location = New System.Drawing.Point(123, 172)
        Me.Label_Landing_Performance_Distances_LandingDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Landing_Performance_Distances_LandingDistance.Text = "-"
        Me.Label_Landing_Performance_Distances_LandingDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Landing_Performance_Distances_LandingGroundRollDistance
        '
        Me.Label_Landing_Performance_Distances_LandingGroundRollDistance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_Performance_Distances_LandingGroundRollDistance.Location = New System.Drawing.Point(190, 172)
        Me.Label_Landing_Performance_Distances_LandingGroundRollDistance.Size = New System.Drawing.Size(35, 15)
        Me.Label_Landing_Performance_Distances_LandingGroundRollDistance.Text = "-"
        Me.Label_Landing_Performance_Distances_LandingGroundRollDistance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label58.Location = New System.Drawing.Point(74, 45)
        Me.Label58.Size = New System.Drawing.Size(25, 20)
        Me.Label58.Text = "°C"
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label59.Location = New System.Drawing.Point(74, 25)
        Me.Label59.Size = New System.Drawing.Size(25, 15)
        Me.Label59.Text = "hPa"
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label60.Location = New System.Drawing.Point(97, 26)
        Me.Label60.Size = New System.Drawing.Size(80, 17)
        Me.Label60.Text = "Pressure-Alt.:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label61.Location = New System.Drawing.Point(97, 46)
        Me.Label61.Size = New System.Drawing.Size(80, 17)
        Me.Label61.Text = "Density-Alt.:"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CheckBox_Landing_Gras_High
        '
        Me.CheckBox_Landing_Gras_High.Enabled = False
        Me.CheckBox_Landing_Gras_High.Location = New System.Drawing.Point(14, 134)
        Me.CheckBox_Landing_Gras_High.Size = New System.Drawing.Size(72, 15)
        Me.CheckBox_Landing_Gras_High.Text = "High gras"
        '
        'TextBox_Landing_Available_LandingGroundRollDistance
        '
        Me.TextBox_Landing_Available_LandingGroundRollDistance.Location = New System.Drawing.Point(189, 205)
        Me.TextBox_Landing_Available_LandingGroundRollDistance.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Landing_Available_LandingGroundRollDistance.Text = "?"
        '
        'TextBox_Landing_Available_LandingDistance
        '
        Me.TextBox_Landing_Available_LandingDistance.Location = New System.Drawing.Point(123, 205)
        Me.TextBox_Landing_Available_LandingDistance.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Landing_Available_LandingDistance.Text = "?"
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label62.Location = New System.Drawing.Point(1, 208)
        Me.Label62.Size = New System.Drawing.Size(105, 15)
        Me.Label62.Text = "Available (AIP):"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label63
        '
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label63.Location = New System.Drawing.Point(114, 7)
        Me.Label63.Size = New System.Drawing.Size(65, 17)
        Me.Label63.Text = "Elevation:"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RadioButton_Landing_Interferenced_Snow
        '
        Me.RadioButton_Landing_Interferenced_Snow.Enabled = False
        Me.RadioButton_Landing_Interferenced_Snow.Location = New System.Drawing.Point(107, 100)
        Me.RadioButton_Landing_Interferenced_Snow.Size = New System.Drawing.Size(120, 15)
        Me.RadioButton_Landing_Interferenced_Snow.Text = "Wet snow < 5cm"
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label64.Location = New System.Drawing.Point(89, 135)
        Me.Label64.Size = New System.Drawing.Size(40, 20)
        Me.Label64.Text = "Slope:"
        '
        'TextBox_Landing_Slope
        '
        Me.TextBox_Landing_Slope.Location = New System.Drawing.Point(129, 131)
        Me.TextBox_Landing_Slope.Size = New System.Drawing.Size(30, 20)
        Me.TextBox_Landing_Slope.Text = "0"
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(159, 134)
        Me.Label65.Size = New System.Drawing.Size(20, 15)
        Me.Label65.Text = "%"
        '
        'CheckBox_Landing_Gras_Damaged
        '
        Me.CheckBox_Landing_Gras_Damaged.Enabled = False
        Me.CheckBox_Landing_Gras_Damaged.Location = New System.Drawing.Point(14, 116)
        Me.CheckBox_Landing_Gras_Damaged.Size = New System.Drawing.Size(76, 18)
        Me.CheckBox_Landing_Gras_Damaged.Text = "Damaged"
        '
        'TextBox_Landing_Elevation
        '
        Me.TextBox_Landing_Elevation.Location = New System.Drawing.Point(180, 3)
        Me.TextBox_Landing_Elevation.Size = New System.Drawing.Size(35, 20)
        Me.TextBox_Landing_Elevation.Text = "0"
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label66.Location = New System.Drawing.Point(165, 155)
        Me.Label66.Size = New System.Drawing.Size(70, 15)
        Me.Label66.Text = "GroundRoll"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Landing_Units_RunwayDistances
        '
        Me.Label_Landing_Units_RunwayDistances.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Landing_Units_RunwayDistances.Location = New System.Drawing.Point(35, 155)
        Me.Label_Landing_Units_RunwayDistances.Size = New System.Drawing.Size(70, 15)
        Me.Label_Landing_Units_RunwayDistances.Text = "(Units: n/a)"
        Me.Label_Landing_Units_RunwayDistances.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Landing_Units_Altitude1
        '
        Me.Label_Landing_Units_Altitude1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Landing_Units_Altitude1.Location = New System.Drawing.Point(219, 7)
        Me.Label_Landing_Units_Altitude1.Size = New System.Drawing.Size(20, 17)
        Me.Label_Landing_Units_Altitude1.Text = "n/a"
        '
        'Label_Landing_Units_Altitude2
        '
        Me.Label_Landing_Units_Altitude2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Landing_Units_Altitude2.Location = New System.Drawing.Point(219, 26)
        Me.Label_Landing_Units_Altitude2.Size = New System.Drawing.Size(20, 17)
        Me.Label_Landing_Units_Altitude2.Text = "n/a"
        '
        'Label_Landing_Units_Altitude3
        '
        Me.Label_Landing_Units_Altitude3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Landing_Units_Altitude3.Location = New System.Drawing.Point(219, 46)
        Me.Label_Landing_Units_Altitude3.Size = New System.Drawing.Size(20, 17)
        Me.Label_Landing_Units_Altitude3.Text = "n/a"
        '
        'Label_Landing_PressureAlt
        '
        Me.Label_Landing_PressureAlt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Landing_PressureAlt.Location = New System.Drawing.Point(175, 26)
        Me.Label_Landing_PressureAlt.Size = New System.Drawing.Size(40, 17)
        Me.Label_Landing_PressureAlt.Text = "0"
        Me.Label_Landing_PressureAlt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Landing_DensityAlt
        '
        Me.Label_Landing_DensityAlt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Landing_DensityAlt.Location = New System.Drawing.Point(175, 46)
        Me.Label_Landing_DensityAlt.Size = New System.Drawing.Size(40, 17)
        Me.Label_Landing_DensityAlt.Text = "0"
        Me.Label_Landing_DensityAlt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label73.Location = New System.Drawing.Point(115, 155)
        Me.Label73.Size = New System.Drawing.Size(50, 15)
        Me.Label73.Text = "Landing"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MainForm
        '
        Me.Menu = Me.MainMenu
        Me.ClientSize = New System.Drawing.Size(249, 273)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl_Main)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "GAviator"

    End Sub

#End Region

End Class
