' Sets up the main flight-planning form and handles its start, shutdown and route loading. The
' constructor puts the seven tab pages in order, builds a device culture and a US-style culture
' with "." decimals for parsing files, seeds the combo boxes and applies the shared colour scheme.
' MainForm_Load then shows the splash dialog, loads the default aircraft, waypoint and route files
' named in AppSettings, and runs the starting and landing calculations. LoadRouteFile parses a
' route file into a DataTable bound to DataGridRoute and hands it to InitializeRoute, which resets
' the computed columns, the fuel tab and the weight and balance. OnClosing compares the loaded
' file names with the stored defaults and offers to save the changed ones.
#Region " Option statements "

Option Explicit On

#End Region

#Region " Imports statements "

Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports GAviator.GeoFunctions

Imports System.IO
Imports System.Text
Imports System.Drawing.Imaging

#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Variables "


    'Weight and Balance preset constraints
    Public WeightBalance_Moments_EmptyAircraft(5) As String
    ''' <summary>
    ''' In VB the number in parentheses is the upper bound, so this array and the one above each
    ''' hold six entries, indices 0 to 5.
    ''' </summary>
    Public WeightBalance_Moments_Tank(5) As String
    Public WeightBalance_Moments_NumberOfInputMoments As Integer = 0

    ''' <summary>
    ''' Total fuel amount; InitializeRoute sets it back to 0 whenever a route is reset, before
    ''' weight and balance is recalculated.
    ''' </summary>
    Public FuelComplete As Double = 0


#End Region

#Region " Initial Methods "


    ''' <summary>
    ''' Any exception during setup resets the cursor and shows the full exception text, and the
    ''' constructor still returns normally. On success the wait cursor set here stays until
    ''' MainForm_Load sets it back to default at its end.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.

        Try

            Cursor.Current = Cursors.WaitCursor

            'Required by Designer
            Me.InitializeComponent()

            ' SetChildIndex on the tab control's Controls collection sets the tab order: Aircraft
            ' first and Landing last. The TabPages(0) to TabPages(6) colour lines below rely on
            ' there being exactly these seven pages; a missing index would throw and land in the
            ' Catch.
            Me.TabControl_Main.Controls.SetChildIndex(Me.TabPage_Aircraft, 0)
            Me.TabControl_Main.Controls.SetChildIndex(Me.TabPage_Waypoints, 1)
            Me.TabControl_Main.Controls.SetChildIndex(Me.TabPage_Route, 2)
            Me.TabControl_Main.Controls.SetChildIndex(Me.TabPage_Fuel, 3)
            Me.TabControl_Main.Controls.SetChildIndex(Me.TabPage_WeightBalance, 4)
            Me.TabControl_Main.Controls.SetChildIndex(Me.TabPage_Starting, 5)
            Me.TabControl_Main.Controls.SetChildIndex(Me.TabPage_Landing, 6)

            ' define culture info because of decimal representation
            cultureInfoDevice = CType(System.Globalization.CultureInfo.CurrentUICulture.Clone(), System.Globalization.CultureInfo)
            ' Clone gives a writable copy, so the separators can be overwritten without touching
            ' the shared culture object. Forcing "." as decimal separator lets file values such as
            ' "47.5" parse as 47.5 even on a device whose own separator is ",".
            cultureInfoUS = CType(localAssembly.GetName.CultureInfo.Clone(), System.Globalization.CultureInfo) ': en-US 
            cultureInfoUS.NumberFormat.NumberDecimalSeparator = "."
            cultureInfoUS.NumberFormat.NumberGroupSeparator = ","


            ' Selects the first entry so the start-time switch never starts without a selection.
            Me.ComboBox_SetStartTimeSwitch.SelectedIndex = 0

            ' Placeholder entry until a route is calculated; InitializeRoute puts the same
            ' placeholder back after every route reset.
            Me.ComboBox_AlternateAirport.Items.Clear()
            Me.ComboBox_AlternateAirport.Items.Add("Route not calculated yet!")
            Me.ComboBox_AlternateAirport.SelectedIndex = 0

            ' Uses the device's number decimal separator, so this shows "0.0" or "0,0" depending
            ' on device settings.
            Me.TextBox_Starting_Slope.Text = CStr(0) & cultureInfoDevice.NumberFormat.NumberDecimalSeparator & CStr(0)
            Me.TextBox_Landing_Slope.Text = CStr(0) & cultureInfoDevice.NumberFormat.NumberDecimalSeparator & CStr(0)


            'Set backcolor for the marker lines
            Me.Label_WeightBalance_Line1.BackColor = ColorElements_MarkerLinesBack
            Me.Label_WeightBalance_Line2.BackColor = ColorElements_MarkerLinesBack
            Me.Label_WeightBalance_Line3.BackColor = ColorElements_MarkerLinesBack
            Me.Label_WeightBalance_Line4.BackColor = ColorElements_MarkerLinesBack

            Me.Label_Aircraft_Line1.BackColor = ColorElements_MarkerLinesBack

            Me.Label_Fuel_Line1.BackColor = ColorElements_MarkerLinesBack
            Me.Label_Fuel_Line2.BackColor = ColorElements_MarkerLinesBack
            Me.Label_Starting_Line1.BackColor = ColorElements_MarkerLinesBack
            Me.Label_Starting_Line2.BackColor = ColorElements_MarkerLinesBack
            Me.Label_Landing_Line1.BackColor = ColorElements_MarkerLinesBack
            Me.Label_Landing_Line2.BackColor = ColorElements_MarkerLinesBack
            Me.Label_Fuel_LineWhite.BackColor = ColorElements_TextNormalBack

            'Set backcolor
            Me.BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.TabPages(0).BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.TabPages(1).BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.TabPages(2).BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.TabPages(3).BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.TabPages(4).BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.TabPages(5).BackColor = ColorElements_TextNormalBack
            Me.TabControl_Main.TabPages(6).BackColor = ColorElements_TextNormalBack

            'Set backcolor for action buttons/comboboxes
            Me.Button_LoadAircraft.BackColor = ColorElements_ActionButtonsBack
            Me.Button_OpenWaypointFile.BackColor = ColorElements_ActionButtonsBack
            Me.ComboBox_OrderBy.BackColor = ColorElements_ActionButtonsBack
            Me.Button_WaypointFormatChange.BackColor = ColorElements_ActionButtonsBack

            ' Selection colours equal the normal colours, so a selected cell in the waypoint grid
            ' looks the same as an unselected one.
            DataGridWaypoint.BackColor = ColorElements_TextNormalBack
            DataGridWaypoint.SelectionBackColor = ColorElements_TextNormalBack
            DataGridWaypoint.SelectionForeColor = Color.Black
            DataGridWaypoint.HeaderBackColor = ColorElements_TextNormalBack
            DataGridWaypoint.HeaderForeColor = Color.Black
            DataGridWaypoint.GridLineColor = ColorElements_MarkerLinesBack

            Me.Button_GetPositionFromOzi.BackColor = ColorElements_ActionButtonsBack
            Me.TextBox_ActPos_Lat.BackColor = ColorElements_InputFieldsBack
            Me.TextBox_ActPos_Long.BackColor = ColorElements_InputFieldsBack
            Me.Button_SortNextWaypoints.BackColor = ColorElements_ActionButtonsBack

            Me.Button_OpenRouteFile.BackColor = ColorElements_ActionButtonsBack
            Me.Button_CalculateRoute.BackColor = ColorElements_ActionButtonsBack
            Me.Button_RouteFormatChange.BackColor = ColorElements_ActionButtonsBack

            DataGridRoute.BackColor = ColorElements_TextNormalBack
            DataGridRoute.SelectionBackColor = ColorElements_TextNormalBack
            DataGridRoute.SelectionForeColor = Color.Black
            DataGridRoute.HeaderBackColor = ColorElements_TextNormalBack
            DataGridRoute.HeaderForeColor = Color.Black
            DataGridRoute.GridLineColor = ColorElements_MarkerLinesBack

            Me.Button_SetValues.BackColor = ColorElements_ActionButtonsBack
            Me.ComboBox_ValuesForLegs.BackColor = ColorElements_ActionButtonsBack
            Me.TextBox_ALTELEV.BackColor = ColorElements_InputFieldsBack
            Me.TextBox_WD.BackColor = ColorElements_InputFieldsBack
            Me.TextBox_WV.BackColor = ColorElements_InputFieldsBack
            Me.ComboBox_Powersettings.BackColor = ColorElements_ActionButtonsBack
            Me.Button_SetStartTime.BackColor = ColorElements_ActionButtonsBack
            Me.ComboBox_SetStartTimeSwitch.BackColor = ColorElements_ActionButtonsBack
            Me.TextBox_StartTime.BackColor = ColorElements_InputFieldsBack
            Me.Button_SaveRoute.BackColor = ColorElements_ActionButtonsBack
            Me.Button_RouteChart.BackColor = ColorElements_ActionButtonsBack
            Me.ComboBox_AlternateAirport.BackColor = ColorElements_ActionButtonsBack

            Me.Button_CalculateFuel.BackColor = ColorElements_ActionButtonsBack
            Me.Button_Fuel_FuelSummary_Use.BackColor = ColorElements_ActionButtonsBack
            Me.Button_Fuel_FuelSummary_Organize.BackColor = ColorElements_ActionButtonsBack
            Me.Button_ShowChart.BackColor = ColorElements_ActionButtonsBack

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())
        End Try


    End Sub 'New

#End Region

    ''' <summary>
    ''' Created together with the form; ShowDialog in MainForm_Load is modal, so default data is
    ''' only loaded after the splash form closes.
    ''' </summary>
    Dim splashScreen As New SplashScreenForm

    ''' <summary>
    ''' Order matters here: splash, then default files, then the starting and landing calculations,
    ''' which therefore run on the state the loaded files leave behind.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Force initial Cursor Update
        Try

            Cursor.Current = Cursors.WaitCursor
            splashScreen.ShowDialog()

            LoadDefaultData()
            CalculateStarting()
            CalculateLanding()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())
        End Try

    End Sub 'MainForm_Load


    ''' <summary>
    ''' Reads the folders and default file names from AppSettings, then loads aircraft, waypoint and
    ''' route in that order. Aircraft comes before route because LoadRouteFile fills each row's TAS
    ''' from the selected power setting and writes "?" when nothing is selected. An empty default
    ''' name skips that file. A missing file shows a warning and opens the settings dialog, then the
    ''' loader is still called with the default name as it stands after the dialog. LoadRouteFile
    ''' checks existence again and stops with its own message if the file is still absent.
    ''' </summary>
    Private Sub LoadDefaultData()

        Try

            Cursor.Current = Cursors.WaitCursor

            Dim appSettings As New AppSettings

            OziFolder = appSettings.GetSetting("OziFolder")
            AircraftFolder = appSettings.GetSetting("AircraftFolder")
            WaypointFolder = appSettings.GetSetting("WaypointFolder")
            RouteFolder = appSettings.GetSetting("RouteFolder")

            DefaultAircraftFileName = appSettings.GetSetting("DefaultAircraftFileName")
            DefaultWaypointFileName = appSettings.GetSetting("DefaultWaypointFileName")
            DefaultRouteFileName = appSettings.GetSetting("DefaultRouteFileName")

            'Load default data
            If Not (DefaultAircraftFileName = "") Then
                If Not (System.IO.File.Exists(DefaultAircraftFileName)) Then
                    MsgBox("Default Aircraft-File " & vbNewLine & DefaultAircraftFileName & vbNewLine & " does not exist! Please check your configurations!")
                    ' ShowDialog does not dispose the form when it closes, so each settings dialog
                    ' is disposed explicitly after it returns.
                    Dim frmAppSettings As New AppSettingsForm
                    frmAppSettings.ShowDialog()
                    frmAppSettings.Dispose()
                    LoadAircraftFile(DefaultAircraftFileName)
                Else
                    LoadAircraftFile(DefaultAircraftFileName)
                End If
            End If

            If Not (DefaultWaypointFileName = "") Then
                If Not (System.IO.File.Exists(DefaultWaypointFileName)) Then
                    MsgBox("Default Waypoint-File " & vbNewLine & DefaultWaypointFileName & vbNewLine & " does not exist! Please check your configurations!")
                    Dim frmAppSettings As New AppSettingsForm
                    frmAppSettings.ShowDialog()
                    frmAppSettings.Dispose()
                    LoadWaypointFile(DefaultWaypointFileName)
                Else
                    LoadWaypointFile(DefaultWaypointFileName)
                End If
            End If

            If Not (DefaultRouteFileName = "") Then
                If Not (System.IO.File.Exists(DefaultRouteFileName)) Then
                    MsgBox("Default Route-File " & vbNewLine & DefaultRouteFileName & vbNewLine & " does not exist! Please check your configurations!")
                    Dim frmAppSettings As New AppSettingsForm
                    frmAppSettings.ShowDialog()
                    frmAppSettings.Dispose()
                    LoadRouteFile(DefaultRouteFileName)
                Else
                    LoadRouteFile(DefaultRouteFileName)
                End If
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())
        End Try

    End Sub 'LoadDefaultData

    ''' <summary>
    ''' The close is never cancelled here; this only decides whether the default file names in
    ''' AppSettings are updated for the next start.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        Try

            Dim msgBoxReturnValue As Integer

            ' VB string "=" treats Nothing as equal to "", so with no files loaded and no defaults
            ' configured, all three comparisons are True and the form closes without a prompt.
            If ActualRouteFileName = DefaultRouteFileName And ActualWaypointFileName = DefaultWaypointFileName And ActualAircraftFileName = DefaultAircraftFileName Then
                Return
            End If

            ' Only Yes writes settings. The Default fields in memory are not changed here; the new
            ' names take effect when LoadDefaultData reads them at the next start.
            msgBoxReturnValue = MsgBox("Save actual loaded Aircraft-, Route- and Wayppoint-Files as default?", MsgBoxStyle.YesNo)
            If msgBoxReturnValue = MsgBoxResult.Yes Then
                Dim appSettings As New AppSettings

                'Only save files that are not already calculated.
                'Don't save the same file again
                If Not (ActualRouteFileName = Nothing) Then
                    If Not (ActualRouteFileName = DefaultRouteFileName) Then
                        appSettings.SaveSetting("DefaultRouteFileName", ActualRouteFileName)
                    End If
                End If

                If Not (ActualWaypointFileName = Nothing) Then
                    If Not (ActualWaypointFileName = DefaultWaypointFileName) Then
                        appSettings.SaveSetting("DefaultWaypointFileName", ActualWaypointFileName)
                    End If
                End If

                If Not (ActualAircraftFileName = Nothing) Then
                    If Not (ActualAircraftFileName = DefaultAircraftFileName) Then
                        appSettings.SaveSetting("DefaultAircraftFileName", ActualAircraftFileName)
                    End If
                End If
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())
        End Try

    End Sub 'OnClosing


#Region " File/Exit Menuitem "

    ''' <summary>
    ''' Me.Close raises OnClosing, so confirming here can be followed by the prompt to save the
    ''' loaded files as defaults.
    ''' </summary>
    Private Sub MenuItem_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Exit.Click
        Dim msgBoxReturnValue As Integer

        msgBoxReturnValue = MsgBox("Do you really want to exit?" & vbNewLine & "(Note: All manually entered values are lost!)", MsgBoxStyle.YesNo)
        If msgBoxReturnValue = MsgBoxResult.Yes Then
            Me.Close()
        End If

    End Sub 'MenuItem_Exit_Click

#End Region

    '******************************************************************************************************
    '                           ROUTE
    '******************************************************************************************************

#Region " Route Methods "

    ''' <summary>
    ''' Works in place on the DataTable bound to DataGridRoute. The default type "loadnewroute"
    ''' keeps each row's TAS; only "loadnewaircraft" also resets TAS to "-". With no table bound, it
    ''' shows a message but still resets the fuel tab, weight and balance and airport fields. With
    ''' fewer than two rows, it returns before any of that reset.
    ''' </summary>
    Private Sub InitializeRoute(Optional ByVal inititalizeType As String = "loadnewroute")

        'initializes routedatagrid - sets all elements back to default value 

        Dim objDataTableRoute As DataTable
        Dim i As Integer
        Dim routeSort As Double

        Try

            objDataTableRoute = DataGridRoute.DataSource

            If objDataTableRoute Is Nothing Then
                MsgBox("No Route loaded!")
            Else

                Try
                    Dim routeCountRows As Integer = objDataTableRoute.Rows.Count
                    If routeCountRows < 2 Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Route not valid!")
                        Exit Sub
                    End If
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MsgBox("Route not valid!")
                    Exit Sub
                End Try


                'routeSort shows, if a+10 is a normal waypoint or just a changed waypoint
                'f.ex. 106 would mark a changed waypoint between two other normal waypoints
                'these waypoints needs to be filtered out, because these were just added for special winddirection etc.
                'f.ex. if aircraft is in a mountain area with special wind directions at a certain altitude 
                '      you can add additional waypoints, until the mountains are over 

                For i = 0 To objDataTableRoute.Rows.Count - 1
                    ' IDs are multiples of 10 for normal waypoints. For example, ID 110 gives
                    ' 11.0, which has no fraction and is kept; ID 106 gives 10.6 and the row is
                    ' deleted. LoadRouteFile only creates multiples of 10, so a freshly loaded
                    ' route loses no rows here.
                    routeSort = Double.Parse(CStr(objDataTableRoute.Rows(i).Item("ID"))) / 10
                    If routeSort - Math.Floor(routeSort) = 0 Then
                        'This is a normal waypoint
                    Else
                        objDataTableRoute.Rows(i).Delete()
                    End If
                Next i
                ' Commits the deletions so the next loop sees only the kept rows. Reading a field
                ' of a row still in the Deleted state would throw.
                objDataTableRoute.AcceptChanges()


                ' The first row is the departure point with no incoming leg, so its computed
                ' columns get "*"; all later rows get "-" until the route is calculated. The first
                ' row's ETO is left alone, keeping the start time LoadRouteFile wrote there.
                For i = 0 To objDataTableRoute.Rows.Count - 1
                    '***************************************************************************************************************
                    'First line filled with values (asteriks)
                    If i = 0 Then

                        objDataTableRoute.Rows(i).Item("DIST_LEG") = "*"
                        objDataTableRoute.Rows(i).Item("DIST_SUM") = "*"
                        objDataTableRoute.Rows(i).Item("TAS") = "*"
                        objDataTableRoute.Rows(i).Item("TC") = "*"
                        objDataTableRoute.Rows(i).Item("WCA") = "*"
                        objDataTableRoute.Rows(i).Item("TH") = "*"
                        objDataTableRoute.Rows(i).Item("GS") = "*"
                        objDataTableRoute.Rows(i).Item("TIME_LEG") = "*"
                        'are lat/long, alt, wd, wv already in datagrid ...
                    Else
                        objDataTableRoute.Rows(i).Item("DIST_LEG") = "-"
                        objDataTableRoute.Rows(i).Item("DIST_SUM") = "-"
                        'TAS is only reset for a new aircraft, because it will be updated in case of powersetting change
                        objDataTableRoute.Rows(i).Item("TC") = "-"
                        objDataTableRoute.Rows(i).Item("WCA") = "-"
                        objDataTableRoute.Rows(i).Item("TH") = "-"
                        objDataTableRoute.Rows(i).Item("GS") = "-"
                        If inititalizeType = "loadnewaircraft" Then objDataTableRoute.Rows(i).Item("TAS") = "-"
                        objDataTableRoute.Rows(i).Item("TIME_LEG") = "-"
                        objDataTableRoute.Rows(i).Item("ETO") = "-"
                    End If
                Next i

            End If

            ComboBox_AlternateAirport.Items.Clear()
            ComboBox_AlternateAirport.Items.Add("Route not calculated yet!")
            ComboBox_AlternateAirport.SelectedIndex = 0

            'Set back the Fuel -Tab
            Label_Taxifuel.Text = "0"
            Label_Taxifuel_Remark.Text = ""
            Label_Climbfuel.Text = "0"
            Label_Climbfuel_Remark.Text = ""
            Label_Cruisefuel.Text = "0"
            Label_Cruisefuel_Remark.Text = ""
            Label_Descendfuel.Text = "0"
            Label_Descendfuel_Remark.Text = ""
            Label_Alternatefuel.Text = "0"
            Label_Alternatefuel_Remark.Text = ""
            Label_Holding.Text = "0"
            Label_Holding_Remark.Text = ""
            Label_FuelUsed.Text = "0"
            Label_FuelUsed_Remark.Text = ""
            Label_FuelComplete.Text = "0"
            Label_FuelComplete_Remark.Text = ""

            ' Must be zero before CalculateWB so weight and balance is not computed with the old
            ' fuel amount, and the trip fuel so the fuel summary does not add the old route's.
            FuelComplete = 0
            FuelUsed = 0

            CalculateWB()

            ' The reset grid holds no calculated values, so saving stays disabled here.
            Me.Button_SaveRoute.Enabled = False


            ' Start and landing elevation and airport name are reset to placeholders for every
            ' initialize type, including "loadnewaircraft".
            Me.TextBox_Starting_Elevation.Text = "0"
            Me.Label_Starting_AirportName.Text = "Start-Airport"
            Me.TextBox_Landing_Elevation.Text = "0"
            Me.Label_Landing_AirportName.Text = "Landing-Airport"
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())
        End Try
    End Sub 'InitializeRoute

    ''' <summary>
    ''' Only the first line of the file is skipped; after that, only lines starting with "W," become
    ''' rows. Field 1 holds Waypoint;Alt/Elev;WD;WV, and fields 2 and 3 hold latitude and longitude
    ''' in decimal degrees. A "W," line with fewer than four comma-separated fields throws an index
    ''' error, which the Catch handles by closing the reader. On any abort the grid and
    ''' ActualRouteFileName keep their previous values.
    ''' </summary>
    Private Sub LoadRouteFile(ByVal routeFileName As String)

        'Read Route-File

        Dim dr As DataRow
        Dim dtRoute As DataTable
        Dim back As String
        Dim i As Integer
        Dim tas As Integer
        ' Starts as Nothing so the Catch can tell whether the reader was opened before closing it.
        Dim objReader As StreamReader = Nothing

        Try

            Cursor.Current = Cursors.WaitCursor

            If Not (System.IO.File.Exists(routeFileName)) Then
                MsgBox("File " & vbNewLine & routeFileName & vbNewLine & " does not exist!")
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            ' InStr returns 0 when the text is absent, so the empty Then branch lets normal files
            ' through. Any path containing "-GAviator" is treated as an already calculated route
            ' and refused.
            If 0 = InStr(routeFileName, "-GAviator") Then
            Else
                MsgBox("File " & vbNewLine & routeFileName & vbNewLine & " is a already calculated route!" & vbNewLine & "-> Route will not be loaded!")
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            'Create new Datatable
            dtRoute = New DataTable("Route")
            dtRoute.Columns.Add("ID", GetType(Integer))
            dtRoute.Columns.Add("WP", GetType(String))
            dtRoute.Columns.Add("LAT", GetType(String))
            dtRoute.Columns.Add("LONG", GetType(String))
            dtRoute.Columns.Add("ALT_ELEV", GetType(String))
            dtRoute.Columns.Add("DIST_LEG", GetType(String))
            dtRoute.Columns.Add("DIST_SUM", GetType(String))
            dtRoute.Columns.Add("TAS", GetType(String))
            dtRoute.Columns.Add("WD", GetType(String))
            dtRoute.Columns.Add("WV", GetType(String))
            dtRoute.Columns.Add("TC", GetType(String))
            dtRoute.Columns.Add("WCA", GetType(String))
            dtRoute.Columns.Add("TH", GetType(String))
            dtRoute.Columns.Add("GS", GetType(String))
            dtRoute.Columns.Add("TIME_LEG", GetType(String))
            dtRoute.Columns.Add("ETO", GetType(String))

            'Read Route-file and load data into datagrid
            objReader = New StreamReader(routeFileName, System.Text.Encoding.Default)
            ' Starts at 1 so row IDs run 10, 20, 30 and so on, leaving the gaps InitializeRoute
            ' uses to tell inserted waypoints from normal ones.
            i = 1
            back = ""
            ' Index 0 means all legs, and each loaded waypoint appends one entry, so combo index k
            ' corresponds to route row k-1.
            ComboBox_ValuesForLegs.Items.Clear()
            ComboBox_ValuesForLegs.Items.Add("All Waypoints/Legs")
            ComboBox_ValuesForLegs.SelectedIndex = 0

            Dim strLine As String
            Dim strArray() As String
            Dim strLongParts() As Object
            ' Reads and discards the first line before the loop starts reading data lines.
            strLine = objReader.ReadLine()
            Do
                strLine = objReader.ReadLine()
                If Not (strLine Is Nothing) Then

                    If (strLine.StartsWith("W,")) Then

                        strArray = strLine.Split(",")
                        dr = dtRoute.NewRow
                        dr("ID") = (i * 10)

                        strLongParts = Split(Trim(strArray(1)), ";")
                        ' Missing trailing parts get defaults: wind direction "000" and wind
                        ' velocity "0". With only a name, the elevation comes from
                        ' FindWaypointElevation. More than four parts aborts the whole load with a
                        ' message and leaves the grid unchanged.
                        Select Case (strLongParts.Length)
                            Case 1
                                dr("WP") = strLongParts(0)
                                dr("ALT_ELEV") = Me.FindWaypointElevation(CType(strLongParts(0), String))
                                dr("WD") = "000"
                                dr("WV") = "0"
                            Case 2
                                dr("WP") = strLongParts(0)
                                dr("ALT_ELEV") = strLongParts(1)
                                dr("WD") = "000"
                                dr("WV") = "0"
                            Case 3
                                dr("WP") = strLongParts(0)
                                dr("ALT_ELEV") = strLongParts(1)
                                dr("WD") = strLongParts(2)
                                dr("WV") = "0"
                            Case 4
                                dr("WP") = strLongParts(0)
                                dr("ALT_ELEV") = strLongParts(1)
                                dr("WD") = strLongParts(2)
                                dr("WV") = strLongParts(3)
                            Case Else
                                MsgBox("Error in Route-File " & vbNewLine & routeFileName + vbNewLine & "Please check file!" & vbNewLine & " ; is Separator for the fields Waypoint, Alt/Elev, WD, WV!")
                                objReader.Close()
                                Cursor.Current = Cursors.Default
                                Exit Sub
                        End Select
                        ' Parsed with cultureInfoUS so "." is always the decimal separator,
                        ' whatever the device setting; the result is stored in the text form
                        ' ConvertGeoDecInGeoMin returns.
                        dr("LAT") = ConvertGeoDecInGeoMin(Double.Parse(Trim(strArray(2)), cultureInfoUS))
                        dr("LONG") = ConvertGeoDecInGeoMin(Double.Parse(Trim(strArray(3)), cultureInfoUS))
                        ' TAS comes from column 1 of the selected power-setting row, converted to
                        ' Integer; with no power setting selected the row shows "?".
                        If ComboBox_Powersettings.SelectedIndex = -1 Then
                            dr("TAS") = "?"
                        Else
                            tas = CInt(Me.Performance_PowerSettings(ComboBox_Powersettings.SelectedIndex, 1))
                            dr("TAS") = tas
                        End If

                        ' Only the first waypoint gets an ETO, taken from the start-time text box.
                        ' Later legs are listed as "current (previous->current)".
                        If i = 1 Then
                            dr("ETO") = Me.TextBox_StartTime.Text
                            ComboBox_ValuesForLegs.Items.Add(dr("WP"))
                        Else
                            ComboBox_ValuesForLegs.Items.Add(dr("WP") & " (" & back & dr("WP") & ")")
                        End If
                        ' Stores the whole trimmed field 1, parts included. For example, a row
                        ' "ALPHA;1200" followed by "BRAVO" produces the entry "BRAVO
                        ' (ALPHA;1200->BRAVO)".
                        back = Trim(strArray(1)) + "->"

                        dtRoute.Rows.Add(dr)

                        i = i + 1
                    End If
                End If
            Loop Until strLine Is Nothing
            objReader.Close()

            ' The button text and the grid format are set to "Max" together so they match before
            ' the new table is bound.
            Button_RouteFormatChange.Text = "Max"
            Formatting.FormatRouteGrid(DataGridRoute, "Route", "Max")
            DataGridRoute.DataSource = dtRoute
            ' Runs after binding because InitializeRoute reads the table from
            ' DataGridRoute.DataSource; it fills the "*" and "-" markers, keeps the TAS just set,
            ' and resets the fuel tab and weight and balance.
            InitializeRoute()
            ' Set only after a successful load; OnClosing compares this name with the stored
            ' default to decide whether to offer saving it.
            ActualRouteFileName = routeFileName
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Closes the reader on the failure path too, so a parse error part-way through does
            ' not leave the file open.
            If Not objReader Is Nothing Then objReader.Close()
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())
        End Try

    End Sub 'LoadRouteFile


#End Region

End Class
