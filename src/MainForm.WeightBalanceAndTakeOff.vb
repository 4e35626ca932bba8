' Recomputes the weight-and-balance summary for takeoff and landing, and validates the
' takeoff-condition inputs, using the form's text boxes and labels as both input and output.
' CalculateWB parses the empty-aircraft, tank and five station weights and arms and sums them into
' a takeoff weight and an arm. It checks both against limits and against the envelope polygon,
' then repeats the work for landing with burned fuel subtracted. Later steps parse label text that
' earlier steps wrote, so the order of the blocks matters. Each takeoff-condition handler shown
' colors or enables its controls and then calls CalculateStarting.
Imports System.Resources

Partial Public Class MainForm
Inherits System.Windows.Forms.Form

#Region " Calculate WeightandBalance"
    ''' <summary>
    ''' Every result is written back into label text and colors; nothing is returned. Each block has
    ''' its own FormatException catch, so one bad field only marks its own area and later blocks
    ''' still run, often reading whatever text an earlier block left behind.
    ''' </summary>
    Private Sub CalculateWB()
        Try
            ' FuelAdded decides whether the landing half runs. The four OK flags become True only
            ' when their own limit check passes, and the envelope test runs only when both flags
            ' of a phase are True.
            Dim FuelAdded As Boolean = False
            Dim OK_Start_Weight As Boolean
            Dim OK_Start_Moment As Boolean
            Dim OK_Landing_Weight As Boolean
            Dim OK_Landing_Moment As Boolean
            'Check if fuel is added, if not show "No Route selected" of the five values
            Label_WB_NoRoute.Visible = True
            ' This is a plain string comparison, so only the exact text "0" counts as no fuel; any
            ' other text, even "0.0", enables the landing calculation.
            If Not Label_FuelComplete.Text = "0" Then
                FuelAdded = True
                Label_WB_NoRoute.Visible = False
            End If
            ' Copies the unit shown on the main weight label to the two other unit labels, so all
            ' weight figures show the same unit.
            Label_WeightUnit2.Text = Label_WeightUnit.Text
            Label_WeightUnit3.Text = Label_WeightUnit.Text

            Try
                ' The station weight must lie within the station's min/max labels. With max 100
                ' and min 0, an entry of 120 turns the box to the error color. Because Or
                ' evaluates both sides, all four parses run. A non-numeric entry raises
                ' FormatException, which also marks both weight sums as errors, since those sums
                ' cannot be built from it.
                If Double.Parse(TextBox_Moment1_Weight.Text) > Double.Parse(Label_Moment1_Weight_Max.Text) Or Double.Parse(TextBox_Moment1_Weight.Text) < Double.Parse(Label_Moment1_Weight_Min.Text) Then
                    TextBox_Moment1_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Else : TextBox_Moment1_Weight.BackColor = ColorElements_InputFieldsBack
                End If
            Catch ex As FormatException
                TextBox_Moment1_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
            End Try
            Try
                ' Same range check and error handling as station 1, using station 2's min/max
                ' labels.
                If Double.Parse(TextBox_Moment2_Weight.Text) > Double.Parse(Label_Moment2_Weight_Max.Text) Or Double.Parse(TextBox_Moment2_Weight.Text) < Double.Parse(Label_Moment2_Weight_Min.Text) Then

                    TextBox_Moment2_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Else : TextBox_Moment2_Weight.BackColor = ColorElements_InputFieldsBack
                End If
            Catch ex As FormatException
                TextBox_Moment2_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
            End Try
            Try
                ' Same range check and error handling for station 3.
                If Double.Parse(TextBox_Moment3_Weight.Text) > Double.Parse(Label_Moment3_Weight_Max.Text) Or Double.Parse(TextBox_Moment3_Weight.Text) < Double.Parse(Label_Moment3_Weight_Min.Text) Then
                    TextBox_Moment3_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Else : TextBox_Moment3_Weight.BackColor = ColorElements_InputFieldsBack
                End If
            Catch ex As FormatException
                TextBox_Moment3_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
            End Try
            Try
                ' Same range check and error handling for station 4.
                If Double.Parse(TextBox_Moment4_Weight.Text) > Double.Parse(Label_Moment4_Weight_Max.Text) Or Double.Parse(TextBox_Moment4_Weight.Text) < Double.Parse(Label_Moment4_Weight_Min.Text) Then
                    TextBox_Moment4_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Else : TextBox_Moment4_Weight.BackColor = ColorElements_InputFieldsBack
                End If
            Catch ex As FormatException
                TextBox_Moment4_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
            End Try
            Try
                ' Same range check and error handling for station 5.
                If Double.Parse(TextBox_Moment5_Weight.Text) > Double.Parse(Label_Moment5_Weight_Max.Text) Or Double.Parse(TextBox_Moment5_Weight.Text) < Double.Parse(Label_Moment5_Weight_Min.Text) Then
                    TextBox_Moment5_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Else : TextBox_Moment5_Weight.BackColor = ColorElements_InputFieldsBack
                End If
            Catch ex As FormatException
                TextBox_Moment5_Weight.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
            End Try

            ' The takeoff flags are reset on every run, so a pass from an earlier call never
            ' carries over.
            OK_Start_Weight = False
            OK_Start_Moment = False
            Try
                ' Takeoff weight is empty + tank + the five stations: 600 + 72 + 80 + 70 + 0 + 0 +
                ' 10 = 832. Element 4 of WeightBalance_Moments_EmptyAircraft is the upper bound.
                ' If any part fails to parse, the label keeps its previous text and only its color
                ' changes.
                Label_WeightSum_Start.Text = CStr(Double.Parse(Label_MomentEmpty_Weight.Text) + Double.Parse(Label_MomentTank_Weight.Text) + Double.Parse(TextBox_Moment1_Weight.Text) + Double.Parse(TextBox_Moment2_Weight.Text) + Double.Parse(TextBox_Moment3_Weight.Text) + Double.Parse(TextBox_Moment4_Weight.Text) + Double.Parse(TextBox_Moment5_Weight.Text))
                If Double.Parse(Label_WeightSum_Start.Text) > CDbl(WeightBalance_Moments_EmptyAircraft(4)) Then
                    Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Else
                    OK_Start_Weight = True
                    Label_WeightSum_Start.BackColor = ColorElements_InputFieldsOkBack
                End If
            Catch ex As FormatException
                Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
            End Try
            Try
                ' Guards the division below. A zero total leaves Label_MomentSum_Start unchanged
                ' instead of writing a Double division result by zero into it.
                If Double.Parse(Label_WeightSum_Start.Text) = 0 Then
                    Label_WeightSum_Start.Text = "0"
                    Exit Try
                End If
                ' The arm is total moment divided by total weight, rounded to two decimals. With
                ' the 832 example, an empty weight of 600 at arm 2.0 and the other 232 at arm 2.5
                ' give (1200 + 580) / 832 = 2.139…, shown as 2.14.
                Label_MomentSum_Start.Text = CStr(Math.Round((Double.Parse(Label_MomentEmpty_Weight.Text) * Double.Parse(Label_MomentEmpty_Arm.Text) + Double.Parse(Label_MomentTank_Weight.Text) * Double.Parse(Label_MomentTank_Arm.Text) + Double.Parse(TextBox_Moment1_Weight.Text) * Double.Parse(Label_Moment1_Arm.Text) + Double.Parse(TextBox_Moment2_Weight.Text) * Double.Parse(Label_Moment2_Arm.Text) + Double.Parse(TextBox_Moment3_Weight.Text) * Double.Parse(Label_Moment3_Arm.Text) + Double.Parse(TextBox_Moment4_Weight.Text) * Double.Parse(Label_Moment4_Arm.Text) + Double.Parse(TextBox_Moment5_Weight.Text) * Double.Parse(Label_Moment5_Arm.Text)) / Double.Parse(Label_WeightSum_Start.Text), 2))
            Catch ex As FormatException
                ' After a parse failure the weight text becomes "0", so the envelope block below
                ' parses a number instead of the bad text.
                Label_WeightSum_Start.Text = "0"
            End Try
            Try
                ' The arm is checked against the envelope's overall arm limits before the finer
                ' polygon test.
                If Double.Parse(Label_MomentSum_Start.Text) > WeightBalance_Envelope_Arm_Max Or Double.Parse(Label_MomentSum_Start.Text) < WeightBalance_Envelope_Arm_Min Then
                    Label_MomentSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Else
                    OK_Start_Moment = True
                    Label_MomentSum_Start.BackColor = ColorElements_InputFieldsOkBack
                End If
            Catch ex As FormatException : Label_MomentSum_Start.BackColor = ColorElements_InputFieldsErrorBack
            End Try
            Try
                ' Only when weight and arm each pass their simple limits is the point tested
                ' inside the envelope polygon, with arm as x and weight as y. This result
                ' overrides the OK colors set above, so a point inside both limits can still be
                ' flagged if it falls outside the polygon.
                If OK_Start_Weight And OK_Start_Moment Then
                    Dim PointinEnvelope As Boolean = GeoFunctions.PointInPolygon(Double.Parse(Label_MomentSum_Start.Text), Double.Parse(Label_WeightSum_Start.Text), WeightBalance_Envelope)
                    If PointinEnvelope = False Then
                        Label_MomentSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                        Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                    Else
                        Label_MomentSum_Start.BackColor = ColorElements_InputFieldsOkBack
                        Label_WeightSum_Start.BackColor = ColorElements_InputFieldsOkBack
                    End If
                End If
            Catch ex As FormatException
                Label_MomentSum_Start.BackColor = ColorElements_InputFieldsErrorBack
                Label_WeightSum_Start.BackColor = ColorElements_InputFieldsErrorBack
            End Try
            OK_Landing_Weight = False
            OK_Landing_Moment = False
            ' Without fuel the landing labels are not touched at all, and they keep the text and
            ' colors from the last run that had fuel.
            If FuelAdded = True Then
                Dim m As Integer = 0
                ' m is the weight of fuel burned. When FuelComplete exceeds the usable fuel
                ' (TrackBar value minus non-usable fuel), the usable amount is used instead. With
                ' TrackBar 100, non-usable 4, FuelComplete 120 and Units_FuelWeight 0.7, the
                ' result is 96 × 0.7 = 67.2, rounded to 67.
                If FuelComplete > TrackBar_Fuel.Value - Performance_TankCapacyNotUsableFuel Then
                    m = CInt(Math.Round(((TrackBar_Fuel.Value - Performance_TankCapacyNotUsableFuel) * Units_FuelWeight), 0))
                Else
                    m = CInt(Math.Round(((FuelComplete) * Units_FuelWeight), 0))
                End If
                Try
                    ' Landing weight is the takeoff sum minus m. In the running example 832 − 67 =
                    ' 765, checked against the same maximum as takeoff.
                    Label_WeightSum_Landing.Text = CStr(Double.Parse(Label_MomentEmpty_Weight.Text) + Double.Parse(Label_MomentTank_Weight.Text) - m + Double.Parse(TextBox_Moment1_Weight.Text) + Double.Parse(TextBox_Moment2_Weight.Text) + Double.Parse(TextBox_Moment3_Weight.Text) + Double.Parse(TextBox_Moment4_Weight.Text) + Double.Parse(TextBox_Moment5_Weight.Text))
                    If Double.Parse(Label_WeightSum_Landing.Text) > CDbl(WeightBalance_Moments_EmptyAircraft(4)) Then
                        Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                    Else
                        OK_Landing_Weight = True
                        Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsOkBack
                    End If
                Catch ex As FormatException
                    Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                    Label_WeightSum_Landing.Text = "0"
                End Try
                Try
                    ' Only the tank term changes for landing: its weight drops by m while its arm
                    ' stays the same. A parse failure resets only the weight text, so the moment
                    ' label keeps its previous value.
                    Label_MomentSum_Landing.Text = CStr(Math.Round((Double.Parse(Label_MomentEmpty_Weight.Text) * Double.Parse(Label_MomentEmpty_Arm.Text) + ((Double.Parse(Label_MomentTank_Weight.Text) - m) * Double.Parse(Label_MomentTank_Arm.Text)) + Double.Parse(TextBox_Moment1_Weight.Text) * Double.Parse(Label_Moment1_Arm.Text) + Double.Parse(TextBox_Moment2_Weight.Text) * Double.Parse(Label_Moment2_Arm.Text) + Double.Parse(TextBox_Moment3_Weight.Text) * Double.Parse(Label_Moment3_Arm.Text) + Double.Parse(TextBox_Moment4_Weight.Text) * Double.Parse(Label_Moment4_Arm.Text) + Double.Parse(TextBox_Moment5_Weight.Text) * Double.Parse(Label_Moment5_Arm.Text)) / Double.Parse(Label_WeightSum_Landing.Text), 2))
                Catch ex As FormatException : Label_WeightSum_Landing.Text = "0"
                End Try
                Try
                    ' Same arm-limit check as for takeoff, applied to the landing arm.
                    If Double.Parse(Label_MomentSum_Landing.Text) > WeightBalance_Envelope_Arm_Max Or Double.Parse(Label_MomentSum_Landing.Text) < WeightBalance_Envelope_Arm_Min Then
                        Label_MomentSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                    Else
                        OK_Landing_Moment = True
                        Label_MomentSum_Landing.BackColor = ColorElements_InputFieldsOkBack
                    End If
                Catch ex As FormatException
                    Label_MomentSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                End Try
                Try
                    ' Same polygon test as for takeoff. It is gated on both landing flags and
                    ' overrides the landing OK colors.
                    If OK_Landing_Weight And OK_Landing_Moment Then
                        Dim PointinEnvelope As Boolean = GeoFunctions.PointInPolygon(Double.Parse(Label_MomentSum_Landing.Text), Double.Parse(Label_WeightSum_Landing.Text), WeightBalance_Envelope)
                        If PointinEnvelope = False Then
                            Label_MomentSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                            Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                        Else
                            Label_MomentSum_Landing.BackColor = ColorElements_InputFieldsOkBack
                            Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsOkBack
                        End If
                    End If
                Catch ex As FormatException
                    Label_MomentSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                    Label_WeightSum_Landing.BackColor = ColorElements_InputFieldsErrorBack
                End Try
            End If


        Catch ex As Exception
            ' Any exception the inner blocks do not catch ends the whole calculation. The cursor
            ' is reset in case a caller set a wait cursor, and the full exception text is shown.
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub
#End Region

#Region " Changed Values calculate Wind S&L and Take-Off"
    ''' <summary>
    ''' The four grass sub-options are usable only while grass is checked. Unchecking grass also
    ''' clears them, so stale sub-options cannot affect the takeoff result. Clearing a checked box
    ''' raises that box's own CheckStateChanged, so CalculateStarting can run several times before
    ''' the final call here.
    ''' </summary>
    Private Sub CheckBox_Starting_Gras_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Starting_Gras.CheckStateChanged
        If CheckBox_Starting_Gras.Checked = True Then
            CheckBox_Starting_Gras_Wet.Enabled = True
            CheckBox_Starting_Gras_Softened.Enabled = True
            CheckBox_Starting_Gras_High.Enabled = True
            CheckBox_Starting_Gras_Damaged.Enabled = True
        Else
            CheckBox_Starting_Gras_Wet.Enabled = False
            CheckBox_Starting_Gras_Wet.Checked = False
            CheckBox_Starting_Gras_Softened.Enabled = False
            CheckBox_Starting_Gras_Softened.Checked = False
            CheckBox_Starting_Gras_High.Enabled = False
            CheckBox_Starting_Gras_High.Checked = False
            CheckBox_Starting_Gras_Damaged.Enabled = False
            CheckBox_Starting_Gras_Damaged.Checked = False
        End If
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' The grass sub-option handlers only trigger a recalculation; their enabled state is managed
    ''' by the grass handler above.
    ''' </summary>
    Private Sub CheckBox_Starting_Gras_Wet_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Starting_Gras_Wet.CheckStateChanged
        CalculateStarting()
    End Sub
    Private Sub CheckBox_Starting_Gras_Softened_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Starting_Gras_Softened.CheckStateChanged
        CalculateStarting()
    End Sub
    Private Sub CheckBox_Starting_Gras_High_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Starting_Gras_High.CheckStateChanged
        CalculateStarting()
    End Sub
    Private Sub CheckBox_Starting_Gras_Damaged_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Starting_Gras_Damaged.CheckStateChanged
        CalculateStarting()
    End Sub

    ''' <summary>
    ''' The three contamination types are enabled only while the contamination box is checked.
    ''' Unchecking it clears all three.
    ''' </summary>
    Private Sub CheckBox_Starting_Interferenced_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Starting_Interferenced.CheckStateChanged
        If CheckBox_Starting_Interferenced.Checked = True Then
            RadioButton_Starting_Interferenced_Slop.Enabled = True
            RadioButton_Starting_Interferenced_Snow.Enabled = True
            RadioButton_Starting_Interferenced_PowderSnow.Enabled = True
        Else
            RadioButton_Starting_Interferenced_Slop.Enabled = False
            RadioButton_Starting_Interferenced_Slop.Checked = False
            RadioButton_Starting_Interferenced_Snow.Enabled = False
            RadioButton_Starting_Interferenced_Snow.Checked = False
            RadioButton_Starting_Interferenced_PowderSnow.Enabled = False
            RadioButton_Starting_Interferenced_PowderSnow.Checked = False
        End If
        ' When contamination is switched on with no type chosen, Slop becomes the default, so a
        ' checked contamination box always has a type. Setting it raises Slop's CheckedChanged,
        ' which recalculates once before the call below.
        If RadioButton_Starting_Interferenced_Slop.Checked = False And RadioButton_Starting_Interferenced_Snow.Checked = False And RadioButton_Starting_Interferenced_PowderSnow.Checked = False And CheckBox_Starting_Interferenced.Checked = True Then
            RadioButton_Starting_Interferenced_Slop.Checked = True
        End If
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so switching
    ''' type runs CalculateStarting twice.
    ''' </summary>
    Private Sub RadioButton_Starting_Interferenced_Slop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Starting_Interferenced_Slop.CheckedChanged
        CalculateStarting()
    End Sub
    Private Sub RadioButton_Starting_Interferenced_Snow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Starting_Interferenced_Snow.CheckedChanged
        CalculateStarting()
    End Sub
    Private Sub RadioButton_Starting_Interferenced_PowderSnow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Starting_Interferenced_PowderSnow.CheckedChanged
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' Elevation must be a whole number from −500 to 9999. Empty or non-numeric text gives
    ''' FormatException, and values beyond the Integer range give OverflowException; both mark the
    ''' box. The recalculation runs even for invalid input, so CalculateStarting has to cope with
    ''' it.
    ''' </summary>
    Private Sub TextBox_Starting_Elevation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Starting_Elevation.TextChanged
        Try
            If Integer.Parse(TextBox_Starting_Elevation.Text) > 9999 Or Integer.Parse(TextBox_Starting_Elevation.Text) < -500 Then
                TextBox_Starting_Elevation.BackColor = ColorElements_InputFieldsErrorBack
            Else : TextBox_Starting_Elevation.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException : TextBox_Starting_Elevation.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException : TextBox_Starting_Elevation.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' QNH is accepted as a whole number from 950 to 1050. Outside that range, or when not
    ''' parseable, the box is colored as an error and the recalculation still runs.
    ''' </summary>
    Private Sub TextBox_Starting_QNH_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Starting_QNH.TextChanged
        Try
            If Integer.Parse(TextBox_Starting_QNH.Text) > 1050 Or Integer.Parse(TextBox_Starting_QNH.Text) < 950 Then
                TextBox_Starting_QNH.BackColor = ColorElements_InputFieldsErrorBack
            Else : TextBox_Starting_QNH.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException : TextBox_Starting_QNH.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException : TextBox_Starting_QNH.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' Temperature is accepted as a whole number from −50 to 100.
    ''' </summary>
    Private Sub TextBox_Starting_Temp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Starting_Temp.TextChanged
        Try
            If Integer.Parse(TextBox_Starting_Temp.Text) > 100 Or Integer.Parse(TextBox_Starting_Temp.Text) < -50 Then
                TextBox_Starting_Temp.BackColor = ColorElements_InputFieldsErrorBack
            Else : TextBox_Starting_Temp.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException : TextBox_Starting_Temp.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException : TextBox_Starting_Temp.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' Slope is parsed as Double, so decimals such as 1.5 are accepted, within −5 to 5. Only
    ''' FormatException is caught here.
    ''' </summary>
    Private Sub TextBox_Starting_Slope_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Starting_Slope.TextChanged
        Try
            If Double.Parse(TextBox_Starting_Slope.Text) > 5 Or Double.Parse(TextBox_Starting_Slope.Text) < -5 Then
                TextBox_Starting_Slope.BackColor = ColorElements_InputFieldsErrorBack
            Else : TextBox_Starting_Slope.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException : TextBox_Starting_Slope.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' Available takeoff distance must be a whole number from 0 to 15000.
    ''' </summary>
    Private Sub TextBox_Starting_Available_TakeOffDistance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Starting_Available_TakeOffDistance.TextChanged
        Try
            If Integer.Parse(TextBox_Starting_Available_TakeOffDistance.Text) > 15000 Or Integer.Parse(TextBox_Starting_Available_TakeOffDistance.Text) < 0 Then
                TextBox_Starting_Available_TakeOffDistance.BackColor = ColorElements_InputFieldsErrorBack
            Else : TextBox_Starting_Available_TakeOffDistance.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException : TextBox_Starting_Available_TakeOffDistance.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException : TextBox_Starting_Available_TakeOffDistance.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateStarting()
    End Sub
    ''' <summary>
    ''' The available ground roll distance uses the same 0 to 15000 range as the takeoff distance.
    ''' </summary>
    Private Sub TextBox_Starting_Available_TakeOffGroundRollDistance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Starting_Available_TakeOffGroundRollDistance.TextChanged
        Try
            If Integer.Parse(TextBox_Starting_Available_TakeOffGroundRollDistance.Text) > 15000 Or Integer.Parse(TextBox_Starting_Available_TakeOffGroundRollDistance.Text) < 0 Then
                TextBox_Starting_Available_TakeOffGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
            Else : TextBox_Starting_Available_TakeOffGroundRollDistance.BackColor = ColorElements_InputFieldsBack
            End If
        Catch ex As FormatException : TextBox_Starting_Available_TakeOffGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
        Catch ex As OverflowException : TextBox_Starting_Available_TakeOffGroundRollDistance.BackColor = ColorElements_InputFieldsErrorBack
        End Try
        CalculateStarting()
    End Sub
#End Region


End Class
