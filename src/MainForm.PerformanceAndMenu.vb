' Estimates take-off and landing distances for the main form from the user's airfield inputs, and
' handles the settings and help menu items and one route-altitude check. CalculateStarting and
' CalculateLanding read elevation, QNH, temperature, slope and surface options. From these they
' derive pressure and density altitude and scale a base distance from the Performance_Distances_*
' values through altitude, temperature, slope and surface factors. They then color the
' spare-distance labels by margin. The landing input handlers recolor their own text box and rerun
' CalculateLanding on every change, so the results follow the typing. The checkbox handlers also
' enable or clear the dependent options before recalculating.
Option Explicit On 
Option Strict On

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " CCW / Performance "

    ''' <summary>
    ''' Each stage feeds the next: pressure altitude, the altitude-scaled base distance, then the
    ''' temperature, slope and surface corrections, then the ground roll and the spare margins.
    ''' Labels are written as soon as their value is ready. If a later parse fails, the earlier
    ''' labels already show new values while the later ones keep the result of the previous run.
    ''' </summary>
    Private Sub CalculateStarting()
        Try

            ' *************************
            ' *** Pressure Altitude ***
            ' *************************
            Dim l_ElevationValue As Integer = Integer.Parse(TextBox_Starting_Elevation.Text)
            Dim l_PressureAltValue As Integer = 0

            ' Each unit of QNH above 1013 lowers the result by 28, and each unit below raises it.
            ' Example: elevation 500 and QNH 1023 give 500 - 10 * 28 = 220. An empty or
            ' non-numeric elevation or QNH throws FormatException here, which the outer handler
            ' swallows, so nothing below is updated.
            l_PressureAltValue = Convert.ToInt32(System.Math.Round((l_ElevationValue - (Integer.Parse(TextBox_Starting_QNH.Text) - 1013) * 28), 0))
            ' This label is written before the temperature field is parsed on the next line. The
            ' next line adds 120 per degree of deviation from a reference of 15 - 2 per 1000 of
            ' pressure altitude. Example: PA 220 and 25 give a reference of 14.56, so 220 + 120 *
            ' 10.44 = 1472.8, shown as 1473.
            Label_Starting_PressureAlt.Text = l_PressureAltValue.ToString

            ' *********************************
            ' *** Density Altitude = DAALT ***
            ' *********************************
            Label_Starting_DensityAlt.Text = System.Math.Round((l_PressureAltValue + (120 * (Integer.Parse(TextBox_Starting_Temp.Text) - (15 - l_PressureAltValue / 1000 * 2)))), 0).ToString

            ' ****************************************************************
            ' *** Corrections to TakeOff Distance and TakeOff GroundRolls ****
            ' *** Graph 1: should be donne in meters                      ****
            ' *** Graph 1: at the moment is using only for table values   ****
            ' *** if more than 3'000m an interpolation has to be donne    ****
            ' ****************************************************************
            Dim l_DistanceSum As Integer = 0
            ' The band only picks the percentage per 1000 of pressure altitude, and that
            ' percentage is applied to the whole altitude, not just to the part above the band
            ' edge. The edges are exclusive: exactly 3000 uses 13% and exactly 1000 uses 10%, so
            ' the result jumps when crossing 1000 or 3000. A negative pressure altitude (high QNH)
            ' shortens the distance.
            Select Case l_PressureAltValue
                Case Is > 3000
                    l_DistanceSum = CInt(Performance_Distances_TakeOffDistance + 0.18 * Performance_Distances_TakeOffDistance * (l_PressureAltValue / 1000))
                Case Is > 1000
                    l_DistanceSum = CInt(Performance_Distances_TakeOffDistance + 0.13 * Performance_Distances_TakeOffDistance * (l_PressureAltValue / 1000))
                Case Else
                    ' Example with a base distance of 400 and PA 220: 400 + 0.1 * 400 * 0.22 =
                    ' 408.8. CInt rounds this to the nearest integer, 409.
                    l_DistanceSum = CInt(Performance_Distances_TakeOffDistance + 0.1 * Performance_Distances_TakeOffDistance * (l_PressureAltValue / 1000))

            End Select

            ' ****************************************************************
            ' *** TakeOff Distance - Corrected for Temperature ***************
            ' *** RWC / REGOLAZIONE DISTANZA TEMPERATURA  **************************
            ' ****************************************************************
            Dim l_DistanceTemp As Integer = 0
            ' Adds 1% of the distance per degree above the same reference temperature used for
            ' density altitude; colder than the reference reduces it. Example: 409 + 10.44 / 100 *
            ' 409 = 451.7, giving 452.
            l_DistanceTemp = CInt(l_DistanceSum + (Integer.Parse(TextBox_Starting_Temp.Text) - (15 - l_PressureAltValue / 1000 * 2)) / 100 * l_DistanceSum)

            ' ************************************************
            ' *** TakeOff Distance - Corrected for Slope ****
            ' *** RWC / REGOLAZIONE DISTANZA PENDENZA    ***
            ' ************************************************
            Dim l_DistanceSlope As Integer = 0
            ' Adds 10% per unit of slope, and a negative slope subtracts. Double.Parse accepts
            ' fractions in the current culture's number format. Example: slope 1 turns 452 into
            ' 497.2, giving 497.
            l_DistanceSlope = CInt(l_DistanceTemp + 0.1 * Double.Parse(TextBox_Starting_Slope.Text) * l_DistanceTemp)

            ' *************************************************************
            ' *** TakeOff Distance - Corrected due to Runway Condraints ***
            ' *********************************************************
            Dim l_DistanceNecessary As Integer = 0
            ' Starts at 1, so with no surface boxes ticked the slope-corrected distance passes
            ' through unchanged.
            Dim l_CorrectFactor As Double = 1
            ' The grass sub-options only count while the grass box itself is checked, even if they
            ' are still ticked. The factors multiply, so grass plus wet gives 1.2 * 1.1 = 1.32.
            If CheckBox_Starting_Gras.Checked Then
                l_CorrectFactor *= 1.2
                If CheckBox_Starting_Gras_Wet.Checked Then
                    l_CorrectFactor *= 1.1
                End If
                If CheckBox_Starting_Gras_Softened.Checked Then
                    l_CorrectFactor *= 1.5
                End If
                If CheckBox_Starting_Gras_Damaged.Checked Then
                    l_CorrectFactor *= 1.1
                End If
                If CheckBox_Starting_Gras_High.Checked Then
                    l_CorrectFactor *= 1.2
                End If
            End If
            ' The interference factors multiply into the same product as the grass factors. So
            ' grass with slop gives 1.2 * 1.3 = 1.56.
            If CheckBox_Starting_Interferenced.Checked Then
                If RadioButton_Starting_Interferenced_Slop.Checked Then
                    l_CorrectFactor *= 1.3
                End If
                If RadioButton_Starting_Interferenced_Snow.Checked Then
                    l_CorrectFactor *= 1.5
                End If
                If RadioButton_Starting_Interferenced_PowderSnow.Checked Then
                    l_CorrectFactor *= 1.25
                End If
            End If
            ' Example: 497 * 1.32 = 656.04, which CInt turns into 656.
            l_DistanceNecessary = CInt(l_DistanceSlope * l_CorrectFactor)
            ' l_DistanceNecessary is already an Integer, so the rounding does not change the
            ' value; this line only formats it as text.
            Label_Starting_Necessary_TakeOffDistance.Text = System.Math.Round(CDec(l_DistanceNecessary), 0).ToString

            ' *** TakeOff GroundRoll - Necessary
            Dim l_DeltaTakeOffGroundRollDistance As Integer = 0
            ' Scales the base ground roll by the same ratio as the total distance. Example: a base
            ' ground roll of 200 with a base distance of 400 and a required 656 gives 200 * 1.64 =
            ' 328.
            l_DeltaTakeOffGroundRollDistance = CInt(System.Math.Round(Performance_Distances_TakeOffGroundRollDistance * (l_DistanceNecessary / Performance_Distances_TakeOffDistance), 0))
            Label_Starting_Necessary_TakeOffGroundRollDistance.Text = l_DeltaTakeOffGroundRollDistance.ToString

            ' *** Delta TakeOfDistance
            Dim l_DeltaTakeOffDistance As Integer
            Dim l_DeltaPercentValue As Double
            ' A bad available-distance entry only skips this block. The spare label keeps its text
            ' and color from the last run, and the ground-roll block below still runs.
            Try
                l_DeltaTakeOffDistance = Integer.Parse(TextBox_Starting_Available_TakeOffDistance.Text) - l_DistanceNecessary
                Label_Starting_Spare_TakeOffDistance.Text = l_DeltaTakeOffDistance.ToString
                ' VB's / on two Integers yields a Double, so this is the spare distance as a
                ' fraction of the required distance. Example: 800 available gives 144 / 656 ≈
                ' 0.22. A required distance of 0 gives infinity or NaN instead of an exception.
                ' NaN matches no Is < case and lands in Case Else.
                l_DeltaPercentValue = l_DeltaTakeOffDistance / l_DistanceNecessary

                ' Bands checked in order: negative uses the error color, under 10% OrangeRed,
                ' under 20% Orange, under 30% YellowGreen, and 30% or more the OK color. The
                ' example 0.22 gets YellowGreen.
                Select Case l_DeltaPercentValue
                    Case Is < 0
                        Label_Starting_Spare_TakeOffDistance.BackColor = ColorElements_InputFieldsErrorBack
                    Case Is < 0.1
                        Label_Starting_Spare_TakeOffDistance.BackColor = Drawing.Color.OrangeRed
                    Case Is < 0.2
                        Label_Starting_Spare_TakeOffDistance.BackColor = Drawing.Color.Orange
                    Case Is < 0.3
                        Label_Starting_Spare_TakeOffDistance.BackColor = Drawing.Color.YellowGreen
                    Case Else
                        Label_Starting_Spare_TakeOffDistance.BackColor = ColorElements_InputFieldsOkBack
                End Select

            Catch ex As FormatException
            Catch ex As OverflowException
            End Try

            ' *** Delta TakeOffGroundRoll
            Try
                ' Same margin logic as above, but against the scaled ground roll. Example: 350
                ' available minus 328 needed leaves 22.
                Dim l_DeltaTOGRValue As Integer = Integer.Parse(TextBox_Starting_Available_TakeOffGroundRollDistance.Text) - l_DeltaTakeOffGroundRollDistance
                Label_Starting_Spare_TakeOffGroundRollDistance.Text = l_DeltaTOGRValue.ToString
                ' Example: 22 / 328 ≈ 0.067, which falls in the OrangeRed band.
                l_DeltaPercentValue = l_DeltaTOGRValue / l_DeltaTakeOffGroundRollDistance
                Select Case l_DeltaPercentValue
                    Case Is < 0
                        Label_Starting_Spare_TakeOffGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
                    Case Is < 0.1
                        Label_Starting_Spare_TakeOffGroundRollDistance.BackColor = Drawing.Color.OrangeRed
                    Case Is < 0.2
                        Label_Starting_Spare_TakeOffGroundRollDistance.BackColor = Drawing.Color.Orange
                    Case Is < 0.3
                        Label_Starting_Spare_TakeOffGroundRollDistance.BackColor = Drawing.Color.YellowGreen
                    Case Else
                        Label_Starting_Spare_TakeOffGroundRollDistance.BackColor = ColorElements_InputFieldsOkBack
                End Select
            Catch ex As FormatException
            Catch ex As OverflowException
            End Try


        Catch ex As FormatException
        Catch ex As OverflowException

        Catch ex As Exception
            ' Any exception other than the parse and overflow ones is shown in full in a message
            ' box. The cursor is reset to default first so that a busy cursor is not left showing
            ' over the message.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors CalculateStarting step for step, using the Landing controls and the landing base
    ''' distances. The factors and color bands are identical, so a change to one method usually
    ''' needs the same change in the other.
    ''' </summary>
    Private Sub CalculateLanding()
        Try

            ' *************************
            ' *** Pressure Altitude ***
            ' *************************
            Dim l_ElevationValue As Integer = Integer.Parse(TextBox_Landing_Elevation.Text)
            Dim l_PressureAltValue As Integer = 0

            ' Same QNH correction as for take-off: elevation minus (QNH - 1013) * 28.
            l_PressureAltValue = Convert.ToInt32(System.Math.Round((l_ElevationValue - (Integer.Parse(TextBox_Landing_QNH.Text) - 1013) * 28), 0))
            Label_Landing_PressureAlt.Text = l_PressureAltValue.ToString

            ' *********************************
            ' *** Density Altitude = DAALT ***
            ' *********************************
            Label_Landing_DensityAlt.Text = System.Math.Round((l_PressureAltValue + (120 * (Integer.Parse(TextBox_Landing_Temp.Text) - (15 - l_PressureAltValue / 1000 * 2)))), 0).ToString

            ' ****************************************************************
            ' *** Corrections to Landing Distance and Landing GroundRolls ****
            ' *** Graph 1: should be done in meters                      ****
            ' *** Graph 1: at the moment is using only for table values   ****
            ' *** if more than 3'000m an interpolation has to be donne    ****
            ' ****************************************************************
            Dim l_DistanceSum As Integer = 0
            ' Same exclusive band edges at 1000 and 3000 as for take-off, applied to the landing
            ' base distance.
            Select Case l_PressureAltValue
                Case Is > 3000
                    l_DistanceSum = CInt(Performance_Distances_LandingDistance + 0.18 * Performance_Distances_LandingDistance * (l_PressureAltValue / 1000))
                Case Is > 1000
                    l_DistanceSum = CInt(Performance_Distances_LandingDistance + 0.13 * Performance_Distances_LandingDistance * (l_PressureAltValue / 1000))
                Case Else
                    l_DistanceSum = CInt(Performance_Distances_LandingDistance + 0.1 * Performance_Distances_LandingDistance * (l_PressureAltValue / 1000))

            End Select

            ' ****************************************************************
            ' *** Landing Distance - Corrected for Temperature ***************
            ' *** RWC / REGOLAZIONE DISTANZA TEMPERATURA  **************************
            ' ****************************************************************
            Dim l_DistanceTemp As Integer = 0
            ' Same 1% per degree above the reference temperature as for take-off.
            l_DistanceTemp = CInt(l_DistanceSum + (Integer.Parse(TextBox_Landing_Temp.Text) - (15 - l_PressureAltValue / 1000 * 2)) / 100 * l_DistanceSum)

            ' ************************************************
            ' *** Landing Distance - Corrected for Slope ****
            ' *** RWC / REGOLAZIONE DISTANZA PENDENZA    ***
            ' ************************************************
            Dim l_DistanceSlope As Integer = 0
            ' Same 10% per unit of slope as for take-off.
            l_DistanceSlope = CInt(l_DistanceTemp + 0.1 * Double.Parse(TextBox_Landing_Slope.Text) * l_DistanceTemp)

            ' *************************************************************
            ' *** Landing Distance - Corrected due to Runway Condraints ***
            ' *********************************************************
            Dim l_DistanceNecessary As Integer = 0
            Dim l_CorrectFactor As Double = 1
            If CheckBox_Landing_Gras.Checked Then
                l_CorrectFactor *= 1.2
                If CheckBox_Landing_Gras_Wet.Checked Then
                    l_CorrectFactor *= 1.1
                End If
                If CheckBox_Landing_Gras_Softened.Checked Then
                    l_CorrectFactor *= 1.5
                End If
                If CheckBox_Landing_Gras_Damaged.Checked Then
                    l_CorrectFactor *= 1.1
                End If
                If CheckBox_Landing_Gras_High.Checked Then
                    l_CorrectFactor *= 1.2
                End If
            End If
            If CheckBox_Landing_Interferenced.Checked Then
                If RadioButton_Landing_Interferenced_Slop.Checked Then
                    l_CorrectFactor *= 1.3
                End If
                If RadioButton_Landing_Interferenced_Snow.Checked Then
                    l_CorrectFactor *= 1.5
                End If
                If RadioButton_Landing_Interferenced_PowderSnow.Checked Then
                    l_CorrectFactor *= 1.25
                End If
            End If
            ' The landing surface factors are the same as the take-off ones and multiply in the
            ' same way.
            l_DistanceNecessary = CInt(l_DistanceSlope * l_CorrectFactor)
            Label_Landing_Necessary_LandingDistance.Text = System.Math.Round(CDec(l_DistanceNecessary), 0).ToString

            ' *** Landing GroundRoll - Necessary
            Dim l_DeltaLandingGroundRollDistance As Integer = 0
            ' The base landing ground roll is scaled by required landing distance divided by base
            ' landing distance.
            l_DeltaLandingGroundRollDistance = CInt(System.Math.Round(Performance_Distances_LandingGroundRollDistance * (l_DistanceNecessary / Performance_Distances_LandingDistance), 0))
            Label_Landing_Necessary_LandingGroundRollDistance.Text = l_DeltaLandingGroundRollDistance.ToString

            ' *** Delta Landing Distance
            Dim l_DeltaLandingDistance As Integer
            Dim l_DeltaPercentValue As Double
            Try
                l_DeltaLandingDistance = Integer.Parse(TextBox_Landing_Available_LandingDistance.Text) - l_DistanceNecessary
                Label_Landing_Spare_LandingDistance.Text = l_DeltaLandingDistance.ToString
                ' Fraction of spare landing distance, colored in the bands below; an unparseable
                ' available value leaves the previous text and color.
                l_DeltaPercentValue = l_DeltaLandingDistance / l_DistanceNecessary

                Select Case l_DeltaPercentValue
                    Case Is < 0
                        Label_Landing_Spare_LandingDistance.BackColor = ColorElements_InputFieldsErrorBack
                    Case Is < 0.1
                        Label_Landing_Spare_LandingDistance.BackColor = Drawing.Color.OrangeRed
                    Case Is < 0.2
                        Label_Landing_Spare_LandingDistance.BackColor = Drawing.Color.Orange
                    Case Is < 0.3
                        Label_Landing_Spare_LandingDistance.BackColor = Drawing.Color.YellowGreen
                    Case Else
                        Label_Landing_Spare_LandingDistance.BackColor = ColorElements_InputFieldsOkBack
                End Select

            Catch ex As FormatException
            Catch ex As OverflowException
            End Try

            ' *** Delta LandingGroundRoll
            Try
                Dim l_DeltaLGRValue As Integer = Integer.Parse(TextBox_Landing_Available_LandingGroundRollDistance.Text) - l_DeltaLandingGroundRollDistance
                Label_Landing_Spare_LandingGroundRollDistance.Text = l_DeltaLGRValue.ToString
                ' Margin over the scaled landing ground roll; it uses the same color bands as the
                ' landing distance.
                l_DeltaPercentValue = l_DeltaLGRValue / l_DeltaLandingGroundRollDistance
                Select Case l_DeltaPercentValue
                    Case Is < 0
                        Label_Landing_Spare_LandingGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
                    Case Is < 0.1
                        Label_Landing_Spare_LandingGroundRollDistance.BackColor = Drawing.Color.OrangeRed
                    Case Is < 0.2
                        Label_Landing_Spare_LandingGroundRollDistance.BackColor = Drawing.Color.Orange
                    Case Is < 0.3
                        Label_Landing_Spare_LandingGroundRollDistance.BackColor = Drawing.Color.YellowGreen
                    Case Else
                        Label_Landing_Spare_LandingGroundRollDistance.BackColor = ColorElements_InputFieldsOkBack
                End Select
            Catch ex As FormatException
            Catch ex As OverflowException
            End Try


        Catch ex As FormatException
        Catch ex As OverflowException

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Enables the grass sub-options only while grass is checked. Unchecking grass clears each
    ''' sub-option, and each one that actually changes raises its own CheckStateChanged. So
    ''' CalculateLanding can run several times before the final call below.
    ''' </summary>
    Private Sub CheckBox_Landing_Gras_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Landing_Gras.CheckStateChanged
        If CheckBox_Landing_Gras.Checked Then
            CheckBox_Landing_Gras_Wet.Enabled = True
            CheckBox_Landing_Gras_Softened.Enabled = True
            CheckBox_Landing_Gras_High.Enabled = True
            CheckBox_Landing_Gras_Damaged.Enabled = True
        Else
            CheckBox_Landing_Gras_Wet.Enabled = False
            ' Clearing rather than just disabling keeps hidden ticks from coming back into effect
            ' when grass is checked again.
            CheckBox_Landing_Gras_Wet.Checked = False
            CheckBox_Landing_Gras_Softened.Enabled = False
            CheckBox_Landing_Gras_Softened.Checked = False
            CheckBox_Landing_Gras_High.Enabled = False
            CheckBox_Landing_Gras_High.Checked = False
            CheckBox_Landing_Gras_Damaged.Enabled = False
            CheckBox_Landing_Gras_Damaged.Checked = False
        End If
        ' Guarantees at least one recalculation even when no sub-option changed state.
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' Each grass sub-option change only triggers a recalculation; CalculateLanding itself ignores
    ''' them while grass is unchecked.
    ''' </summary>
    Private Sub CheckBox_Landing_Gras_Wet_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Landing_Gras_Wet.CheckStateChanged
        CalculateLanding()
    End Sub
    Private Sub CheckBox_Landing_Gras_Softened_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Landing_Gras_Softened.CheckStateChanged
        CalculateLanding()
    End Sub
    Private Sub CheckBox_Landing_Gras_High_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Landing_Gras_High.CheckStateChanged
        CalculateLanding()
    End Sub
    Private Sub CheckBox_Landing_Gras_Damaged_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Landing_Gras_Damaged.CheckStateChanged
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' Enables the interference choices only while the box is checked, and clears them when it is
    ''' unchecked. Each cleared radio button raises CheckedChanged and another recalculation.
    ''' </summary>
    Private Sub CheckBox_Landing_Interferenced_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Landing_Interferenced.CheckStateChanged
        If CheckBox_Landing_Interferenced.Checked Then
            RadioButton_Landing_Interferenced_Slop.Enabled = True
            RadioButton_Landing_Interferenced_Snow.Enabled = True
            RadioButton_Landing_Interferenced_PowderSnow.Enabled = True
        Else
            RadioButton_Landing_Interferenced_Slop.Enabled = False
            RadioButton_Landing_Interferenced_Slop.Checked = False
            RadioButton_Landing_Interferenced_Snow.Enabled = False
            RadioButton_Landing_Interferenced_Snow.Checked = False
            RadioButton_Landing_Interferenced_PowderSnow.Enabled = False
            RadioButton_Landing_Interferenced_PowderSnow.Checked = False
        End If
        ' When interference is switched on with nothing chosen, slop is selected by default so
        ' that a factor always applies. The And operators evaluate every operand.
        If Not RadioButton_Landing_Interferenced_Slop.Checked And Not RadioButton_Landing_Interferenced_Snow.Checked And Not RadioButton_Landing_Interferenced_PowderSnow.Checked And CheckBox_Landing_Interferenced.Checked Then
            ' Setting Checked raises the slop CheckedChanged handler, which recalculates before
            ' the call below runs again.
            RadioButton_Landing_Interferenced_Slop.Checked = True
        End If
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the button losing the check and for the one gaining it, so
    ''' switching choices recalculates twice.
    ''' </summary>
    Private Sub RadioButton_Landing_Interferenced_Slop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Landing_Interferenced_Slop.CheckedChanged
        CalculateLanding()
    End Sub
    Private Sub RadioButton_Landing_Interferenced_Snow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Landing_Interferenced_Snow.CheckedChanged
        CalculateLanding()
    End Sub
    Private Sub RadioButton_Landing_Interferenced_PowderSnow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Landing_Interferenced_PowderSnow.CheckedChanged
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' Flags elevations outside -500 to 9999 inclusive. An empty or non-numeric entry throws
    ''' FormatException and is flagged too. The color is only a warning: CalculateLanding still runs
    ''' and uses any value that parses, even one out of range.
    ''' </summary>
    Private Sub TextBox_Landing_Elevation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Landing_Elevation.TextChanged
        Try
            ' The text is parsed twice, and Or evaluates both sides; a failure in either parse
            ' goes to the same catch.
            If Integer.Parse(TextBox_Landing_Elevation.Text) > 9999 Or Integer.Parse(TextBox_Landing_Elevation.Text) < -500 Then
                TextBox_Landing_Elevation.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_Landing_Elevation.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException
            TextBox_Landing_Elevation.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException
            TextBox_Landing_Elevation.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' QNH outside 950 to 1050 inclusive is flagged, but it is still used by the calculation when
    ''' it parses.
    ''' </summary>
    Private Sub TextBox_Landing_QNH_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Landing_QNH.TextChanged
        Try
            If Integer.Parse(TextBox_Landing_QNH.Text) > 1050 Or Integer.Parse(TextBox_Landing_QNH.Text) < 950 Then
                TextBox_Landing_QNH.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_Landing_QNH.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException
            TextBox_Landing_QNH.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException
            TextBox_Landing_QNH.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' Temperatures outside -50 to 100 inclusive are flagged. Only whole numbers parse here,
    ''' matching the Integer.Parse in CalculateLanding.
    ''' </summary>
    Private Sub TextBox_Landing_Temp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Landing_Temp.TextChanged
        Try
            If Integer.Parse(TextBox_Landing_Temp.Text) > 100 Or Integer.Parse(TextBox_Landing_Temp.Text) < -50 Then
                TextBox_Landing_Temp.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_Landing_Temp.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException
            TextBox_Landing_Temp.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException
            TextBox_Landing_Temp.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' Slope is parsed as a Double, so fractional values within -5 to 5 are accepted, in the
    ''' current culture's number format.
    ''' </summary>
    Private Sub TextBox_Landing_Slope_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Landing_Slope.TextChanged
        Try
            If Double.Parse(TextBox_Landing_Slope.Text) > 5 Or Double.Parse(TextBox_Landing_Slope.Text) < -5 Then
                TextBox_Landing_Slope.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_Landing_Slope.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException
            TextBox_Landing_Slope.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' Available landing distance outside 0 to 15000 is flagged. A bad entry only blanks nothing:
    ''' CalculateLanding keeps the previous spare label.
    ''' </summary>
    Private Sub TextBox_Landing_Available_LandingDistance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Landing_Available_LandingDistance.TextChanged
        Try
            If Integer.Parse(TextBox_Landing_Available_LandingDistance.Text) > 15000 Or Integer.Parse(TextBox_Landing_Available_LandingDistance.Text) < 0 Then
                TextBox_Landing_Available_LandingDistance.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_Landing_Available_LandingDistance.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException
            TextBox_Landing_Available_LandingDistance.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException
            TextBox_Landing_Available_LandingDistance.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateLanding()
    End Sub
    ''' <summary>
    ''' Same 0 to 15000 check for the available landing ground roll.
    ''' </summary>
    Private Sub TextBox_Landing_Available_LandingGroundRollDistance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Landing_Available_LandingGroundRollDistance.TextChanged
        Try
            If Integer.Parse(TextBox_Landing_Available_LandingGroundRollDistance.Text) > 15000 Or Integer.Parse(TextBox_Landing_Available_LandingGroundRollDistance.Text) < 0 Then
                TextBox_Landing_Available_LandingGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_Landing_Available_LandingGroundRollDistance.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException
            TextBox_Landing_Available_LandingGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException
            TextBox_Landing_Available_LandingGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateLanding()
    End Sub
#End Region

#Region " Menu Items "

    ''' <summary>
    ''' Opens the settings form modally, so this handler blocks until it closes. Any error is
    ''' reported in a message box.
    ''' </summary>
    Private Sub MenuItem_Config_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Config.Click
        Try
            Dim l_AppSettings As New AppSettingsForm()
            l_AppSettings.ShowDialog()
            ' A form shown with ShowDialog is left to its caller to dispose.
            l_AppSettings.Dispose()


        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub MenuItem_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Help.Click
        Try
            ' The help file is looked for next to the file of localAssembly's first module.
            Dim l_LocalAssemblyDirectory As String = IO.Path.GetDirectoryName(localAssembly.GetModules()(0).FullyQualifiedName)
            ' The name is joined with a literal backslash, so the path uses the Windows separator.
            Dim l_HelpFileName As String = l_LocalAssemblyDirectory & "\GAviatorHelp.html"

            ' If the file is absent, only a message naming the full expected path is shown and
            ' nothing is launched.
            If Not (IO.File.Exists(l_HelpFileName)) Then
                MsgBox("GAviator Help is not installed!" & vbCrLf & vbCrLf & _
                 "(Please note: The file " & l_HelpFileName & " is not available! " & _
                 "The GAviator Help can be downloaded from the GAviator-Hmepage!)")
            Else

                ' CreateProcess is given "iexplore" as the application name and the help path,
                ' prefixed with "file:", as the command line.
                Dim lpApplicationName As String = "iexplore"
                Dim lpCommandLine As String = "file:" & l_HelpFileName

                ' New IntPtr is IntPtr.Zero, so all four pointer arguments below are passed as
                ' zero. Inheritance and creation flags are 0, and the last two arguments are
                ' Nothing.
                Dim lpProcessAttributes As New IntPtr
                Dim lpThreadAttributes As New IntPtr
                Dim bInheritHandles As System.Int32 = 0
                Dim dwCreationFlags As System.Int32 = 0
                Dim lpEnvironment As New IntPtr
                Dim lpCurrentDirectory As New IntPtr
                CreateProcess(lpApplicationName, lpCommandLine, lpProcessAttributes, lpThreadAttributes, bInheritHandles, dwCreationFlags, lpEnvironment, lpCurrentDirectory, Nothing, Nothing)
            End If

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

#End Region

#Region " Route Values "

    ''' <summary>
    ''' Only recolors the field and runs no calculation. Values above Me.Performance_MaxAltitude or
    ''' below -1000 get the error color.
    ''' </summary>
    Private Sub TextBox_ALTELEV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_ALTELEV.TextChanged
        ' A lone minus sign gets the normal color, so a negative number being typed is not flagged
        ' after its first character.
        If TextBox_ALTELEV.Text = "-" Then
            TextBox_ALTELEV.BackColor = ColorElements_InputFieldsBack
        Else
            Try
                ' An empty or non-numeric entry, or one too large for an Integer, lands in the
                ' catches below and is flagged.
                If Integer.Parse(TextBox_ALTELEV.Text) > Me.Performance_MaxAltitude Or Integer.Parse(TextBox_ALTELEV.Text) < -1000 Then
                    TextBox_ALTELEV.BackColor = ColorElements_InputFieldsErrorBack
                Else
                    TextBox_ALTELEV.BackColor = ColorElements_InputFieldsBack
                End If

            Catch ex As FormatException
                TextBox_ALTELEV.BackColor = ColorElements_InputFieldsErrorBack
            Catch ex As OverflowException
                TextBox_ALTELEV.BackColor = ColorElements_InputFieldsErrorBack
            End Try
        End If
    End Sub

#End Region

End Class
