' Builds the outputs of a planned route, the route file and two charts, from the DataTables bound
' to the waypoint and route grids. It also resets the fuel labels and recalculates weight and
' balance when inputs change. The route grid's rows are the shared state. Saving writes one W line
' per row, and the route chart sums TIME_LEG and reads DIST_SUM per row. The weight-and-balance
' chart reads the sums already shown in labels, and whether Label_WB_NoRoute is visible decides if
' a landing point is plotted.
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml.Serialization
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Variables "
#End Region

#Region " Form Controls "
    '
#End Region

    Private Sub ComboBox_SetStartTimeSwitch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_SetStartTimeSwitch.SelectedIndexChanged
        Dim Result As Date
        Try
            If ComboBox_SetStartTimeSwitch.Text = "00:00" Then
                Me.TextBox_StartTime.Text = "00:00"
                Exit Sub
            End If
            If ComboBox_SetStartTimeSwitch.Text = "UTC" Then
                Dim NowUTC As Date = Date.UtcNow
                ' Going through ToShortTimeString drops the seconds, and the HH:mm format then
                ' gives 24-hour time whatever the culture's short time pattern is, e.g. 14:37:52
                ' becomes "14:37".
                Result = CDate((NowUTC).ToShortTimeString)
                Me.TextBox_StartTime.Text = Result.ToString("HH:mm")
                Exit Sub
            End If
            If ComboBox_SetStartTimeSwitch.Text = "Local" Then
                Dim NowLocal As Date = Date.Now
                Result = CDate((NowLocal).ToShortTimeString)
                Me.TextBox_StartTime.Text = Result.ToString("HH:mm")
                Exit Sub
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub ComboBox_OrderBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_OrderBy.SelectedIndexChanged
        'reorder grid control (wp append in select dialog)
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim table As DataTable = CType(DataGridWaypoint.DataSource, DataTable)
            If table Is Nothing Then
                MsgBox("No Waypoints loaded!") 'no waypoints loaded
            ElseIf table.Rows.Count = 0 Then
                MsgBox("No correct Waypoints loaded!") 'no rows in table
            Else
                Dim dv As DataView = table.DefaultView
                ' The selected item is used as a column name. Since the grid shows the table's
                ' DefaultView, sorting it ascending reorders the visible rows without changing
                ' their order in the table.
                dv.Sort = ComboBox_OrderBy.SelectedItem & " ASC"
                ' AcceptChanges also commits any pending row edits, so they can no longer be
                ' rejected afterwards.
                table.AcceptChanges()
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_SaveRoute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SaveRoute.Click
        Try
            Dim dlg As New FileSelectorForm
            dlg.Button_Select.Text = "Save Route File to Folder"
            dlg.ComboBox_FileFilter.Items.Add("Folders")
            dlg.showFoldersOnly = True
            ' The dialog only picks a folder; the file name is taken from the current route file's
            ' base name, not chosen by the user.
            dlg.InitialFolder = System.IO.Path.GetDirectoryName(ActualRouteFileName)
            If dlg.ShowDialog = DialogResult.OK Then
                ' The result is "<folder>\<route base name>" followed by a fixed suffix and the
                ' .rt2 extension, so saving again overwrites the same file.
                Dim savename As String = dlg.FileNameSelected & "\" & System.IO.Path.GetFileNameWithoutExtension(ActualRouteFileName) & "-GAviator.rt2"
                ' The message appears only when SaveRouteFile returns True; its own messages cover
                ' the other outcomes.
                If SaveRouteFile(savename) Then MsgBox("Route saved as " & vbNewLine & savename)
            End If
            dlg.Dispose()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Function SaveRouteFile(ByVal routeFileName As String) As Boolean
        'http://www.oziexplorer3.com/eng/help/rte_format.html
        ' H1,OziExplorer Route_2 File Version 1.0
        ' H2,Map Datum
        ' H3,<Your Route  Name ie Route_001>,<Route Nr. ie 2>,<Route Colour ie Black 1-17>,<Route No Record ie 0>, <Untick Copy to GPS Lists tool box default – 0, set =1 to Tick>
        'get route
        Dim SR As StreamWriter = File.CreateText(routeFileName)
        ' CreateText runs before this Try, so a failure to open the file is caught by the caller's
        ' handler. Both paths below close the writer so the file is not left locked, and only a
        ' complete write returns True.
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim tableR As DataTable = CType(DataGridRoute.DataSource, DataTable)
            If tableR Is Nothing Then
                MsgBox("No Route loaded!") 'no waypoints loaded
            ElseIf tableR.Rows.Count < 2 Then
                ' At least two rows are needed because every row except the last reads TH, GS and
                ' the waypoint name from the row after it.
                MsgBox("No correct Route loaded!") 'fewer than two rows in table
            Else
                'prepare the rt2 file
                SR.WriteLine("H1,OziExplorer CE Route2 File Version 1.0")
                SR.WriteLine("H2,WGS 84")
                Dim actualDate As Date = Date.Now
                ' The H3 line's first field is a timestamp standing in for the route name, and the
                ' route number field is left empty.
                SR.WriteLine("H3," & actualDate.ToShortDateString & " " & actualDate.ToLongTimeString & ",,0") 'Route  Name ie Route_001>,<Route Nr. ie 2>,<Route Colour ie Black 1-17>,<Route No
                Dim wp As String
                For i As Integer = 0 To tableR.Rows.Count - 1
                    'OziEx converts .wpt names < 6 chars ,A001,A002 ,A102,A103,A104,A305 to wp-001,wp-002 .. wp-005,wp-006
                    Dim c As Double = Double.Parse(CStr(tableR.Rows(i)("ID"))) / 10
                    Dim ic As Integer
                    ' ic is 1 when ID divided by 10 has a fractional part, e.g. ID 20 gives 2.0
                    ' and ic 0, ID 23 gives 2.3 and ic 1. It becomes the last field of the W line.
                    If (c - (Math.Floor(c))) = 0 Then
                        ic = 0
                    Else
                        ic = 1
                    End If
                    wp = ""
                    ' The last row has no next leg, so its label carries only the ETO and its own
                    ' altitude with the altitude unit.
                    If i = tableR.Rows.Count - 1 Then
                        wp = Replace(CStr(tableR.Rows(i)("WP")), ",", "") & " (" & tableR.Rows(i)("ETO") & ";" & tableR.Rows(i)("ALT_ELEV") & Units_Altitude & ")"
                    Else
                        Dim desc As String = ""
                        ' The checks run in order. A next row named "->TOC" gives CLIMB, then a
                        ' current row "->TOD" gives DESCEND, and anything else gives CRUISE at
                        ' this row's altitude.
                        If tableR.Rows(i + 1)("WP") = "->TOC" Then
                            desc = "CLIMB to " & tableR.Rows(i + 1)("ALT_ELEV") & Units_Altitude
                        ElseIf tableR.Rows(i)("WP") = "->TOD" Then
                            If i = tableR.Rows.Count - 2 Then
                                ' When the row after the TOD is the final one, 1000 is added to
                                ' that row's ALT_ELEV before concatenation, because + binds
                                ' tighter than &. For example 500 gives "~ 1500".
                                desc = "DESCEND to traffic circuit ~ " & tableR.Rows(i + 1)("ALT_ELEV") + 1000 & Units_Altitude
                            Else
                                desc = "DESCEND to " & tableR.Rows(i + 1)("ALT_ELEV") & Units_Altitude
                            End If
                        Else
                            desc = "CRUISE at " & tableR.Rows(i)("ALT_ELEV") & Units_Altitude
                        End If
                        ' TH and GS come from the next row, i.e. the leg that starts at this
                        ' point. Commas are stripped from the name because commas separate the
                        ' fields of the line.
                        wp = Replace(CStr(tableR.Rows(i)("WP")), ",", "") & " (" & tableR.Rows(i)("ETO") & ";" & desc & ";TH=" & tableR.Rows(i + 1)("TH") & ";GS=" & tableR.Rows(i + 1)("GS") & ")"
                    End If
                    ' Coordinates are converted by GeoFunctions.ConvertGeoMinInGeoDec, and any
                    ' comma decimal separator becomes a dot so the number cannot split into two
                    ' fields.
                    SR.WriteLine("W," & wp & "," & Replace(CStr(GeoFunctions.ConvertGeoMinInGeoDec(tableR.Rows(i)("Lat"))), ",", ".") & "," & Replace(CStr(GeoFunctions.ConvertGeoMinInGeoDec(tableR.Rows(i)("Long"))), ",", ".") & "," & ic)
                Next
                ' SaveRouteFile stays False unless every row was written, so a missing or too
                ' short route returns False after its message.
                SaveRouteFile = True
            End If

            SR.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            SR.Close()
            SaveRouteFile = False
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Function

    Private Sub Button_ShowChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_ShowChart.Click
        Try
            Dim newChartForm As New ChartWBForm
            newChartForm.envelope = WeightBalance_Envelope
            ' A visible Label_WB_NoRoute means no route fuel has been calculated, so only the
            ' take-off point is passed.
            If Label_WB_NoRoute.Visible = False Then
                Dim points(2, 3) As Double 'fuel, pax, pilot
                ' Each point row holds the moment rounded to 2 decimals, the weight rounded to a
                ' whole number, and a marker: 0 for start, 1 for landing. Double.Parse uses the
                ' current culture, so the labels must be in that format.
                points(0, 0) = Math.Round(Double.Parse(Label_MomentSum_Start.Text), 2)
                points(0, 1) = Math.Round(Double.Parse(Label_WeightSum_Start.Text), 0)
                points(0, 2) = 0
                points(1, 0) = Math.Round(Double.Parse(Label_MomentSum_Landing.Text), 2)
                points(1, 1) = Math.Round(Double.Parse(Label_WeightSum_Landing.Text), 0)
                points(1, 2) = 1
                newChartForm.points = points
            Else
                Dim points(1, 3) As Double 'fuel, pax, pilot
                points(0, 0) = Math.Round(Double.Parse(Label_MomentSum_Start.Text), 2)
                points(0, 1) = Math.Round(Double.Parse(Label_WeightSum_Start.Text), 0)
                points(0, 2) = 0
                newChartForm.points = points
            End If
            newChartForm.labelY = "Weight (" & Units_Weight & ")"
            newChartForm.labelX = "Moment (" & Units_Arm & ")"
            newChartForm.ShowDialog()
            newChartForm.Dispose()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the calculated route to the profile chart: name, summed distance, altitude and summed
    ''' minutes of each row. Without a calculated route the chart gets Nothing and says so itself.
    ''' </summary>
    Private Sub Button_RouteChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_RouteChart.Click
        Try
            Dim newChartForm As New ChartRouteForm
            Dim tableR As DataTable = CType(DataGridRoute.DataSource, DataTable)
            newChartForm.waypoints = Nothing
            ' A "-" in the second row's DIST_LEG is taken to mean the route has not been
            ' calculated, so the chart gets no data.
            If Not (tableR Is Nothing) AndAlso tableR.Rows.Count > 1 AndAlso tableR.Rows(1)("DIST_LEG") <> "-" Then
                Dim waypoints(tableR.Rows.Count - 1, 3) As String
                Dim minutes As Double = 0
                ' The first row is the departure and gets distance "0". Its minutes stay 0 because
                ' TIME_LEG is only summed from row 1 on.
                waypoints(0, 1) = "0"
                For i As Integer = 0 To tableR.Rows.Count - 1
                    If i > 0 Then
                        waypoints(i, 1) = CStr(tableR.Rows(i)("DIST_SUM"))
                        ' TIME_LEG must parse as a TimeSpan. For example, legs "00:12:00" and
                        ' "00:08:30" give cumulative minutes 12 and 20.5.
                        minutes = minutes + TimeSpan.Parse(CStr(tableR.Rows(i)("TIME_LEG"))).TotalMinutes
                    End If
                    waypoints(i, 0) = CStr(tableR.Rows(i)("WP"))
                    waypoints(i, 2) = CStr(tableR.Rows(i)("ALT_ELEV"))
                    waypoints(i, 3) = CStr(minutes)
                Next
                newChartForm.waypoints = waypoints
            End If
            newChartForm.ShowDialog()
            newChartForm.Dispose()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub ComboBox_AlternateAirport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_AlternateAirport.SelectedIndexChanged
        'redraw labels if ComboBox_AlternateAirport changed with empty values
        Me.Label_Taxifuel.Text = 0
        Me.Label_Taxifuel_Remark.Text = ""
        Me.Label_Climbfuel.Text = 0
        Me.Label_Climbfuel_Remark.Text = ""
        Me.Label_Cruisefuel.Text = 0
        Me.Label_Cruisefuel_Remark.Text = ""
        Me.Label_Descendfuel.Text = 0
        Me.Label_Descendfuel_Remark.Text = ""
        Me.Label_Alternatefuel.Text = 0
        Me.Label_Alternatefuel_Remark.Text = ""
        Me.Label_Alternatefuel_Remark.BackColor = ColorElements_TextNormalBack
        Me.Label_Holding.Text = 0
        Me.Label_Holding_Remark.Text = ""
        Me.Label_FuelUsed.Text = 0
        Me.Label_FuelUsed_Remark.Text = ""
        Me.Label_FuelComplete.Text = 0
        Me.Label_FuelComplete_Remark.Text = ""
        ' Showing this label also limits the weight-and-balance chart to the take-off point until
        ' a route is calculated again.
        Me.Label_WB_NoRoute.Visible = True
    End Sub

    ''' <summary>
    ''' Each weight box recalculates on every TextChanged, so a partly typed or empty value reaches
    ''' CalculateWB as well.
    ''' </summary>
    Private Sub TextBox_Moment1_Weight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Moment1_Weight.TextChanged
        CalculateWB()
    End Sub
    Private Sub TextBox_Moment2_Weight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Moment2_Weight.TextChanged
        CalculateWB()
    End Sub
    Private Sub TextBox_Moment3_Weight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Moment3_Weight.TextChanged
        CalculateWB()
    End Sub
    Private Sub TextBox_Moment4_Weight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Moment4_Weight.TextChanged
        CalculateWB()
    End Sub
    Private Sub TextBox_Moment5_Weight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Moment5_Weight.TextChanged
        CalculateWB()
    End Sub
End Class
