' Declares the state of a Windows Forms main form built for Windows CE: the controls on its tab
' pages for route, waypoints, fuel, aircraft, weight and balance, take-off and landing; three
' native window and process functions; and the data loaded for an aircraft. No method is declared
' here. The fields only carry state that other members of the partial class read and write. Fields
' marked Shared hold one value for the whole application, such as folders, file names, cultures
' and some units, while the rest belong to each form instance. Array fields start as Nothing and
' their count fields start at zero, so code must fill both together before looping over them.
Imports System.Environment
Imports System.Math
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Globalization

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Declarations"
    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class bind to these controls through Handles
    ''' clauses. Assigning a new control to one of these fields moves those handlers to the new
    ''' object, and setting it to Nothing detaches them. Each field is Nothing until a control is
    ''' assigned, so touching one earlier throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents CheckBox_Starting_Gras_Softened As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Starting_Interferenced As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These two radio buttons are only mutually exclusive if they share a parent container. Moving
    ''' one into another panel lets both be checked at once, so any code that reads them as a choice
    ''' between two options would then see both.
    ''' </summary>
    Friend WithEvents RadioButton_Starting_Interferenced_Slop As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Starting_Interferenced_PowderSnow As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_Landing_Temp As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Landing_QNH As System.Windows.Forms.TextBox
    Friend WithEvents Label_Landing_Units_Altitude3 As System.Windows.Forms.Label
    Friend WithEvents Label_Landing_Units_Altitude2 As System.Windows.Forms.Label
    Friend WithEvents Label_Landing_Units_Altitude1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Landing_Elevation As System.Windows.Forms.TextBox
    Friend WithEvents Label_Landing_AirportName As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered labels carry no role in their names. Before renaming or removing one, search
    ''' the class for its references, because a Handles clause or a direct text assignment may
    ''' depend on it.
    ''' </summary>
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Landing As System.Windows.Forms.TabPage
    Friend WithEvents Label_Starting_Units_RunwayDistances As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Line2 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Line1 As System.Windows.Forms.Label
    Friend WithEvents Label_Fuel_Line1 As System.Windows.Forms.Label
    Friend WithEvents Label_WeightBalance_AircraftCallsign As System.Windows.Forms.Label
    Friend WithEvents Label_Aircraft_Line1 As System.Windows.Forms.Label
    Friend WithEvents Label_WeightBalance_Line4 As System.Windows.Forms.Label
    Friend WithEvents Label_WeightBalance_Line3 As System.Windows.Forms.Label
    Friend WithEvents Label_WeightBalance_Line2 As System.Windows.Forms.Label
    Friend WithEvents Label_WeightBalance_Line1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Available runway lengths are entered as free text. Any calculation must convert the text to
    ''' a number first and decide what to do when the box is empty or not numeric.
    ''' </summary>
    Friend WithEvents TextBox_Starting_Available_TakeOffGroundRollDistance As System.Windows.Forms.TextBox
    ''' <summary>
    ''' MenuItem entries only appear once they are added to the MainMenu field below, and that menu
    ''' only shows once it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents MenuItem_Help As System.Windows.Forms.MenuItem
    Friend WithEvents Label_Starting_Units_Altitude3 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Units_Altitude2 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Units_Altitude1 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_DensityAlt As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_PressureAlt As System.Windows.Forms.Label
    Friend WithEvents TextBox_Starting_Temp As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Starting_QNH As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Starting_Slope As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Starting_Available_TakeOffDistance As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Button_SetValues As System.Windows.Forms.Button
    Friend WithEvents Button_SetStartTime As System.Windows.Forms.Button
    ''' <summary>
    ''' A ComboBox reports no selection as SelectedIndex -1 and SelectedItem Nothing. Code reading
    ''' these combo boxes has to handle that state, for example before any aircraft or route has
    ''' been loaded.
    ''' </summary>
    Friend WithEvents ComboBox_ValuesForLegs As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_ActPos_Lat As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ActPos_Long As System.Windows.Forms.TextBox
    Friend WithEvents Button_SortNextWaypoints As System.Windows.Forms.Button
    Friend WithEvents Button_GetPositionFromOzi As System.Windows.Forms.Button
    Friend WithEvents MenuItem_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents Label_Starting_Necessary_TakeOffGroundRollDistance As System.Windows.Forms.Label
    Friend WithEvents Button_RouteFormatChange As System.Windows.Forms.Button
    Friend WithEvents Button_WaypointFormatChange As System.Windows.Forms.Button
    Friend WithEvents MenuItem_Config As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_About As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage_Route As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Waypoints As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Fuel As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Aircraft As System.Windows.Forms.TabPage
    Friend WithEvents Button_LoadAircraft As System.Windows.Forms.Button
    Friend WithEvents Label_CallSign As System.Windows.Forms.Label
    Friend WithEvents Label_Type As System.Windows.Forms.Label
    Friend WithEvents Label_Model As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Necessary_TakeOffDistance As System.Windows.Forms.Label
    Friend WithEvents Label_Tank As System.Windows.Forms.Label
    Friend WithEvents Label_Performance As System.Windows.Forms.Label
    Friend WithEvents TextBox_WV As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WD As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Powersettings As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_ALTELEV As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_SetStartTimeSwitch As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_OrderBy As System.Windows.Forms.ComboBox
    Friend WithEvents Button_SaveRoute As System.Windows.Forms.Button
    Friend WithEvents Button_RouteChart As System.Windows.Forms.Button
    Friend WithEvents Button_ShowChart As System.Windows.Forms.Button
    ''' <summary>
    ''' A TrackBar value is always an integer from Minimum to Maximum, so any fuel quantity derived
    ''' from it moves in whole steps set by those bounds and by its step settings.
    ''' </summary>
    Friend WithEvents TrackBar_Fuel As System.Windows.Forms.TrackBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Spare_TakeOffGroundRollDistance As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label_Taxifuel As System.Windows.Forms.Label
    Friend WithEvents Button_CalculateFuel As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label_Climbfuel As System.Windows.Forms.Label
    Friend WithEvents Label_Cruisefuel As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Spare_TakeOffDistance As System.Windows.Forms.Label
    Friend WithEvents Label_Descendfuel As System.Windows.Forms.Label
    Friend WithEvents Label_Alternatefuel As System.Windows.Forms.Label
    Friend WithEvents Label_Alternatefuel_Remark As System.Windows.Forms.Label
    Friend WithEvents Label_Descendfuel_Remark As System.Windows.Forms.Label
    Friend WithEvents Label_Cruisefuel_Remark As System.Windows.Forms.Label
    Friend WithEvents Label_Climbfuel_Remark As System.Windows.Forms.Label
    Friend WithEvents Label_Taxifuel_Remark As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_FuelComplete As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Performance_Distances_TakeOffGroundRollDistance As System.Windows.Forms.Label
    Friend WithEvents Label_FuelComplete_Remark As System.Windows.Forms.Label
    Friend WithEvents ComboBox_AlternateAirport As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label_Holding As System.Windows.Forms.Label
    Friend WithEvents Label_Holding_Remark As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label_ArmUnit As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_Performance_Distances_TakeOffDistance As System.Windows.Forms.Label
    Friend WithEvents Label_MomentEmpty_Weight As System.Windows.Forms.Label
    Friend WithEvents Label_MomentTank_Weight As System.Windows.Forms.Label
    Friend WithEvents Label_MomentEmpty_Weight_Min As System.Windows.Forms.Label
    Friend WithEvents Label_MomentEmpty_Weight_Max As System.Windows.Forms.Label
    Friend WithEvents Label_MomentEmpty_Arm As System.Windows.Forms.Label
    Friend WithEvents Label_Moment1_ShownName As System.Windows.Forms.Label
    Friend WithEvents Label_MomentTank_ShownName As System.Windows.Forms.Label
    Friend WithEvents Label_MomentEmpty_ShownName As System.Windows.Forms.Label
    Friend WithEvents Label_MomentTank_Weight_Min As System.Windows.Forms.Label
    Friend WithEvents Label_Moment1_Weight_Min As System.Windows.Forms.Label
    Friend WithEvents Label_MomentTank_Weight_Max As System.Windows.Forms.Label
    Friend WithEvents Label_Moment1_Weight_Max As System.Windows.Forms.Label
    Friend WithEvents TabPage_WeightBalance As System.Windows.Forms.TabPage
    Friend WithEvents Label_MomentTank_Arm As System.Windows.Forms.Label
    Friend WithEvents Label_Moment1_Arm As System.Windows.Forms.Label
    ''' <summary>
    ''' The Moment1 to Moment5 rows each pair a weight text box with labels for name, minimum,
    ''' maximum and arm. Code that builds or reads these rows has to keep the same index for all
    ''' parts of one row, or a weight ends up multiplied by another row's arm.
    ''' </summary>
    Friend WithEvents TextBox_Moment1_Weight As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Moment2_Weight As System.Windows.Forms.TextBox
    Friend WithEvents Label_Moment2_Arm As System.Windows.Forms.Label
    Friend WithEvents Label_Moment2_Weight_Max As System.Windows.Forms.Label
    Friend WithEvents Label_Moment2_Weight_Min As System.Windows.Forms.Label
    Friend WithEvents Label_Moment2_ShownName As System.Windows.Forms.Label
    Friend WithEvents TextBox_Moment3_Weight As System.Windows.Forms.TextBox
    Friend WithEvents Label_Moment3_Arm As System.Windows.Forms.Label
    Friend WithEvents Label_Moment3_Weight_Max As System.Windows.Forms.Label
    Friend WithEvents TabPage_Starting As System.Windows.Forms.TabPage
    Friend WithEvents Label_Moment3_Weight_Min As System.Windows.Forms.Label
    Friend WithEvents Label_Moment3_ShownName As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_WeightSum_Start As System.Windows.Forms.Label
    Friend WithEvents Label_WeightSum_Landing As System.Windows.Forms.Label
    ''' <summary>
    ''' MainMenu is the menu type the Compact Framework supports, which is why MenuItem rather than
    ''' ToolStrip items is used for the entries above.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents Label_MomentSum_Start As System.Windows.Forms.Label
    Friend WithEvents Label_MomentSum_Landing As System.Windows.Forms.Label
    Friend WithEvents Label_WB_NoRoute As System.Windows.Forms.Label
    Friend WithEvents Label_Starting_AirportName As System.Windows.Forms.Label
    Friend WithEvents Label_WeightUnit2 As System.Windows.Forms.Label
    Friend WithEvents Label_WeightUnit As System.Windows.Forms.Label
    Friend WithEvents Label_WeightUnit3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Moment5_Weight As System.Windows.Forms.TextBox
    Friend WithEvents Label_Moment5_Arm As System.Windows.Forms.Label
    Friend WithEvents Label_Moment5_Weight_Max As System.Windows.Forms.Label
    Friend WithEvents Label_Moment5_Weight_Min As System.Windows.Forms.Label
    Friend WithEvents Label_Moment5_ShownName As System.Windows.Forms.Label
    Friend WithEvents TextBox_Moment4_Weight As System.Windows.Forms.TextBox
    Friend WithEvents Label_Moment4_Arm As System.Windows.Forms.Label
    Friend WithEvents Label_Moment4_Weight_Max As System.Windows.Forms.Label
    Friend WithEvents Label_Moment4_Weight_Min As System.Windows.Forms.Label
    Friend WithEvents TextBox_Starting_Elevation As System.Windows.Forms.TextBox
    Friend WithEvents Label_Moment4_ShownName As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label

    ' Windows API declarations
    Private Const WM_USER As Int32 = &H400

    ''' <summary>
    ''' Imported from coredll.dll because Windows CE exports the window functions there instead of
    ''' user32.dll. Nothing for either argument matches any class or title. The result is
    ''' IntPtr.Zero when no window matches, so test it before passing it to SendMessage.
    ''' className is marshalled as a plain string pointer, so that Nothing arrives as null.
    ''' </summary>
    Public Declare Function FindWindow Lib "coredll.dll" ( _
                <MarshalAs(UnmanagedType.LPStr)> ByVal className As String, _
                ByVal WindowsName As String) As IntPtr

    ''' <summary>
    ''' SendMessage is synchronous: it waits until the target window's procedure has handled the
    ''' message and returns that procedure's Int32 result. wParam and lParam are declared as Int32,
    ''' which only fits values that are 32 bits wide.
    ''' </summary>
    Public Declare Function SendMessage Lib "coredll.dll" ( _
                ByVal hWnd As IntPtr, _
                ByVal Message As Int32, _
                ByVal wParam As Int32, _
                ByVal lParam As Int32) As Int32

    ''' <summary>
    ''' CreateProcess returns nonzero when the process was started and zero when it was not, so
    ''' check the result before using the process information. The start-info argument is passed as
    ''' a raw byte array rather than a structure.
    ''' </summary>
    Public Declare Function CreateProcess Lib "coredll.dll" _
     (ByVal lpszImageName As String, _
      ByVal lpszCmdLine As String, _
      ByVal lpsaProcess As IntPtr, _
      ByVal lpsaThread As IntPtr, _
      ByVal fInheritHandles As Int32, _
      ByVal fdwCreate As Int32, _
      ByVal lpvEnvironment As IntPtr, _
      ByVal lpszCurDir As IntPtr, _
      ByVal lpsiStartInfo() As Byte, _
      ByVal lppiProcInfo As LPPROCESS_INFORMATION) As Integer

    ''' <summary>
    ''' A culture is needed because number formats differ between devices: with a comma as decimal
    ''' separator, "1.5" does not parse as one and a half. Both cultures are Shared and stay Nothing
    ''' until assigned, so every parse or format that uses them must run after that assignment.
    ''' </summary>
    Public Shared cultureInfoUS As System.Globalization.CultureInfo
    Public Shared cultureInfoDevice As System.Globalization.CultureInfo

    ''' <summary>
    ''' These folder paths are Shared, so one assignment serves every form instance and any other
    ''' class. They are Nothing until set, and combining a file name with a Nothing folder gives a
    ''' path that is not the intended one.
    ''' </summary>
    Public Shared OziFolder As String         ' Path to the winOZI24 Folder, needed to read the waypointinformations
    Public Shared RouteFolder As String       ' Path to the Route Folder of Gaviator
    Public Shared WaypointFolder As String    ' Path to the waypointfolder of Gaviator
    Public Shared AircraftFolder As String    ' Path to the aircraftfolder of Gaviator

    ''' <summary>
    ''' The Default and Actual file names are separate fields, so reading one never updates the
    ''' other. Code that loads or saves a file has to set the one it means explicitly.
    ''' </summary>
    Public Shared DefaultRouteFileName As String
    Public Shared DefaultWaypointFileName As String
    Public Shared DefaultAircraftFileName As String

    Public Shared ActualRouteFileName As String
    Public Shared ActualWaypointFileName As String
    Public Shared ActualAircraftFileName As String

    ' Aircraft declarations
    Public Aircraft_Callsign As String
    ''' <summary>
    ''' Unit strings are plain labels kept with the loaded aircraft. Numbers read with the aircraft
    ''' are stored without conversion, so a changed unit string alone does not rescale any value
    ''' below.
    ''' </summary>
    Public Units_Distances As String
    Public Shared Units_Altitude As String  ' Shared as it needs its format to create the waypointdatagridview
    Public Units_Speed As String
    Public Units_VerticalSpeed As String
    Public Units_FuelFlow As String
    Public Shared Units_Fuel As String  ' Shared as it needs its format to create the waypointdatagridview
    ''' <summary>
    ''' Weight is kept as text like the other units, while Units_FuelWeight directly below is the
    ''' one Units field holding a Double instead of a label.
    ''' </summary>
    Public Units_Weight As String
    ''' <summary>
    ''' Being a Double, this field starts at 0.0. Any product with it stays zero, and any division
    ''' by it fails or yields infinity, until an aircraft has set it.
    ''' </summary>
    Public Units_FuelWeight As Double
    Public Units_Arm As String
    Public Units_RunwayDistances As String
    ''' <summary>
    ''' The tank capacities are whole numbers, so fractional values cannot be stored here. Usable
    ''' fuel follows as capacity minus the not-usable part, for example 100 minus 4 gives 96.
    ''' </summary>
    Public Performance_TankCapacy As Integer
    Public Performance_TankCapacyNotUsableFuel As Integer
    ''' <summary>
    ''' The count is kept apart from the array, so the two must change together. A count larger than
    ''' the array's first dimension makes a loop up to the count run past the end of the array.
    ''' </summary>
    Public Performance_PowerSettings_NumberOfPowerSettings As Integer
    ''' <summary>
    ''' The array is declared without bounds and stays Nothing until a ReDim or assignment. Its
    ''' cells are strings, so any numeric power setting must be converted before use.
    ''' </summary>
    Public Performance_PowerSettings(,) As String
    ''' <summary>
    ''' All performance values are Integer and start at 0 before an aircraft is loaded. A zero rate
    ''' or speed used as a divisor, for example a distance divided by a TAS of 0, raises an error in
    ''' integer division or gives infinity in floating-point division.
    ''' </summary>
    Public Performance_AdditionalFuelForTaxiing As Integer
    Public Performance_MaxAltitude As Integer
    Public Performance_ClimbRates_ClimbRate As Integer
    Public Performance_ClimbRates_TAS As Integer
    Public Performance_ClimbRates_FuelFlow As Integer
    Public Performance_DescendRates_DescendRate As Integer
    Public Performance_DescendRates_TAS As Integer
    Public Performance_DescendRates_FuelFlow As Integer
    ''' <summary>
    ''' The four runway figures hold the aircraft's base distances as whole numbers. Any correction
    ''' for conditions has to be applied to copies so these base values stay unchanged for the next
    ''' calculation.
    ''' </summary>
    Public Performance_Distances_TakeOffDistance As Integer
    Public Performance_Distances_TakeOffGroundRollDistance As Integer
    Public Performance_Distances_LandingDistance As Integer
    Public Performance_Distances_LandingGroundRollDistance As Integer

    ''' <summary>
    ''' Moment inputs are held in a two-dimensional string array, so weights and arms must be
    ''' parsed, with the matching culture, before any moment is computed. The array is Nothing until
    ''' filled.
    ''' </summary>
    Public WeightBalance_Moments_InputMoments(,) As String

    ''' <summary>
    ''' The envelope point count must match the number of rows filled in the Double array below.
    ''' Code that walks the polygon uses the count, so a stale count reads zeros or goes out of
    ''' bounds.
    ''' </summary>
    Public WeightBalance_Envelope_NumberOfPoints As Integer
    ''' <summary>
    ''' The envelope is stored as Double pairs in a two-dimensional array. It is Nothing until
    ''' allocated, and each row is meant as one point of the envelope.
    ''' </summary>
    Public WeightBalance_Envelope(,) As Double
    ''' <summary>
    ''' The arm limits are Shared, so code without a form instance can read them. They stay 0.0
    ''' until set, which makes minimum and maximum equal and leaves no width to scale against.
    ''' </summary>
    Public Shared WeightBalance_Envelope_Arm_Min As Double
    Public Shared WeightBalance_Envelope_Arm_Max As Double

    ''' <summary>
    ''' The fuel summary is a Shared string array, so all instances see the same entries. It is
    ''' Nothing until assigned, so check it before reading its length or items.
    ''' </summary>
    Public Shared FuelSummaryListView() As String

#End Region

End Class
