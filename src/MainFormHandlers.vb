' Turns the route table bound to DataGridRoute into a fuel plan, writes user-entered altitude,
' wind, power setting and start time back into that table, and opens route files. Each route
' handler casts the grid's DataSource to a DataTable and stops when it has fewer than two rows.
' The editing handlers call InitializeRoute("loadnewroute") before they write. The fuel handler
' instead refuses a route whose first leg still shows "-" as its distance. The fuel button stores
' FuelUsed and FuelComplete on the form, and the tank track bar handler later reads them to colour
' and label the fill level; both then call CalculateWB. Unexpected exceptions are caught per
' handler, which resets the cursor and shows the exception text.
Option Explicit On 


Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "---- Event Handlers ----"

    ''' <summary>
    ''' Splits the route into climb, cruise and descent time, then adds taxi, alternate, holding and
    ''' unusable fuel. Row 0 is skipped because no leg leads into it. A leg counts as descent when
    ''' the previous row's WP is "-&gt;TOD", as climb when its own WP is "-&gt;TOC", and as cruise
    ''' otherwise. Each leg's fuel is minutes / 60 * flow, rounded to one decimal before it is
    ''' summed.
    ''' </summary>
    Private Sub Button_CalculateFuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CalculateFuel.Click

        Try

            Dim DataGridRoute_DataSource As DataTable = CType(DataGridRoute.DataSource, DataTable)

            ' The F variables hold fuel per phase (taxi, climb, cruise, descent, alternate,
            ' holding), and the T variables hold the matching minutes.
            Dim FUc As Double = 0
            Dim FC As Double = 0
            Dim FCr As Double = 0
            Dim FD As Double = 0
            Dim FA As Double = 0
            Dim FH As Double = 0


            Dim TC As Integer = 0
            Dim TCr As Integer = 0
            Dim TD As Integer = 0
            Dim TA As Integer = 0
            Dim TH As Integer = 0
            Dim tmr As Integer

            If DataGridRoute_DataSource Is Nothing Then
                MsgBox("No Route loaded!")
                Exit Sub
            End If
            ' Row 0 is the departure point, so a usable route needs at least one more row to form
            ' a leg.
            If DataGridRoute_DataSource.Rows.Count < 2 OrElse DataGridRoute_DataSource.Rows(1) Is Nothing Then
                MsgBox("No correct Route loaded!")
                Exit Sub
            End If
            ' The message shows that "-" in the first leg's distance means the route has not been
            ' calculated yet, so its TIME_LEG values would be meaningless.
            If DataGridRoute_DataSource.Rows(1).Item("DIST_LEG") = "-" Then
                MsgBox("Please calculate Route first!")
                Exit Sub
            End If

            ' Column 2 of the selected power setting serves as the cruise fuel flow and column 1
            ' as the cruise speed. A SelectedIndex of -1 throws and ends in the outer Catch.
            Dim FFcl As Integer = CInt(Performance_PowerSettings(ComboBox_Powersettings.SelectedIndex, 2))
            Dim TAScr As Integer = CInt(Performance_PowerSettings(ComboBox_Powersettings.SelectedIndex, 1))

            Dim i As Integer
            For i = 0 To DataGridRoute_DataSource.Rows.Count - 1
                If i <> 0 Then

                    ' Descent is decided by the row before, so the leg that starts at the
                    ' top-of-descent point is charged at the descent flow.
                    If DataGridRoute_DataSource.Rows(i - 1).Item("WP") = "->TOD" Then
                        ' TIME_LEG is "hours:minutes". For example, "1:15" gives 1 * 60 + 15 = 75
                        ' minutes, and at a flow of 30 that adds 75 / 60 * 30 = 37.5.
                        Dim tmp_time() As String = Split(DataGridRoute_DataSource.Rows(i).Item("TIME_LEG"), ":")
                        tmr = CInt(CDbl(tmp_time(0)) * 60 + CDbl(tmp_time(1)))
                        TD += tmr
                        FD += Math.Round(tmr / 60 * Performance_DescendRates_FuelFlow, 1)
                    ElseIf DataGridRoute_DataSource.Rows(i).Item("WP") = "->TOC" Then
                        Dim tmp_time() As String = Split(DataGridRoute_DataSource.Rows(i).Item("TIME_LEG"), ":")
                        tmr = CInt(CDbl(tmp_time(0)) * 60 + CDbl(tmp_time(1)))
                        TC += tmr
                        FC += Math.Round(tmr / 60 * Performance_ClimbRates_FuelFlow, 1)
                    Else
                        Dim tmp_time() As String = Split(DataGridRoute_DataSource.Rows(i).Item("TIME_LEG"), ":")
                        tmr = CInt(CDbl(tmp_time(0)) * 60 + CDbl(tmp_time(1)))
                        TCr += tmr
                        FCr += Math.Round(tmr / 60 * FFcl, 1)
                    End If
                End If
            Next

            ' Taxi fuel is a fixed amount that does not depend on the route.
            FUc = Performance_AdditionalFuelForTaxiing

            Dim TAv As String
            ' Index 0 means no alternate was chosen.
            If ComboBox_AlternateAirport.SelectedIndex > 0 Then

                Dim Startposit, Endposit, Length As Integer
                ' The alternate's coordinates are read from the text between the last "[" and "]",
                ' as "lat/long". If there is no "[", Startposit becomes 0 and Endposit -1, so
                ' Substring throws and the outer Catch reports it.
                Startposit = ComboBox_AlternateAirport.Text.LastIndexOf("[") + 1
                Endposit = ComboBox_AlternateAirport.Text.LastIndexOf("]")
                Length = Endposit - Startposit
                TAv = ComboBox_AlternateAirport.Text.Substring(Startposit, Length)
                Dim TA_LatLong() As String = Split(TAv, "/")
                Dim TA_Lat, TA_Long, Dist As Double
                TA_Lat = ConvertGeoMinInGeoDec(TA_LatLong(0))
                TA_Long = ConvertGeoMinInGeoDec(TA_LatLong(1))
                ' The distance is measured from the alternate to the last route row, which is the
                ' destination.
                Dist = DistanceBetweenCoordinates(TA_Lat, TA_Long, _
                            ConvertGeoMinInGeoDec(CStr(DataGridRoute_DataSource.Rows(DataGridRoute_DataSource.Rows.Count - 1).Item("Lat"))), _
                            ConvertGeoMinInGeoDec(CStr(DataGridRoute_DataSource.Rows(DataGridRoute_DataSource.Rows.Count - 1).Item("Long"))))


                ' Minutes = distance / cruise speed * 60. For example, 50 / 100 * 60 = 30 minutes,
                ' and at a flow of 30 that is 30 / 60 * 30 = 15.0 fuel.
                TA = CInt(Dist / TAScr * 60)

                'Calculate FuelUsage for Alternate Airport
                FA = Math.Round(TA / 60 * FFcl, 1)
                Label_Alternatefuel.Text = CStr(FA)

                Label_Alternatefuel_Remark.BackColor = ColorElements_TextNormalBack
                Label_Alternatefuel_Remark.Text = "(" & CStr(TA) _
                            & " min with " & CStr(FFcl) & " " & Units_FuelFlow & ")"
            Else
                ' With no alternate, zero alternate fuel is counted and the remark is highlighted
                ' as an input error.
                Label_Alternatefuel.Text = CStr(0)
                Label_Alternatefuel_Remark.BackColor = ColorElements_InputFieldsErrorBack
                Label_Alternatefuel_Remark.Text = "No Alternate selected!"
            End If


            'Calculate FuelUsage for Alternate Airport Hoveringtime
            '-> 30 minutes currently
            TH = 30
            ' Holding is charged at the cruise flow, so a flow of 30 gives 30 / 60 * 30 = 15.0.
            FH = Math.Round(TH / 60 * FFcl, 1)

            ' FuelUsed counts only what the flight itself burns (taxi, climb, cruise, descent).
            ' FuelComplete adds alternate, holding and unusable fuel, and both are rounded to
            ' whole units. For example, 3 + 5.2 + 37.5 + 4.1 = 49.8, which gives 50.
            FuelUsed = Math.Round(FUc + FC + FCr + FD, 0)
            FuelComplete = Math.Round(FUc + FC + FCr + FD + FA + FH + Performance_TankCapacyNotUsableFuel, 0)

            Label_Taxifuel.Text = CStr(FUc)
            Label_Taxifuel_Remark.Text = "(" & CStr(Performance_AdditionalFuelForTaxiing) & " " & Units_Fuel & " for each start)"
            Label_Climbfuel.Text = CStr(FC)
            Label_Climbfuel_Remark.Text = "(" & CStr(TC) & " min with " & CStr(Performance_ClimbRates_FuelFlow) & " " & Units_FuelFlow & ")"
            Label_Cruisefuel.Text = CStr(FCr)
            Label_Cruisefuel_Remark.Text = "(" & CStr(TCr) & " min with " & CStr(FFcl) & " " & Units_FuelFlow & ")"
            Label_Descendfuel.Text = CStr(FD)
            Label_Descendfuel_Remark.Text = "(" & CStr(TD) & " min with " & CStr(Performance_DescendRates_FuelFlow) & " " & Units_FuelFlow & ")"
            Label_Holding.Text = CStr(FH)
            Label_Holding_Remark.Text = "(" & CStr(TH) & " min with " & CStr(FFcl) & " " & Units_FuelFlow & ")"
            Label_NotUsableFuel.Text = CStr(Performance_TankCapacyNotUsableFuel)
            Label_NotUsableFuel_Remark.Text = "(" & CStr(Performance_TankCapacyNotUsableFuel) & " " & Units_Fuel & " not usable)"

            Label_FuelUsed.Text = CStr(FuelUsed)
            Label_FuelUsed_Remark.Text = Units_Fuel
            Label_FuelComplete.Text = CStr(FuelComplete)
            Label_FuelComplete_Remark.Text = Units_Fuel

            ' The track bar spans from the unusable fuel up to the tank capacity, so its lowest
            ' value is fuel that cannot be used.
            TrackBar_Fuel.Maximum = Performance_TankCapacy
            TrackBar_Fuel.Minimum = Performance_TankCapacyNotUsableFuel
            TrackBar_Fuel.TickFrequency = 10
            ' Red means below the required total, yellow means less than 10 % of capacity above
            ' it, and green is otherwise. With a maximum of 200 and FuelComplete of 120, a value
            ' of 110 is red, 130 is yellow (below 140) and 150 is green.
            If TrackBar_Fuel.Value < FuelComplete Then
                TrackBar_Fuel.BackColor = ColorElements_InputFieldsErrorBack
            ElseIf TrackBar_Fuel.Value < FuelComplete + (TrackBar_Fuel.Maximum * 0.1) Then
                TrackBar_Fuel.BackColor = Color.Yellow
            Else
                TrackBar_Fuel.BackColor = ColorElements_InputFieldsOkBack
            End If

            ' With a value of 150, a maximum of 200 and FuelComplete of 120, this shows "150
            ' <unit> (75 %) = 30 <unit> Spare". The spare is negative when the tank holds less
            ' than required.
            Label_TankFill_Remark_1.Text = CStr(TrackBar_Fuel.Value) & " " & Units_Fuel _
                            & " (" & CStr(Math.Round(TrackBar_Fuel.Value / TrackBar_Fuel.Maximum * 100, 0)) & " %)  = " _
                            & CStr(Math.Round(TrackBar_Fuel.Value - FuelComplete, 0)) & " " & Units_Fuel & " Spare"

            ' The tank weight is the fuel amount times the unit weight per fuel unit. It is set
            ' before CalculateWB is called.
            Label_MomentTank_Weight.Text = CStr(Math.Round(TrackBar_Fuel.Value * Units_FuelWeight, 0))
            CalculateWB()
        Catch ex As Exception
            ' Resets a wait cursor that may have been set before the exception was raised.
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the colouring and labelling of the fuel calculation whenever the slider moves. It
    ''' compares against the FuelComplete kept from the last fuel calculation, so the colours only
    ''' mean something after Button_CalculateFuel has run. Maximum / 10 gives the same margin as
    ''' Maximum * 0.1 above.
    ''' </summary>
    Private Sub TrackBar_Fuel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar_Fuel.ValueChanged

        Try

            If TrackBar_Fuel.Value < Me.FuelComplete Then
                TrackBar_Fuel.BackColor = ColorElements_InputFieldsErrorBack
            ElseIf TrackBar_Fuel.Value < FuelComplete + (TrackBar_Fuel.Maximum / 10) Then
                TrackBar_Fuel.BackColor = Color.Yellow
            Else
                TrackBar_Fuel.BackColor = ColorElements_InputFieldsOkBack
            End If


            Label_TankFill_Remark_1.Text = CStr(TrackBar_Fuel.Value) & " " & Units_Fuel _
                            & " (" & CStr(Math.Round(TrackBar_Fuel.Value / TrackBar_Fuel.Maximum * 100, 0)) & " %)  = " _
                            & CStr(Math.Round(TrackBar_Fuel.Value - FuelComplete, 0)) & " " & Units_Fuel & " Spare"

            Label_MomentTank_Weight.Text = CStr(Math.Round(TrackBar_Fuel.Value * Units_FuelWeight, 0))
            CalculateWB()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Copies altitude, wind direction and wind speed from the text boxes into the route. Index 0
    ''' of ComboBox_ValuesForLegs targets every row, and index n targets row n - 1. A box containing
    ''' "-" leaves that column unchanged. Validation stops at the first bad value, so in all-rows
    ''' mode the earlier rows keep what was already written.
    ''' </summary>
    Private Sub Button_SetValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetValues.Click

        Try
            Dim DataGridRoute_DataSource As DataTable = CType(DataGridRoute.DataSource, DataTable)

            If DataGridRoute_DataSource Is Nothing Then
                MsgBox("No Route loaded!")
                Exit Sub
            End If
            If DataGridRoute_DataSource.Rows.Count < 2 OrElse DataGridRoute_DataSource.Rows(1) Is Nothing Then
                MsgBox("No correct Route loaded!")
                Exit Sub
            End If

            ' InitializeRoute runs before any input is checked, so it runs even when an input is
            ' rejected later.
            InitializeRoute("loadnewroute")

            ' In all-rows mode the loop starts at 0, so the departure row is written too.
            If ComboBox_ValuesForLegs.SelectedIndex = 0 Then
                Dim i As Integer
                For i = 0 To DataGridRoute_DataSource.Rows.Count - 1

                    'Altitude/Elevation
                    If TextBox_ALTELEV.Text <> "-" Then
                        Try
                            ' Integer.Parse throws FormatException for non-numeric text. The inner
                            ' Catch turns that into a specific message, while other errors reach
                            ' the outer Catch.
                            If Integer.Parse(TextBox_ALTELEV.Text) > Performance_MaxAltitude Then
                                MsgBox("Set Altitude is higher than the max. Altitude of the Aircraft!")
                                Cursor.Current = Cursors.Default
                                Exit Sub
                            Else
                                ' The altitude is stored as the text typed, not as the parsed
                                ' number.
                                DataGridRoute_DataSource.Rows(i).Item("ALT_ELEV") = TextBox_ALTELEV.Text
                            End If

                        Catch formatEx As FormatException
                            Cursor.Current = Cursors.Default
                            MsgBox("Set Altitude/Elevation is not valid!")
                            Exit Sub
                        End Try
                    End If

                    'Wind direction
                    If TextBox_WD.Text <> "-" Then
                        Try
                            Dim WD As Integer = Integer.Parse(TextBox_WD.Text)
                            ' Wind direction must be a whole degree from 0 to 359, and
                            ' FormatDegrees turns it into the column's text form.
                            If WD > 359 Or WD < 0 Then
                                MsgBox("Set WD is not valid" & vbNewLine & "(0 <= WD <= 359)!")
                                Cursor.Current = Cursors.Default
                                Exit Sub
                            Else
                                DataGridRoute_DataSource.Rows(i).Item("WD") = FormatDegrees(WD)
                            End If
                        Catch formatEx As FormatException
                            Cursor.Current = Cursors.Default
                            MsgBox("Set WD is not valid!")
                            Exit Sub
                        End Try
                    End If
                    'Wind velocity
                    If TextBox_WV.Text <> "-" Then
                        Try
                            Dim WV As Integer = Integer.Parse(TextBox_WV.Text)
                            ' Wind speed is limited to 0 through 60 and stored as an integer.
                            If WV > 60 Or WV < 0 Then
                                Cursor.Current = Cursors.Default
                                MsgBox("Set WV is not valid" & vbNewLine & "(0 <= WV <= 60)!")
                                Exit Sub
                            Else
                                DataGridRoute_DataSource.Rows(i).Item("WV") = WV
                            End If
                        Catch formatEx As FormatException
                            Cursor.Current = Cursors.Default
                            MsgBox("Set WV is not valid!")
                            Exit Sub
                        End Try
                    End If
                Next
            ElseIf ComboBox_ValuesForLegs.SelectedIndex > 0 Then
                'Altitude/Elevation
                If TextBox_ALTELEV.Text <> "-" Then
                    Try
                        If Integer.Parse(TextBox_ALTELEV.Text) > Performance_MaxAltitude Then
                            Cursor.Current = Cursors.Default
                            MsgBox("Set Altitude is higher than the max. Altitude of the Aircraft!")
                            Exit Sub
                        Else
                            ' The combo entry is shifted by one because entry 0 stands for all
                            ' rows. Entry 3, for example, edits row 2.
                            DataGridRoute_DataSource.Rows(ComboBox_ValuesForLegs.SelectedIndex - 1).Item("ALT_ELEV") = TextBox_ALTELEV.Text
                        End If
                    Catch formatEx As FormatException
                        Cursor.Current = Cursors.Default
                        MsgBox("Set Altitude/Elevation is not valid!")
                        Exit Sub
                    End Try
                End If
                'Wind direction
                If TextBox_WD.Text <> "-" Then
                    Try
                        Dim WD As Integer = Integer.Parse(TextBox_WD.Text)
                        If WD > 359 Or WD < 0 Then
                            Cursor.Current = Cursors.Default
                            MsgBox("Set WD is not valid" & vbNewLine & "(0 <= WD <= 359)!")
                            Exit Sub
                        Else
                            DataGridRoute_DataSource.Rows(ComboBox_ValuesForLegs.SelectedIndex - 1).Item("WD") = FormatDegrees(WD)
                        End If
                    Catch formatEx As FormatException
                        Cursor.Current = Cursors.Default
                        MsgBox("Set WD is not valid!")
                        Exit Sub
                    End Try
                End If
                'Wind velocity
                If TextBox_WV.Text <> "-" Then
                    Try
                        Dim WV As Integer = Integer.Parse(TextBox_WV.Text)
                        If WV > 60 Or WV < 0 Then
                            Cursor.Current = Cursors.Default
                            MsgBox("Set WV is not valid" & vbNewLine & "(0 <= WV <= 60)!")
                            Exit Sub
                        Else
                            DataGridRoute_DataSource.Rows(ComboBox_ValuesForLegs.SelectedIndex - 1).Item("WV") = WV
                        End If
                    Catch formatEx As FormatException
                        Cursor.Current = Cursors.Default
                        MsgBox("Set WV is not valid!")
                        Exit Sub
                    End Try
                End If
            Else
                ' Reached only with a negative index, that is, when nothing is selected in the
                ' combo box.
                MsgBox("Internal Error (38771)")
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the cruise speed of the newly chosen power setting into TAS for every row except the
    ''' departure row. It exits silently when no usable route is loaded, because changing the combo
    ''' box alone is not an error.
    ''' </summary>
    Private Sub ComboBox_Powersettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Powersettings.SelectedIndexChanged

        Try
            Dim DataGridRoute_DataSource As DataTable = CType(DataGridRoute.DataSource, DataTable)


            If DataGridRoute_DataSource Is Nothing Then
                Exit Sub
            End If
            If DataGridRoute_DataSource.Rows.Count < 2 OrElse DataGridRoute_DataSource.Rows(1) Is Nothing Then
                Exit Sub
            End If
            InitializeRoute("loadnewroute")

            Dim tas As Integer = CInt(Performance_PowerSettings(ComboBox_Powersettings.SelectedIndex, 1))

            Dim i As Integer
            For i = 1 To DataGridRoute_DataSource.Rows.Count - 1
                DataGridRoute_DataSource.Rows(i).Item("TAS") = tas
            Next

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the departure time as the ETO of row 0 after resetting the route through
    ''' InitializeRoute.
    ''' </summary>
    Private Sub Button_SetStartTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetStartTime.Click

        Try
            Dim DataGridRoute_DataSource As DataTable = CType(DataGridRoute.DataSource, DataTable)
            If DataGridRoute_DataSource Is Nothing Then
                MsgBox("No Route loaded!")
                Exit Sub
            End If
            If DataGridRoute_DataSource.Rows.Count < 2 OrElse DataGridRoute_DataSource.Rows(1) Is Nothing Then
                MsgBox("No correct Route loaded!")
                Exit Sub
            End If

            InitializeRoute("loadnewroute")

            Try
                ' DateTime.Parse only checks the input. The original text, not the parsed value,
                ' is stored in ETO.
                Dim tmpTime As DateTime = DateTime.Parse(TextBox_StartTime.Text)
                DataGridRoute_DataSource.Rows(0).Item("ETO") = TextBox_StartTime.Text
            Catch formatEx As FormatException
                Cursor.Current = Cursors.Default
                MsgBox("Set Time is not a valid time" & vbNewLine & " (Format is hour : minute)!")
                Exit Sub
            End Try

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the file selector for .rt2 route files, starting in RouteFolder or, when that is
    ''' empty, in the folder of the assembly's first module. LoadRouteFile runs only when the dialog
    ''' returns OK, and the dialog is disposed afterwards.
    ''' </summary>
    Private Sub Button_OpenRouteFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_OpenRouteFile.Click

        Try
            Dim fsd As New FileSelectorForm
            fsd.Button_Select.Text = "Load Route File"
            fsd.ComboBox_FileFilter.Items.Add("OziCE-Routes (*.rt2)")
            fsd.showFoldersOnly = False
            If RouteFolder = "" Then
                ' The path of the first module's file, reduced to its directory, serves as the
                ' default folder.
                fsd.InitialFolder = IO.Path.GetDirectoryName(localAssembly.GetModules()(0).FullyQualifiedName)
            Else
                fsd.InitialFolder = RouteFolder
            End If
            If fsd.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadRouteFile(fsd.FileNameSelected)
            End If
            fsd.Dispose()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

#End Region

End Class
