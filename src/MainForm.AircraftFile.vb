Imports System.IO
Imports System.Xml

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Loads one aircraft XML file into the form fields and labels. Errors are reported in a
	''' message box and never propagate to the caller.
	''' </summary>
	Private Sub LoadAircraftFile(ByVal aircraftFileName As String)
  Try
			' Every exit path below, including both handlers, resets the cursor.
			Cursor.Current = Cursors.WaitCursor
		
			' A missing file only shows a message and returns before any field is touched.
			If Not File.Exists(aircraftFileName) Then
				MsgBox("File " & aircraftFileName & " does not exist!")
				Cursor.Current = Cursors.Default
				Exit Sub
			End If
		
			Dim xmlAircraftFile As New XmlDocument()
			xmlAircraftFile.Load(aircraftFileName)
			
			' i is reused as the counter of every loop below.
			Dim i As Integer = 0 'used for suffixe 1..x
			
			'---------- AIRCRAFT DESCRIPTION ----------
			AIRCRAFT_CALLSIGN = GetAircraftSetting(xmlAircraftFile, "Aircraft/Description/CallSign")
			Label_CallSign.Text =                 AIRCRAFT_CALLSIGN
			Label_WeightBalance_AircraftCallsign.Text = AIRCRAFT_CALLSIGN
			Label_Type.Text =                     GetAircraftSetting(xmlAircraftFile, "Aircraft/Description/Type")
			Label_Model.Text =                    GetAircraftSetting(xmlAircraftFile, "Aircraft/Description/Model")
			
			
			'---------- UNITS ----------
			'Load in units (to be used for following data)
			UNITS_DISTANCES =        GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Distances")
			UNITS_ALTITUDE =         GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Altitude")
			UNITS_SPEED =            GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Speed")
			UNITS_VERTICALSPEED =    GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/VerticalSpeed")
			UNITS_FUELFLOW =         GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/FuelFlow")
			UNITS_FUEL =             GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Fuel")
			UNITS_WEIGHT =           GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Weight")
			' Parsed with CultureInfoUS so a "." decimal works whatever the system locale. It is
			' multiplied by the slider value below to give the tank weight.
			UNITS_FUELWEIGHT =       Double.Parse(GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/FuelWeight"), CultureInfoUS)
			UNITS_ARM =              GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/Arm")
			UNITS_RUNWAYDISTANCES =  GetAircraftSetting(xmlAircraftFile, "Aircraft/Units/RunwayDistances")
			
			'Display units
			Label_Starting_Units_RunwayDistances.Text =              "(Units: " &   UNITS_RUNWAYDISTANCES & ")"
			Label_Starting_Units_Altitude1.Text =                    UNITS_ALTITUDE
			Label_Starting_Units_Altitude2.Text =                    UNITS_ALTITUDE
			Label_Starting_Units_Altitude3.Text =                    UNITS_ALTITUDE
			
			' VB identifiers are case-insensitive, so this is the same UNITS_RUNWAYDISTANCES
			' variable as above.
			Label_Landing_Units_RunwayDistances.Text =              "(Units: " &   UNITS_RUNWaYDISTANCES & ")"
			Label_Landing_Units_Altitude1.Text =                    UNITS_ALTITUDE
			Label_Landing_Units_Altitude2.Text =                    UNITS_ALTITUDE
			Label_Landing_Units_Altitude3.Text =                    UNITS_ALTITUDE
			
			'---------- PERFORMANCE ----------
			'set default text
			Label_Performance.Text = ""
	
			'From read out blocks with performance data
			PERFORMANCE_TANKCAPACY = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/TankCapacy")
			' Kept as a string; it is shown in the labels and later becomes the slider minimum.
			PERFORMANCE_TANKCAPACYNOTUSABLEFUEL = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/TankCapacyNotUsableFuel")
			
			Label_NotUsableFuel.Text = PERFORMANCE_TANKCAPACYNOTUSABLEFUEL
			Label_NotUsableFuel_Remark.Text = "(" & PERFORMANCE_TANKCAPACYNOTUSABLEFUEL & " " & UNITS_FUEL & " not usable)"
			
			ComboBox_Powersettings.Items.Clear()
			PERFORMANCE_POWERSETTINGS_NUMBEROFPOWERSETTINGS = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/NumberOfPowerSettings")
			' Upper bounds are inclusive, so the array has NumberOfPowerSettings + 1 rows and 4
			' columns. The loop fills rows 0 to N-1 and columns 0 to 2.
			ReDim PERFORMANCE_POWERSETTINGS(PERFORMANCE_POWERSETTINGS_NUMBEROFPOWERSETTINGS, 3)
			For i = 0 To PERFORMANCE_POWERSETTINGS_NUMBEROFPOWERSETTINGS - 1
				' A line break goes before every entry except the first, so the label never starts
				' with an empty line.
				If i > 0 Then Label_Performance.Text = Label_Performance.Text & vbCrLf
				' XML elements are numbered from 1, so paths use i+1 while the array index stays
				' zero-based.
				PERFORMANCE_POWERSETTINGS(i, 0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/PowerSetting" & i+1 & "@ShownName")
				PERFORMANCE_POWERSETTINGS(i, 1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/PowerSetting" & i+1 & "@TAS")
				PERFORMANCE_POWERSETTINGS(i, 2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/PowerSettings/PowerSetting" & i+1 & "@FuelFlow")
				Label_Performance.Text = Label_Performance.Text & i+1 & ": " & PERFORMANCE_POWERSETTINGS(i, 0)  & ": " & PERFORMANCE_POWERSETTINGS(i, 1)  & " " & UNITS_SPEED & " with " & PERFORMANCE_POWERSETTINGS(i, 2)  & " " & UNITS_FUELFLOW
				' Items are added in row order, so a combo box index equals row i of
				' PERFORMANCE_POWERSETTINGS.
				ComboBox_Powersettings.Items.Add(PERFORMANCE_POWERSETTINGS(i, 0))
			Next	
			
		
		
			PERFORMANCE_ADDITIONALFUELFORTAXIING = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/AdditionalFuelForTaxiing")
			PERFORMANCE_MAXALTITUDE = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/MaxAltitude")
			' Appended after the power-setting lines, so these always follow the list.
			Label_Performance.Text = Label_Performance.Text & vbCrLf & vbCrLf & "Additional fuel for TAXIING: " & PERFORMANCE_ADDITIONALFUELFORTAXIING & " " & UNITS_FUEL
			
			PERFORMANCE_CLIMBRATES_CLIMBRATE = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/ClimbRates/ClimbRateStandard@VerticalSpeed")
			PERFORMANCE_CLIMBRATES_TAS =       GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/ClimbRates/ClimbRateStandard@TAS")
			PERFORMANCE_CLIMBRATES_FUELFLOW =  GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/ClimbRates/ClimbRateStandard@FuelFlow")
			Label_Performance.Text = Label_Performance.Text                                                & vbCrLf & "CLIMB: " & PERFORMANCE_CLIMBRATES_CLIMBRATE & " " & UNITS_VERTICALSPEED & ": " & PERFORMANCE_CLIMBRATES_TAS & " " & UNITS_SPEED & " with " & PERFORMANCE_CLIMBRATES_FUELFLOW & " " & UNITS_FUELFLOW
			
			PERFORMANCE_DESCENDRATES_DESCENDRATE = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/DescendRates/DescendRateStandard@VerticalSpeed")
			PERFORMANCE_DESCENDRATES_TAS =         GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/DescendRates/DescendRateStandard@TAS")
			PERFORMANCE_DESCENDRATES_FUELFLOW =    GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/DescendRates/DescendRateStandard@FuelFlow")
			Label_Performance.Text = Label_Performance.Text  & vbCrLf & "DESCEND: " & PERFORMANCE_DESCENDRATES_DESCENDRATE & " " & UNITS_VERTICALSPEED & ": " & PERFORMANCE_DESCENDRATES_TAS & " " & UNITS_SPEED & " with " & PERFORMANCE_DESCENDRATES_FUELFLOW & " " & UNITS_FUELFLOW
			
			PERFORMANCE_DISTANCES_TAKEOFFDISTANCE = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/TakeOffDistance")
			PERFORMANCE_DISTANCES_TAKEOFFGROUNDROLLDISTANCE = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/TakeOffGroundRollDistance")
			PERFORMANCE_DISTANCES_LANDINGDISTANCE =           GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/LandingDistance")
			PERFORMANCE_DISTANCES_LANDINGGROUNDROLLDISTANCE = GetAircraftSetting(xmlAircraftFile, "Aircraft/Performance/Distances/LandingGroundRollDistance")
			
			Label_Starting_Performance_Distances_TakeOffDistance.Text =           	PERFORMANCE_DISTANCES_TAKEOFFDISTANCE
			Label_Starting_Performance_Distances_TakeOffGroundRollDistance.Text =   PERFORMANCE_DISTANCES_TAKEOFFGROUNDROLLDISTANCE
			Label_Landing_Performance_Distances_LandingDistance.Text =             	PERFORMANCE_DISTANCES_LANDINGDISTANCE
			Label_Landing_Performance_Distances_LandingGroundRollDistance.Text =   	PERFORMANCE_DISTANCES_LANDINGGROUNDROLLDISTANCE
			
			Label_Performance.Text = Label_Performance.Text &                                         vbCrLf & "TAKEOFF: " & PERFORMANCE_DISTANCES_TAKEOFFDISTANCE & " " & UNITS_RUNWAYDISTANCES & " (GroundRoll " & PERFORMANCE_DISTANCES_TAKEOFFGROUNDROLLDISTANCE & " " & UNITS_RUNWAYDISTANCES & ")" &  vbCrLf & "LANDING: " & PERFORMANCE_DISTANCES_LANDINGDISTANCE &   " " & UNITS_RUNWAYDISTANCES & " (GroundRoll " & PERFORMANCE_DISTANCES_LANDINGGROUNDROLLDISTANCE &   " " & UNITS_RUNWAYDISTANCES & ")"
		
			
			
			
			'---------- WEIGHT & BALANCES ----------
			'From read out blocks with weightbalance data
			WEIGHTBALANCE_ENVELOPE_NUMBEROFPOINTS = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Envelope/NumberOfPoints")
			' Upper bounds are inclusive, so this gives exactly one row per point: column 0 holds
			' the arm and column 1 the weight.
			ReDim WEIGHTBALANCE_ENVELOPE(WEIGHTBALANCE_ENVELOPE_NUMBEROFPOINTS - 1, 1)
			' Seeded so that real arms replace both bounds. Example: arms 35, 47.3 and 40 give min
			' 35 and max 47.3. If every arm is negative, max stays 0. If there are no points, min
			' stays 1000000.
			WEIGHTBALANCE_ENVELOPE_ARM_MIN = 1000000
			WEIGHTBALANCE_ENVELOPE_ARM_MAX = 0
			For i = 0 To WEIGHTBALANCE_ENVELOPE_NUMBEROFPOINTS - 1
				' Double.Parse throws on a missing or non-numeric attribute. The generic handler
				' below then reports it, and every field already assigned above keeps its new
				' value.
				WEIGHTBALANCE_ENVELOPE(i, 0) = Double.Parse(GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Envelope/Point" & i+1 & "@Arm"), CultureInfoUS)
				WEIGHTBALANCE_ENVELOPE(i, 1) = Double.Parse(GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Envelope/Point" & i+1 & "@Weight"), CultureInfoUS)
				If WEIGHTBALANCE_ENVELOPE(i, 0) > WEIGHTBALANCE_ENVELOPE_ARM_MAX Then WEIGHTBALANCE_ENVELOPE_ARM_MAX = WEIGHTBALANCE_ENVELOPE(i, 0)
				If WEIGHTBALANCE_ENVELOPE(i, 0) < WEIGHTBALANCE_ENVELOPE_ARM_MIN Then WEIGHTBALANCE_ENVELOPE_ARM_MIN = WEIGHTBALANCE_ENVELOPE(i, 0)
			Next	
			Label_WeightUnit.Text = UNITS_WEIGHT
			Label_ArmUnit.Text = UNITS_ARM
			
			
			' Fixed index layout: 0 shown name, 1 arm, 2 default weight, 3 min weight, 4 max
			' weight.
			WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@ShownName")
			WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@Arm")
			WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@DefaultWeight")
			WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(3) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@MinWeight")
			WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(4) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/EmptyAircraft@MaxWeight")
			Label_MomentEmpty_ShownName.Text =              WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(0)
			' The arm is parsed with CultureInfoUS and rounded to 2 decimals for display only,
			' e.g. 89.1234 shows as 89.12. The stored string is unchanged.
			Label_MomentEmpty_Arm.Text =                Math.Round(Double.Parse(WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(1), CultureInfoUS), 2)
			Label_MomentEmpty_Weight.Text =                 WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(2)
			Label_MomentEmpty_Weight_Min.Text =             WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(3)
			Label_MomentEmpty_Weight_Max.Text =             WEIGHTBALANCE_MOMENTS_EMPTYAIRCRAFT(4)
			
			WEIGHTBALANCE_MOMENTS_TANK(0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@ShownName")
			WEIGHTBALANCE_MOMENTS_TANK(1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@Arm")
			WEIGHTBALANCE_MOMENTS_TANK(2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@DefaultWeight")
			WEIGHTBALANCE_MOMENTS_TANK(3) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@MinWeight")
			WEIGHTBALANCE_MOMENTS_TANK(4) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Tank@MaxWeight")
			Label_MomentTank_ShownName.Text =               WEIGHTBALANCE_MOMENTS_TANK(0)
			Label_MomentTank_Arm.Text =                 Math.Round(Double.Parse(WEIGHTBALANCE_MOMENTS_TANK(1), CultureInfoUS), 2)
			' The tank's default weight is not displayed; its weight label is filled from the fuel
			' slider further down.
			Label_MomentTank_Weight_Min.Text =              WEIGHTBALANCE_MOMENTS_TANK(3)
			Label_MomentTank_Weight_Max.Text =              WEIGHTBALANCE_MOMENTS_TANK(4)
			
			WEIGHTBALANCE_MOMENTS_NUMBEROFINPUTMOMENTS = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/NumberOfInputMoments")
			' Gives NumberOfInputMoments + 1 rows and 6 columns. Columns 0 to 4 are filled, with
			' the same layout as the empty-aircraft array.
			ReDim WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(WEIGHTBALANCE_MOMENTS_NUMBEROFINPUTMOMENTS, 5)
			For i = 0 To WEIGHTBALANCE_MOMENTS_NUMBEROFINPUTMOMENTS - 1
				WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 0) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@ShownName")
				WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 1) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@Arm")
				WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 2) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@DefaultWeight")
				WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 3) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@MinWeight")
				WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 4) = GetAircraftSetting(xmlAircraftFile, "Aircraft/WeightBalance/Moments/Moment" & i+1 & "@MaxWeight")
				' Only five label sets exist. Stations beyond the fifth are stored in the array but
				' not shown.
				If i = 0 Then
					Label_Moment1_ShownName.Text =             WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 0)
					Label_Moment1_Arm.Text =               Math.Round(Double.Parse(WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 1), CultureInfoUS), 2)
					Label_Moment1_Weight.Text =                WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 2)
					Label_Moment1_Weight_Min.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 3)
					Label_Moment1_Weight_Max.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 4)
					Label_Moment1_ShownName.Visible =          True
					Label_Moment1_Arm.Visible =                True
					Label_Moment1_Weight.Visible =             True
					Label_Moment1_Weight_Min.Visible =         True
					Label_Moment1_Weight_Max.Visible =         True
				ElseIf i = 1 Then
					Label_Moment2_ShownName.Text =             WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 0)
					Label_Moment2_Arm.Text =               Math.Round(Double.Parse(WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 1), CultureInfoUS), 2)
					Label_Moment2_Weight.Text =                WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 2)
					Label_Moment2_Weight_Min.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 3)
					Label_Moment2_Weight_Max.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 4)
					' Shown again explicitly because a previous load with fewer stations may have
					' hidden this set in the loop below.
					Label_Moment2_ShownName.Visible =          True
					Label_Moment2_Arm.Visible =                True
					Label_Moment2_Weight.Visible =             True
					Label_Moment2_Weight_Min.Visible =         True
					Label_Moment2_Weight_Max.Visible =         True
				ElseIf i = 2 Then
					Label_Moment3_ShownName.Text =             WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 0)
					Label_Moment3_Arm.Text =               Math.Round(Double.Parse(WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 1), CultureInfoUS), 2)
					Label_Moment3_Weight.Text =                WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 2)
					Label_Moment3_Weight_Min.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 3)
					Label_Moment3_Weight_Max.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 4)
					Label_Moment3_ShownName.Visible =          True
					Label_Moment3_Arm.Visible =                True
					Label_Moment3_Weight.Visible =             True
					Label_Moment3_Weight_Min.Visible =         True
					Label_Moment3_Weight_Max.Visible =         True
				ElseIf i = 3 Then
					Label_Moment4_ShownName.Text =             WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 0)
					Label_Moment4_Arm.Text =               Math.Round(Double.Parse(WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 1), CultureInfoUS), 2)
					Label_Moment4_Weight.Text =                WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 2)
					Label_Moment4_Weight_Min.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 3)
					Label_Moment4_Weight_Max.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 4)
					Label_Moment4_ShownName.Visible =          True
					Label_Moment4_Arm.Visible =                True
					Label_Moment4_Weight.Visible =             True
					Label_Moment4_Weight_Min.Visible =         True
					Label_Moment4_Weight_Max.Visible =         True
				ElseIf i = 4 Then
					Label_Moment5_ShownName.Text =             WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 0)
					Label_Moment5_Arm.Text =               Math.Round(Double.Parse(WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 1), CultureInfoUS), 2)
					Label_Moment5_Weight.Text =                WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 2)
					Label_Moment5_Weight_Min.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 3)
					Label_Moment5_Weight_Max.Text =            WEIGHTBALANCE_MOMENTS_INPUTMOMENTS(i, 4)
					Label_Moment5_ShownName.Visible =          True
					Label_Moment5_Arm.Visible =                True
					Label_Moment5_Weight.Visible =             True
					Label_Moment5_Weight_Min.Visible =         True
					Label_Moment5_Weight_Max.Visible =         True
				Else
					'do nothing
				End If
			Next
			' Hides and zeroes the label sets of unused stations. Example: with 3 stations, i runs
			' 3 to 5, so sets 4 and 5 are hidden and i = 5 falls through to Else. With more than 5
			' stations, the loop does not run at all.
			For i = WEIGHTBALANCE_MOMENTS_NUMBEROFINPUTMOMENTS To 5
				If i = 0 Then
					Label_Moment1_ShownName.Text =             "Not used!"
					Label_Moment1_ShownName.Visible =          False
					Label_Moment1_Arm.Text =                   "0"
					Label_Moment1_Arm.Visible =                False
					Label_Moment1_Weight.Text =                "0"
					Label_Moment1_Weight.Visible =             False
					Label_Moment1_Weight_Min.Text =            "0"
					Label_Moment1_Weight_Min.Visible =         False
					Label_Moment1_Weight_Max.Text =            "0"
					Label_Moment1_Weight_Max.Visible =         False
				ElseIf i = 1 Then
					Label_Moment2_ShownName.Text =             "Not used!"
					Label_Moment2_ShownName.Visible =          False
					Label_Moment2_Arm.Text =                   "0"
					Label_Moment2_Arm.Visible =                False
					Label_Moment2_Weight.Text =                "0"
					Label_Moment2_Weight.Visible =             False
					Label_Moment2_Weight_Min.Text =            "0"
					Label_Moment2_Weight_Min.Visible =         False
					Label_Moment2_Weight_Max.Text =            "0"
					Label_Moment2_Weight_Max.Visible =         False
				ElseIf i = 2 Then
					Label_Moment3_ShownName.Text =             "Not used!"
					Label_Moment3_ShownName.Visible =          False
					Label_Moment3_Arm.Text =                   "0"
					Label_Moment3_Arm.Visible =                False
					Label_Moment3_Weight.Text =                "0"
					Label_Moment3_Weight.Visible =             False
					Label_Moment3_Weight_Min.Text =            "0"
					Label_Moment3_Weight_Min.Visible =         False
					Label_Moment3_Weight_Max.Text =            "0"
					Label_Moment3_Weight_Max.Visible =         False
				ElseIf i = 3 Then
					Label_Moment4_ShownName.Text =             "Not used!"
					Label_Moment4_ShownName.Visible =          False
					Label_Moment4_Arm.Text =                   "0"
					Label_Moment4_Arm.Visible =                False
					Label_Moment4_Weight.Text =                "0"
					Label_Moment4_Weight.Visible =             False
					Label_Moment4_Weight_Min.Text =            "0"
					Label_Moment4_Weight_Min.Visible =         False
					Label_Moment4_Weight_Max.Text =            "0"
					Label_Moment4_Weight_Max.Visible =         False
				ElseIf i = 4 Then
					Label_Moment5_ShownName.Text =             "Not used!"
					Label_Moment5_ShownName.Visible =          False
					Label_Moment5_Arm.Text =                   "0"
					Label_Moment5_Arm.Visible =                False
					Label_Moment5_Weight.Text =                "0"
					Label_Moment5_Weight.Visible =             False
					Label_Moment5_Weight_Min.Text =            "0"
					Label_Moment5_Weight_Min.Visible =         False
					Label_Moment5_Weight_Max.Text =            "0"
					Label_Moment5_Weight_Max.Visible =         False
				Else
					'do nothing
				End If
			Next
			Label_Tank.Text = PERFORMANCE_TANKCAPACY & " " & UNITS_FUEL & " (" & PERFORMANCE_TANKCAPACYNOTUSABLEFUEL & " " & UNITS_FUEL & " not usable; " & UNITS_FUELWEIGHT & " " & UNITS_WEIGHT & "/" & UNITS_FUEL & ")"
			' The string settings convert to Integer on assignment. Value is then set to Maximum
			' so the slider starts with full tanks.
			TrackBar_Fuel.Maximum = PERFORMANCE_TANKCAPACY
			TrackBar_Fuel.Minimum = PERFORMANCE_TANKCAPACYNOTUSABLEFUEL
			TrackBar_Fuel.Value = TrackBar_Fuel.Maximum
			TrackBar_Fuel.TickFrequency = 10
			' The handler is called directly, with Nothing for both arguments, because
			' ValueChanged fires only when the value actually changes. A slider already at the new
			' maximum would otherwise leave its dependent displays stale. The handler must accept
			' Nothing for sender and e.
			TrackBar_Fuel_ValueChanged(Nothing, Nothing)
			' Example: a slider at 150 with a fuel weight of 0.72 shows 108, rounded to whole
			' weight units.
			Label_MomentTank_Weight.Text = Math.Round(TrackBar_Fuel.Value * UNITS_FUELWEIGHT, 0)
			
			
			' Stored only after every field has loaded, so a failed load keeps the previous file
			' name while some earlier fields have already changed.
			ACTUALAIRCRAFTFILENAME = aircraftFileName
			
			'Reinitialize route data if any
			If Not ACTUALROUTEFILENAME Is Nothing Then
				' Runs after all performance and weight data are set, because the route is rebuilt
				' from the newly loaded aircraft.
				InitializeRoute("loadnewaircraft")
			End If
			
			' Selects the last power setting. With an empty list the index is -1 and nothing is
			' selected.
			ComboBox_Powersettings.SelectedIndex = ComboBox_Powersettings.Items.Count - 1
			
			Cursor.Current = Cursors.Default
		
		Catch ex As XmlException
			Cursor.Current = Cursors.Default
			MessageBox.Show (ex.Message)
		Catch ex As Exception
			Cursor.Current = Cursors.Default
			MsgBox(ex.ToString)
		End Try
	End Sub
	
	
End Class
