' Reads an aircraft definition XML file and copies its description, units, performance figures and
' weight and balance data into MainForm's shared fields and onto its labels, text boxes,
' power-setting combo box and fuel slider. Every value is fetched through GetAircraftSetting with
' a path string and stored in a field before the controls are filled from that field. Units are
' read first because later label text appends them. Only after everything has loaded does it
' record ActualAircraftFileName and, when a route file is open, call InitializeRoute. Any failure
' ends in a message box, and the fields already assigned by then stay as they are.
Imports System.IO
Imports System.Xml

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs top to bottom with no Finally block, so every exit path resets the cursor itself: the
	''' missing-file branch, the normal end and both Catch blocks.
	''' </summary>
	Private Sub LoadAircraftFile(ByVal aircraftFileName As String)
  Try
			Cursor.Current = Cursors.WaitCursor
		
			' Checking first gives a plain message for a missing file, instead of an exception
			' from XmlDocument.Load.
			If Not File.Exists(aircraftFileName) Then
				MsgBox("File " & aircraftFileName & " does not exist!")
				' Exit Sub skips the reset near the end of the Try block, so the cursor has to be
				' restored here.
				Cursor.Current = Cursors.Default
				Exit Sub
			End If
		
			Dim xmlAircraftFile As New XmlDocument()
			' A malformed file makes Load throw XmlException, which the first Catch handles by
			' showing only its message.
			xmlAircraftFile.Load(aircraftFileName)
			
			' One counter is reused by every loop below. Each loop sets it from its own start
			' value, so nothing carries over between loops.
			Dim i As Integer = 0 'used for suffixe 1..x
			
			'---------- AIRCRAFT DESCRIPTION ----------
			Aircraft_Callsign = GetAircraftSetting(xmlAircraftFile, "Aircraft/Description/CallSign")
			' The callsign is kept in a field as well as shown, so the weight and balance page can
			' show it too.
			Label_CallSign.Text =                 Aircraft_Callsign
			Label_WeightBalance_AircraftCallsign.Text = Aircraft_Callsign
			Label_Type.Text =                     GetAircraftSetting(xmlAircraftFile, "Aircraft/Description/Type")
			Label_Model.Text =                    GetAircraftSetting(xmlAircraftFile, "Aircraft/Description/Model")
			
			
			'---------- UNITS ----------
			'Load in units (to be used for following data)
			Units_Distances =        GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Distances")
			' Each unit string is shown next to the numbers that follow, so these assignments must
			' come before any label that uses them.
			Units_Altitude =         GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Altitude")
			Units_Speed =            GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Speed")
			Units_VerticalSpeed =    GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/VerticalSpeed")
			Units_FuelFlow =         GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/FuelFlow")
			Units_Fuel =             GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Fuel")
			Units_Weight =           GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Weight")
			' Parsed with cultureInfoUS so a "." decimal works whatever the system locale. It is
			' multiplied by the slider value below to give the tank weight.
			Units_FuelWeight =       Double.Parse(GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/FuelWeight"), cultureInfoUS)
			' Shown with the arm labels and kept as a field.
			Units_Arm =              GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Arm")
			Units_RunwayDistances =  GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/RunwayDistances")
			
			'Display units
			Label_Starting_Units_RunwayDistances.Text =              "(Units: " &   Units_RunwayDistances & ")"
			' The three altitude labels on the starting page all show the same unit string.
			Label_Starting_Units_Altitude1.Text =                    Units_Altitude
			Label_Starting_Units_Altitude2.Text =                    Units_Altitude
			Label_Starting_Units_Altitude3.Text =                    Units_Altitude
			
			' Same layout as the starting page, filled from the same units.
			Label_Landing_Units_RunwayDistances.Text =              "(Units: " &   Units_RunwayDistances & ")"
			Label_Landing_Units_Altitude1.Text =                    Units_Altitude
			Label_Landing_Units_Altitude2.Text =                    Units_Altitude
			Label_Landing_Units_Altitude3.Text =                    Units_Altitude
			
			'---------- PERFORMANCE ----------
			'set default text
			Label_Performance.Text = ""
	
			'From read out blocks with performance data
			Performance_TankCapacy = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/TankCapacy")
			' Used for the remark below, the tank label and the slider minimum.
			Performance_TankCapacyNotUsableFuel = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/TankCapacyNotUsableFuel")
			
			Label_NotUsableFuel.Text = Performance_TankCapacyNotUsableFuel
			' With 5 and "gal" the remark reads "(5 gal not usable)".
			Label_NotUsableFuel_Remark.Text = "(" & Performance_TankCapacyNotUsableFuel & " " & Units_Fuel & " not usable)"
			
			' Clearing first stops a previous aircraft's power settings from staying in the list.
			ComboBox_Powersettings.Items.Clear()
			Performance_PowerSettings_NumberOfPowerSettings = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/NumberOfPowerSettings")
			' ReDim takes upper bounds, so the array has N+1 rows and four columns. The loop fills
			' rows 0 to N-1 and columns 0 to 2.
			ReDim Performance_PowerSettings(Performance_PowerSettings_NumberOfPowerSettings, 3)
			' When the count is 0 the loop does not run, the combo box stays empty and
			' Label_Performance stays blank up to the taxi line.
			For i = 0 To Performance_PowerSettings_NumberOfPowerSettings - 1
				' A line break goes before every entry except the first, so there is no leading
				' blank line. With two settings the text holds two lines, "1: ..." and "2: ...".
				If i > 0 Then Label_Performance.Text = Label_Performance.Text & vbCrLf
				' The XML elements are numbered from 1 (PowerSetting1, PowerSetting2, ...), while
				' the array rows start at 0, hence i+1.
				Performance_PowerSettings(i, 0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/PowerSetting" & i+1 & "@ShownName")
				Performance_PowerSettings(i, 1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/PowerSetting" & i+1 & "@TAS")
				Performance_PowerSettings(i, 2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/PowerSetting" & i+1 & "@FuelFlow")
				' Builds a line such as "1: Cruise: 110 kt with 8 gph" from the name, TAS and fuel
				' flow columns and the unit strings.
				Label_Performance.Text = Label_Performance.Text & i+1 & ": " & Performance_PowerSettings(i, 0)  & ": " & Performance_PowerSettings(i, 1)  & " " & Units_Speed & " with " & Performance_PowerSettings(i, 2)  & " " & Units_FuelFlow
				' Items are added in row order, so a combo box index equals row i of
				' Performance_PowerSettings.
				ComboBox_Powersettings.Items.Add(Performance_PowerSettings(i, 0))
			Next	
			
		
		
			' The taxi and maximum altitude values are kept as fields. Only the taxi fuel is added
			' to the summary text.
			Performance_AdditionalFuelForTaxiing = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/AdditionalFuelForTaxiing")
			Performance_MaxAltitude = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/MaxAltitude")
			' The two line breaks leave an empty line between the power-setting list and the taxi
			' line.
			Label_Performance.Text = Label_Performance.Text & vbCrLf & vbCrLf & "Additional fuel for TAXIING: " & Performance_AdditionalFuelForTaxiing & " " & Units_Fuel
			
			' Only the single standard climb entry is read, as vertical speed, TAS and fuel flow.
			Performance_ClimbRates_ClimbRate = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/ClimbRates/ClimbRateStandard@VerticalSpeed")
			Performance_ClimbRates_TAS =       GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/ClimbRates/ClimbRateStandard@TAS")
			Performance_ClimbRates_FuelFlow =  GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/ClimbRates/ClimbRateStandard@FuelFlow")
			Label_Performance.Text = Label_Performance.Text                                                & vbCrLf & "CLIMB: " & Performance_ClimbRates_ClimbRate & " " & Units_VerticalSpeed & ": " & Performance_ClimbRates_TAS & " " & Units_Speed & " with " & Performance_ClimbRates_FuelFlow & " " & Units_FuelFlow
			
			' The descent block mirrors the climb block and adds one more line to the summary.
			Performance_DescendRates_DescendRate = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/DescendRates/DescendRateStandard@VerticalSpeed")
			Performance_DescendRates_TAS =         GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/DescendRates/DescendRateStandard@TAS")
			Performance_DescendRates_FuelFlow =    GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/DescendRates/DescendRateStandard@FuelFlow")
			Label_Performance.Text = Label_Performance.Text  & vbCrLf & "DESCEND: " & Performance_DescendRates_DescendRate & " " & Units_VerticalSpeed & ": " & Performance_DescendRates_TAS & " " & Units_Speed & " with " & Performance_DescendRates_FuelFlow & " " & Units_FuelFlow
			
			' These four distances go both into fields and onto the starting and landing page
			' labels below.
			Performance_Distances_TakeOffDistance = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/TakeOffDistance")
			Performance_Distances_TakeOffGroundRollDistance = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/TakeOffGroundRollDistance")
			Performance_Distances_LandingDistance =           GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/LandingDistance")
			Performance_Distances_LandingGroundRollDistance = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/LandingGroundRollDistance")
			
			Label_Starting_Performance_Distances_TakeOffDistance.Text =           	Performance_Distances_TakeOffDistance
			Label_Starting_Performance_Distances_TakeOffGroundRollDistance.Text =   Performance_Distances_TakeOffGroundRollDistance
			Label_Landing_Performance_Distances_LandingDistance.Text =             	Performance_Distances_LandingDistance
			Label_Landing_Performance_Distances_LandingGroundRollDistance.Text =   	Performance_Distances_LandingGroundRollDistance
			
			' Adds two lines to the summary, TAKEOFF and LANDING, each with its ground roll in
			' brackets.
			Label_Performance.Text = Label_Performance.Text &                                         vbCrLf & "TAKEOFF: " & Performance_Distances_TakeOffDistance & " " & Units_RunwayDistances & " (GroundRoll " & Performance_Distances_TakeOffGroundRollDistance & " " & Units_RunwayDistances & ")" &  vbCrLf & "LANDING: " & Performance_Distances_LandingDistance &   " " & Units_RunwayDistances & " (GroundRoll " & Performance_Distances_LandingGroundRollDistance &   " " & Units_RunwayDistances & ")"
		
			
			
			
			'---------- WEIGHT & BALANCES ----------
			'From read out blocks with weightbalance data
			WeightBalance_Envelope_NumberOfPoints = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Envelope/NumberOfPoints")
			' Unlike the other ReDims this one uses N-1, so there are exactly N rows with arm in
			' column 0 and weight in column 1. When N is 0 the array is empty and the loop does
			' not run.
			ReDim WeightBalance_Envelope(WeightBalance_Envelope_NumberOfPoints - 1, 1)
			' The minimum starts at a large value and the maximum at 0, so the first point
			' replaces both. If every arm is zero or negative, the maximum stays 0.
			WeightBalance_Envelope_Arm_Min = 1000000
			WeightBalance_Envelope_Arm_Max = 0
			' Example with arms 80, 95 and 87: the minimum ends at 80 and the maximum at 95.
			For i = 0 To WeightBalance_Envelope_NumberOfPoints - 1
				' A value that does not parse throws FormatException. The general Catch shows it,
				' and the points read before it stay in the array.
				WeightBalance_Envelope(i, 0) = Double.Parse(GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Envelope/Point" & i+1 & "@Arm"), cultureInfoUS)
				WeightBalance_Envelope(i, 1) = Double.Parse(GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Envelope/Point" & i+1 & "@Weight"), cultureInfoUS)
				If WeightBalance_Envelope(i, 0) > WeightBalance_Envelope_Arm_Max Then WeightBalance_Envelope_Arm_Max = WeightBalance_Envelope(i, 0)
				If WeightBalance_Envelope(i, 0) < WeightBalance_Envelope_Arm_Min Then WeightBalance_Envelope_Arm_Min = WeightBalance_Envelope(i, 0)
			Next	
			' The envelope values themselves are not shown here. Only their units are put on
			' labels.
			Label_WeightUnit.Text = Units_Weight
			Label_ArmUnit.Text = Units_Arm
			
			
			' Index order in this five-slot array is name, arm, default weight, minimum weight and
			' maximum weight. The tank and input station arrays use the same order.
			WeightBalance_Moments_EmptyAircraft(0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@ShownName")
			WeightBalance_Moments_EmptyAircraft(1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@Arm")
			WeightBalance_Moments_EmptyAircraft(2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@DefaultWeight")
			WeightBalance_Moments_EmptyAircraft(3) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@MinWeight")
			WeightBalance_Moments_EmptyAircraft(4) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@MaxWeight")
			Label_MomentEmpty_ShownName.Text =              WeightBalance_Moments_EmptyAircraft(0)
			' The arm is parsed with cultureInfoUS and rounded to 2 decimals for display only,
			' e.g. 89.1234 shows as 89.12. The stored string is unchanged.
			Label_MomentEmpty_Arm.Text =                Math.Round(Double.Parse(WeightBalance_Moments_EmptyAircraft(1), cultureInfoUS), 2)
			' The weights are shown as read from the file. Only the arm goes through Double.Parse
			' and rounding.
			Label_MomentEmpty_Weight.Text =                 WeightBalance_Moments_EmptyAircraft(2)
			Label_MomentEmpty_Weight_Min.Text =             WeightBalance_Moments_EmptyAircraft(3)
			Label_MomentEmpty_Weight_Max.Text =             WeightBalance_Moments_EmptyAircraft(4)
			
			' The tank's default weight is stored but not shown. The tank weight label is set from
			' the fuel slider at the end instead.
			WeightBalance_Moments_Tank(0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@ShownName")
			WeightBalance_Moments_Tank(1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@Arm")
			WeightBalance_Moments_Tank(2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@DefaultWeight")
			WeightBalance_Moments_Tank(3) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@MinWeight")
			WeightBalance_Moments_Tank(4) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@MaxWeight")
			Label_MomentTank_ShownName.Text =               WeightBalance_Moments_Tank(0)
			' The arm is rounded to two decimals for display, the same way as the empty aircraft
			' arm.
			Label_MomentTank_Arm.Text =                 Math.Round(Double.Parse(WeightBalance_Moments_Tank(1), cultureInfoUS), 2)
			Label_MomentTank_Weight_Min.Text =              WeightBalance_Moments_Tank(3)
			Label_MomentTank_Weight_Max.Text =              WeightBalance_Moments_Tank(4)
			
			' The count read here sets the array size, the number of stations filled in, and where
			' the hiding loop below starts.
			WeightBalance_Moments_NumberOfInputMoments = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/NumberOfInputMoments")
			' Upper bounds again, so there are N+1 rows and six columns. Only rows 0 to N-1 and
			' columns 0 to 4 are filled.
			ReDim WeightBalance_Moments_InputMoments(WeightBalance_Moments_NumberOfInputMoments, 5)
			' Station i goes to the labels numbered i+1. The weight goes into an editable text box
			' rather than a label, so the user can change it.
			For i = 0 To WeightBalance_Moments_NumberOfInputMoments - 1
				WeightBalance_Moments_InputMoments(i, 0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@ShownName")
				WeightBalance_Moments_InputMoments(i, 1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@Arm")
				WeightBalance_Moments_InputMoments(i, 2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@DefaultWeight")
				WeightBalance_Moments_InputMoments(i, 3) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@MinWeight")
				WeightBalance_Moments_InputMoments(i, 4) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@MaxWeight")
				' Only five label sets exist. Stations beyond the fifth are stored in the array but
				' not shown.
				If i = 0 Then
					' Each shown station also has its controls made visible, which undoes any
					' hiding left by an earlier aircraft that had fewer stations.
					Label_Moment1_ShownName.Text =             WeightBalance_Moments_InputMoments(i, 0)
					Label_Moment1_Arm.Text =               Math.Round(Double.Parse(WeightBalance_Moments_InputMoments(i, 1), cultureInfoUS), 2)
					TextBox_Moment1_Weight.Text =                WeightBalance_Moments_InputMoments(i, 2)
					Label_Moment1_Weight_Min.Text =            WeightBalance_Moments_InputMoments(i, 3)
					Label_Moment1_Weight_Max.Text =            WeightBalance_Moments_InputMoments(i, 4)
					Label_Moment1_ShownName.Visible =          True
					Label_Moment1_Arm.Visible =                True
					TextBox_Moment1_Weight.Visible =             True
					Label_Moment1_Weight_Min.Visible =         True
					Label_Moment1_Weight_Max.Visible =         True
				ElseIf i = 1 Then
					Label_Moment2_ShownName.Text =             WeightBalance_Moments_InputMoments(i, 0)
					Label_Moment2_Arm.Text =               Math.Round(Double.Parse(WeightBalance_Moments_InputMoments(i, 1), cultureInfoUS), 2)
					TextBox_Moment2_Weight.Text =                WeightBalance_Moments_InputMoments(i, 2)
					Label_Moment2_Weight_Min.Text =            WeightBalance_Moments_InputMoments(i, 3)
					Label_Moment2_Weight_Max.Text =            WeightBalance_Moments_InputMoments(i, 4)
					Label_Moment2_ShownName.Visible =          True
					Label_Moment2_Arm.Visible =                True
					TextBox_Moment2_Weight.Visible =             True
					Label_Moment2_Weight_Min.Visible =         True
					Label_Moment2_Weight_Max.Visible =         True
				ElseIf i = 2 Then
					Label_Moment3_ShownName.Text =             WeightBalance_Moments_InputMoments(i, 0)
					Label_Moment3_Arm.Text =               Math.Round(Double.Parse(WeightBalance_Moments_InputMoments(i, 1), cultureInfoUS), 2)
					TextBox_Moment3_Weight.Text =                WeightBalance_Moments_InputMoments(i, 2)
					Label_Moment3_Weight_Min.Text =            WeightBalance_Moments_InputMoments(i, 3)
					Label_Moment3_Weight_Max.Text =            WeightBalance_Moments_InputMoments(i, 4)
					Label_Moment3_ShownName.Visible =          True
					Label_Moment3_Arm.Visible =                True
					TextBox_Moment3_Weight.Visible =             True
					Label_Moment3_Weight_Min.Visible =         True
					Label_Moment3_Weight_Max.Visible =         True
				ElseIf i = 3 Then
					Label_Moment4_ShownName.Text =             WeightBalance_Moments_InputMoments(i, 0)
					Label_Moment4_Arm.Text =               Math.Round(Double.Parse(WeightBalance_Moments_InputMoments(i, 1), cultureInfoUS), 2)
					TextBox_Moment4_Weight.Text =                WeightBalance_Moments_InputMoments(i, 2)
					Label_Moment4_Weight_Min.Text =            WeightBalance_Moments_InputMoments(i, 3)
					Label_Moment4_Weight_Max.Text =            WeightBalance_Moments_InputMoments(i, 4)
					Label_Moment4_ShownName.Visible =          True
					Label_Moment4_Arm.Visible =                True
					TextBox_Moment4_Weight.Visible =             True
					Label_Moment4_Weight_Min.Visible =         True
					Label_Moment4_Weight_Max.Visible =         True
				ElseIf i = 4 Then
					Label_Moment5_ShownName.Text =             WeightBalance_Moments_InputMoments(i, 0)
					Label_Moment5_Arm.Text =               Math.Round(Double.Parse(WeightBalance_Moments_InputMoments(i, 1), cultureInfoUS), 2)
					TextBox_Moment5_Weight.Text =                WeightBalance_Moments_InputMoments(i, 2)
					Label_Moment5_Weight_Min.Text =            WeightBalance_Moments_InputMoments(i, 3)
					Label_Moment5_Weight_Max.Text =            WeightBalance_Moments_InputMoments(i, 4)
					Label_Moment5_ShownName.Visible =          True
					Label_Moment5_Arm.Visible =                True
					TextBox_Moment5_Weight.Visible =             True
					Label_Moment5_Weight_Min.Visible =         True
					Label_Moment5_Weight_Max.Visible =         True
				Else
					'do nothing
				End If
			Next
			' Hides the label sets the current file does not use, so a previously loaded aircraft
			' with more stations leaves nothing visible. With N = 3, i = 3 and 4 hide sets 4 and
			' 5, and i = 5 falls to Else. When N is above 5 the loop does not run.
			For i = WeightBalance_Moments_NumberOfInputMoments To 5
				If i = 0 Then
					' Hidden stations also get "Not used!" and "0" texts instead of keeping the
					' previous aircraft's values.
					Label_Moment1_ShownName.Text =             "Not used!"
					Label_Moment1_ShownName.Visible =          False
					Label_Moment1_Arm.Text =                   "0"
					Label_Moment1_Arm.Visible =                False
					TextBox_Moment1_Weight.Text =                "0"
					TextBox_Moment1_Weight.Visible =             False
					Label_Moment1_Weight_Min.Text =            "0"
					Label_Moment1_Weight_Min.Visible =         False
					Label_Moment1_Weight_Max.Text =            "0"
					Label_Moment1_Weight_Max.Visible =         False
				ElseIf i = 1 Then
					Label_Moment2_ShownName.Text =             "Not used!"
					Label_Moment2_ShownName.Visible =          False
					Label_Moment2_Arm.Text =                   "0"
					Label_Moment2_Arm.Visible =                False
					TextBox_Moment2_Weight.Text =                "0"
					TextBox_Moment2_Weight.Visible =             False
					Label_Moment2_Weight_Min.Text =            "0"
					Label_Moment2_Weight_Min.Visible =         False
					Label_Moment2_Weight_Max.Text =            "0"
					Label_Moment2_Weight_Max.Visible =         False
				ElseIf i = 2 Then
					Label_Moment3_ShownName.Text =             "Not used!"
					Label_Moment3_ShownName.Visible =          False
					Label_Moment3_Arm.Text =                   "0"
					Label_Moment3_Arm.Visible =                False
					TextBox_Moment3_Weight.Text =                "0"
					TextBox_Moment3_Weight.Visible =             False
					Label_Moment3_Weight_Min.Text =            "0"
					Label_Moment3_Weight_Min.Visible =         False
					Label_Moment3_Weight_Max.Text =            "0"
					Label_Moment3_Weight_Max.Visible =         False
				ElseIf i = 3 Then
					Label_Moment4_ShownName.Text =             "Not used!"
					Label_Moment4_ShownName.Visible =          False
					Label_Moment4_Arm.Text =                   "0"
					Label_Moment4_Arm.Visible =                False
					TextBox_Moment4_Weight.Text =                "0"
					TextBox_Moment4_Weight.Visible =             False
					Label_Moment4_Weight_Min.Text =            "0"
					Label_Moment4_Weight_Min.Visible =         False
					Label_Moment4_Weight_Max.Text =            "0"
					Label_Moment4_Weight_Max.Visible =         False
				ElseIf i = 4 Then
					Label_Moment5_ShownName.Text =             "Not used!"
					Label_Moment5_ShownName.Visible =          False
					Label_Moment5_Arm.Text =                   "0"
					Label_Moment5_Arm.Visible =                False
					TextBox_Moment5_Weight.Text =                "0"
					TextBox_Moment5_Weight.Visible =             False
					Label_Moment5_Weight_Min.Text =            "0"
					Label_Moment5_Weight_Min.Visible =         False
					Label_Moment5_Weight_Max.Text =            "0"
					Label_Moment5_Weight_Max.Visible =         False
				Else
					'do nothing
				End If
			Next
			' With capacity 50, unusable 5, fuel weight 6 and units gal and lb, this reads "50 gal
			' (5 gal not usable; 6 lb/gal)".
			Label_Tank.Text = Performance_TankCapacy & " " & Units_Fuel & " (" & Performance_TankCapacyNotUsableFuel & " " & Units_Fuel & " not usable; " & Units_FuelWeight & " " & Units_Weight & "/" & Units_Fuel & ")"
			' The slider ranges from the unusable amount up to full capacity, so the lowest
			' position still counts the unusable fuel.
			TrackBar_Fuel.Maximum = Performance_TankCapacy
			TrackBar_Fuel.Minimum = Performance_TankCapacyNotUsableFuel
			' Starts at full tanks.
			TrackBar_Fuel.Value = TrackBar_Fuel.Maximum
			TrackBar_Fuel.TickFrequency = 10
			' Setting Value fires ValueChanged only when the value actually changes. The direct
			' call runs the handler even when the slider was already at the new maximum.
			TrackBar_Fuel_ValueChanged(Nothing, Nothing)
			' The tank weight is the slider value times the fuel weight per unit, rounded to whole
			' units. For example, 40 × 0.72 = 28.8 shows as 29. Math.Round rounds halves to even
			' by default, so 28.5 would show as 28.
			Label_MomentTank_Weight.Text = Math.Round(TrackBar_Fuel.Value * Units_FuelWeight, 0)
			
			
			' Set only after every value has loaded, so a failure part way through keeps the
			' previous file name.
			ActualAircraftFileName = aircraftFileName
			
			'Reinitialize route data if any
			If Not ActualRouteFileName Is Nothing Then
				' Runs after all aircraft fields are set, so any of them it reads already hold the
				' new aircraft's values.
				InitializeRoute("loadnewaircraft")
			End If
			
			' Selects the last power setting. With an empty list the index becomes -1, which
			' leaves nothing selected. This happens after the route call above.
			ComboBox_Powersettings.SelectedIndex = ComboBox_Powersettings.Items.Count - 1
			
			' Normal end. The Catch blocks below reset the cursor on their own paths.
			Cursor.Current = Cursors.Default
		
		Catch ex As XmlException
			' XML parse errors show only the message text.
			Cursor.Current = Cursors.Default
			MessageBox.Show (ex.Message)
		Catch ex As Exception
			' Any other failure shows ex.ToString, with exception type and stack trace. This
			' includes FormatException from Double.Parse and errors raised by the control
			' assignments.
			Cursor.Current = Cursors.Default
			MsgBox(ex.ToString)
		End Try
	End Sub
	
	
End Class
