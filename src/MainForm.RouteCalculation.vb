' Builds a flight route from the route grid's table: each pair of consecutive points with
' different ALT_ELEV values gets a top-of-climb or top-of-descent row inserted between them. A
' second pass then fills every leg's distance, course, wind correction, heading, ground speed, leg
' time and ETO, and the alternate-airport list is filled from the waypoint grid's table, sorted by
' distance from the route's last point. FindWaypointElevation reads the same waypoint table and
' yields an elevation or the marker "?", which the click handler refuses to calculate with. The
' climb and descent figures come from the form-level performance fields. Option Strict Off is
' needed because row items are added, subtracted and compared late-bound.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.DateTime
Imports System.Media

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region "Windows Designer"
#End Region


    ''' <summary>
    ''' No return type is declared, so the result is an Object: an Integer elevation, the string "?"
    ''' when the name or elevation is unusable, or Nothing after an unexpected exception.
    ''' </summary>
    Private Function FindWaypointElevation(ByVal WP As String)
        Try
            Dim dt_WP As DataTable = CType(DataGridWaypoint.DataSource, DataTable)
            Dim int_Elevation As Integer

            If WP Is Nothing Then
                Return "?"
            End If

            If WP.Length = 0 Then
                Return "?"
            End If

            If dt_WP Is Nothing Then
                Return "?"
            End If

            If dt_WP.Rows.Count = 0 Then
                Return "?"
            End If

            'referenzdatenbank durchsuchen
            Dim i As Integer
            For i = 0 To dt_WP.Rows.Count - 1
                ' Names are compared after trimming. The first matching row decides the result, so
                ' any later rows with the same name are never read.
                If Trim(WP) = Trim(CStr(dt_WP.Rows(i).Item("WP"))) Then
                    Try
                        int_Elevation = Integer.Parse(CStr(dt_WP.Rows(i).Item("ELEV")))
                        ' A value outside -1000..20000 is treated as unknown, and so is exactly 0.
                        ' For example, an ELEV of "0" returns "?", not 0.
                        If int_Elevation < -1000 Or int_Elevation > 20000 Or int_Elevation = 0 Then
                            Return "?"
                        Else
                            Return int_Elevation
                        End If


                    Catch eFormat As FormatException
                        ' An ELEV that is not an integer string (for example "1200ft") also yields
                        ' "?".
                        Return "?"
                    End Try
                End If
            Next

            'If waypoint not found
            If i = dt_WP.Rows.Count Then
                ' Control only reaches here after the loop has run through every row without
                ' returning, so i equals Rows.Count and this branch is always taken for a name
                ' that was not found.
                Return "?"
            End If

        Catch ex As Exception

            ' Other failures, such as a missing WP or ELEV column, show the exception text, and
            ' the function falls through and returns Nothing.
            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())

        End Try

    End Function

    Private Sub Button_CalculateRoute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CalculateRoute.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim dt_Route As DataTable = CType(DataGridRoute.DataSource, DataTable)
            Dim dr_newClimbRow As DataRow
            Dim dr_newDescendRow As DataRow
            Dim i As Integer
            Dim int_diff_waypointelevation As Integer
            Dim dbl_dist_for_climb_descend As Double
            Dim tmp_Geo As String
            Dim tmp_Array() As String
            Dim dbl_DIST_SUM As Double
            Dim int_Powersetting As Integer

            Dim dbl_Timediff_for_climb_descend As Double

            ' At least two rows are needed, because every later step works on a pair made of row
            ' i-1 and row i.
            If dt_Route Is Nothing Then
                MsgBox("No Route loaded!")
            ElseIf dt_Route.Rows.Count < 2 Then
                MsgBox("No correct Route loaded!")
            Else
                ' With an empty combo there is nothing to select, so the message asks for an
                ' aircraft rather than a selection.
                If ComboBox_Powersettings.SelectedIndex = -1 Then
                    Cursor.Current = Cursors.Default
                    If ComboBox_Powersettings.Items.Count = 0 Then
                        MsgBox("Please load Aircraft (for Powersettings) first!")
                        Exit Sub
                    End If

                    MsgBox("Please select used Powersetting first!")
                    Exit Sub
                End If

                ' Column 1 of the chosen power-setting row becomes the TAS for the level leg that
                ' ends at each inserted top of descent.
                int_Powersetting = Performance_PowerSettings(ComboBox_Powersettings.SelectedIndex, 1)

                ' "?" is the unknown-elevation marker produced by FindWaypointElevation; one such
                ' row stops the calculation before the table is changed.
                For i = 0 To dt_Route.Rows.Count - 1
                    If dt_Route.Rows(i).Item("ALT_ELEV") = "?" Then
                        Cursor.Current = Cursors.Default
                        MsgBox("Please set Altitude/Elevation for Waypoint """ & dt_Route.Rows(i).Item("WP") & """!")
                        Exit Sub
                    End If
                Next

                Call InitializeRoute("loadnewroute")

                ' Rows.Count is read again at every Loop While test because rows are inserted
                ' during the loop. Each inserted row moves i so that the same pair is never
                ' processed twice.
                i = 1
                Do
                    ' Example: ALT_ELEV 500 at the previous row and 3500 here gives +3000, which
                    ' is a climb.
                    int_diff_waypointelevation = CInt(dt_Route.Rows(i).Item("ALT_ELEV") - dt_Route.Rows(i - 1).Item("ALT_ELEV"))

                    'if no difference - datasource follow
                    If int_diff_waypointelevation = 0 Then
                        i = i + 1
                    ElseIf int_diff_waypointelevation > 0 Then
                        ' Climb minutes are the altitude difference divided by the climb rate, and
                        ' distance is minutes times TAS/60, each rounded to 0.1. Example: 3000 /
                        ' 500 = 6.0 minutes, and 6.0 × 90/60 = 9.0.
                        dbl_Timediff_for_climb_descend = Math.Round(int_diff_waypointelevation / Performance_ClimbRates_ClimbRate, 1)

                        dbl_dist_for_climb_descend = Math.Round(dbl_Timediff_for_climb_descend * (Performance_ClimbRates_TAS / 60), 1)

                        'Waypoint may only reachable by Climb above Waypoint 
                        If dbl_dist_for_climb_descend > GeoFunctions.DistanceBetweenCoordinates(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Long"))) Then
                            MsgBox("ATTENTION: " & vbNewLine & vbNewLine & "Waypoint " & vbNewLine & "-> '" & dt_Route.Rows(i).Item("WP") & "' with '" & dt_Route.Rows(i).Item("ALT_ELEV") & Units_Altitude & "'" & vbNewLine & "can't be reached directly with the Aircraft-ClimbRate of " & Performance_ClimbRates_ClimbRate & " " & Units_VerticalSpeed & " from " & vbNewLine & "-> '" & dt_Route.Rows(i - 1).Item("WP") & "' with '" & dt_Route.Rows(i - 1).Item("ALT_ELEV") & Units_Altitude & "'" & vbNewLine & vbNewLine & "PLEASE CHECK THE TOC OF THE CREATED ROUTE - MAYBE ROUTE IS NOT CORRECT!")
                        End If

                        ' The top-of-climb row takes the target altitude and the leg's wind. Its
                        ' ID is the previous ID plus one, and IDs are not renumbered afterwards.
                        dr_newClimbRow = dt_Route.NewRow
                        dr_newClimbRow.Item("ID") = dt_Route.Rows(i - 1).Item("ID") + 1
                        dr_newClimbRow.Item("WP") = "->TOC"
                        dr_newClimbRow.Item("WD") = dt_Route.Rows(i).Item("WD")
                        dr_newClimbRow.Item("WV") = dt_Route.Rows(i).Item("WV")
                        dr_newClimbRow.Item("ALT_ELEV") = dt_Route.Rows(i).Item("ALT_ELEV")
                        dr_newClimbRow.Item("TAS") = Performance_ClimbRates_TAS
                        dr_newClimbRow.Item("TC") = GeoFunctions.FormatDegrees(GeoFunctions.TrueCorseBetween2PointsOnEarth(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Long"))))

                        ' The result is a "lat;long" string in decimal degrees, split and
                        ' converted back to the grid's degree-minute form.
                        tmp_Geo = GeoFunctions.CoordinateFromTCandDistance(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")), dbl_dist_for_climb_descend, dr_newClimbRow.Item("TC"))
                        tmp_Array = tmp_Geo.Split(Convert.ToChar(";"))
                        dr_newClimbRow.Item("Lat") = GeoFunctions.ConvertGeoDecInGeoMin(Double.Parse(tmp_Array(0)))
                        dr_newClimbRow.Item("Long") = GeoFunctions.ConvertGeoDecInGeoMin(Double.Parse(tmp_Array(1)))

                        ' The new row sits between rows i-1 and i. After i + 1, the next
                        ' comparison pairs it with the original waypoint at the same altitude, a
                        ' difference of 0, so the loop then moves on.
                        dt_Route.Rows.InsertAt(dr_newClimbRow, i)

                        i = i + 1

                        dt_Route.AcceptChanges()
                    ElseIf int_diff_waypointelevation < 0 Then
                        'if last waypoint in datasource + 1000 for better decend because of not correct elevation for the landing field in WaypointDB at the moment
                        If i = dt_Route.Rows.Count - 1 Then
                            ' Only on the final leg: for example, a difference of -3000 becomes
                            ' -2000, which starts the descent later and closer to the destination.
                            int_diff_waypointelevation = int_diff_waypointelevation + 1000
                        End If
                        ' The leg from the top of descent to this waypoint is flown at descent
                        ' TAS, so this row's TAS is overwritten before the new row is inserted
                        ' ahead of it.
                        dt_Route.Rows(i).Item("TAS") = Performance_DescendRates_TAS

                        ' The difference is negative here, so the time and the distance come out
                        ' negative. Example: -2000 / 500 = -4.0 minutes, and -4.0 × 120/60 = -8.0;
                        ' hence the negations that follow.
                        dbl_Timediff_for_climb_descend = Math.Round(int_diff_waypointelevation / Performance_DescendRates_DescendRate, 1)

                        dbl_dist_for_climb_descend = Math.Round(dbl_Timediff_for_climb_descend * (Performance_DescendRates_TAS / 60), 1)

                        'Waypoint may only reachable by Descend above Waypoint 
                        If GeoFunctions.DistanceBetweenCoordinates(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Long"))) < -dbl_dist_for_climb_descend Then
                            MsgBox("ATTENTION: " & vbNewLine & vbNewLine & "Waypoint " & vbNewLine & "-> '" & dt_Route.Rows(i).Item("WP") & "' with '" & dt_Route.Rows(i).Item("ALT_ELEV") & Units_Altitude & "'" & vbNewLine & "can't be reached directly with the Aircraft-DescendRate of " & Performance_DescendRates_DescendRate & " " & Units_VerticalSpeed & " from " & vbNewLine & "-> '" & dt_Route.Rows(i - 1).Item("WP") & "' with '" & dt_Route.Rows(i - 1).Item("ALT_ELEV") & Units_Altitude & "'" & vbNewLine & vbNewLine & "PLEASE CHECK THE TOD OF THE CREATED ROUTE - MAYBE ROUTE IS NOT CORRECT!")
                        End If

                        ' The top-of-descent row keeps the previous altitude and the selected
                        ' power-setting TAS, because the level segment before it is flown at that
                        ' power.
                        dr_newDescendRow = dt_Route.NewRow
                        dr_newDescendRow.Item("ID") = dt_Route.Rows(i - 1).Item("ID") + 1
                        dr_newDescendRow.Item("WP") = "->TOD"
                        dr_newDescendRow.Item("WD") = dt_Route.Rows(i).Item("WD")
                        dr_newDescendRow.Item("WV") = dt_Route.Rows(i).Item("WV")
                        dr_newDescendRow.Item("ALT_ELEV") = dt_Route.Rows(i - 1).Item("ALT_ELEV")
                        dr_newDescendRow.Item("TAS") = int_Powersetting
                        dr_newDescendRow.Item("TC") = GeoFunctions.FormatDegrees(GeoFunctions.TrueCorseBetween2PointsOnEarth(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Long"))))

                        ' The point is found backwards from the lower waypoint, using the
                        ' reciprocal course and the negated, and therefore positive, descent
                        ' distance.
                        tmp_Geo = GeoFunctions.CoordinateFromTCandDistance(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Long")), -dbl_dist_for_climb_descend, GeoFunctions.BackTrackCourse(dr_newDescendRow.Item("TC")))

                        tmp_Array = tmp_Geo.Split(Convert.ToChar(";"))
                        dr_newDescendRow.Item("Lat") = GeoFunctions.ConvertGeoDecInGeoMin(Double.Parse(tmp_Array(0)))
                        dr_newDescendRow.Item("Long") = GeoFunctions.ConvertGeoDecInGeoMin(Double.Parse(tmp_Array(1)))

                        ' After insertion, the waypoint moves to i + 1. Adding 2 skips the
                        ' already-handled pair of the new row and the waypoint and compares that
                        ' waypoint with the one after it.
                        dt_Route.Rows.InsertAt(dr_newDescendRow, i)

                        i = i + 2

                        dt_Route.AcceptChanges()
                    End If
                Loop While i <= dt_Route.Rows.Count - 1

                dt_Route.AcceptChanges()

                ' Row 0 has no incoming leg, so it keeps its values. Each later row is recomputed
                ' from its predecessor, including the inserted climb and descent rows.
                For i = 0 To dt_Route.Rows.Count - 1
                    dbl_dist_for_climb_descend = 0
                    If i > 0 Then
                        dbl_dist_for_climb_descend = GeoFunctions.DistanceBetweenCoordinates(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Long")))

                        dt_Route.Rows(i).Item("DIST_LEG") = Math.Round(dbl_dist_for_climb_descend, 1)

                        ' The running total adds unrounded leg distances, so rounding each
                        ' DIST_LEG to 0.1 does not accumulate in DIST_SUM.
                        dbl_DIST_SUM = dbl_DIST_SUM + dbl_dist_for_climb_descend
                        dt_Route.Rows(i).Item("DIST_SUM") = Math.Round(dbl_DIST_SUM, 1)

                        dt_Route.Rows(i).Item("TC") = GeoFunctions.FormatDegrees(GeoFunctions.TrueCorseBetween2PointsOnEarth(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i).Item("Long"))))

                        dt_Route.Rows(i).Item("WCA") = GeoFunctions.WindCorrectionAngle(dt_Route.Rows(i).Item("TC"), dt_Route.Rows(i).Item("TAS"), dt_Route.Rows(i).Item("WD"), dt_Route.Rows(i).Item("WV"))

                        ' TC and WCA must hold integer strings here. Their sum goes back through
                        ' FormatDegrees, so for example 350 + 15 gives a heading of 365 before
                        ' formatting.
                        dt_Route.Rows(i).Item("TH") = GeoFunctions.FormatDegrees(Integer.Parse(CStr(dt_Route.Rows(i).Item("TC"))) + Integer.Parse(CStr(dt_Route.Rows(i).Item("WCA"))))

                        dt_Route.Rows(i).Item("GS") = GeoFunctions.GroundSpeed(dt_Route.Rows(i).Item("TC"), dt_Route.Rows(i).Item("TAS"), dt_Route.Rows(i).Item("WD"), dt_Route.Rows(i).Item("WV"), dt_Route.Rows(i).Item("WCA"))

                        ' Leg minutes are rounded up: 25.0 × 60 / 100 = 15.0 gives "00:15", and
                        ' 25.1 gives 16 minutes. Only HH:mm is kept, so a leg of 24 hours or more
                        ' wraps around.
                        Dim dt_GND_Time As DateTime = CType("00:00", DateTime)
                        dt_GND_Time = dt_GND_Time.AddMinutes(Ceiling(CDbl((dt_Route.Rows(i).Item("DIST_LEG") * 60) / dt_Route.Rows(i).Item("GS"))))
                        dt_Route.Rows(i).Item("TIME_LEG") = dt_GND_Time.ToString("HH:mm")

                        ' ETOs chain from row to row, so row 0's ETO must already hold a parsable
                        ' time; a result past midnight wraps to the next day's clock time.
                        Dim dtTime As DateTime = Date.Parse(CType(dt_Route.Rows(i - 1).Item("ETO"), String))
                        Dim DtMinutes As TimeSpan = TimeSpan.Parse(CType(dt_Route.Rows(i).Item("TIME_LEG"), String))
                        dtTime = dtTime.Add(DtMinutes)
                        dt_Route.Rows(i).Item("ETO") = dtTime.ToString("HH:mm")
                    End If
                Next

                dt_Route.AcceptChanges()

                Button_SaveRoute.Enabled = True

                ' After the For loop, i equals Rows.Count, so i - 1 is the route's final row; the
                ' alternates are measured from it here and in the landing fields below.
                Call PopulateNextWaypointsAsAlternate(GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_Route.Rows(i - 1).Item("Long")))

                TextBox_Starting_Elevation.Text = CType(dt_Route.Rows(0).Item("ALT_ELEV"), String)
                Label_Starting_AirportName.Text = CType(dt_Route.Rows(0).Item("WP"), String)

                TextBox_Landing_Elevation.Text = CType(dt_Route.Rows(i - 1).Item("ALT_ELEV"), String)
                Label_Landing_AirportName.Text = CType(dt_Route.Rows(i - 1).Item("WP"), String)
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())

        End Try

    End Sub

    ''' <summary>
    ''' The given point is in decimal degrees, while the waypoint coordinates are converted from the
    ''' grid's degree-minute form before each distance is computed.
    ''' </summary>
    Private Sub PopulateNextWaypointsAsAlternate(ByVal destLat As Double, ByVal destLong As Double)
        Try
            Dim dt_WP As DataTable = CType(DataGridWaypoint.DataSource, DataTable)
            Dim dbl_DIST_Waypoint As Double
            Dim i As Integer

            If dt_WP Is Nothing Then
                MsgBox("No Waypoints loaded!")
            ElseIf dt_WP.Rows.Count = 0 Then
                MsgBox("No correct Waypoints loaded!")
            ElseIf destLat <> 0 And destLong <> 0 Then
                Dim values_dist() As Double
                ReDim values_dist(dt_WP.Rows.Count - 1)
                Dim array_stringcombo() As String
                ReDim array_stringcombo(dt_WP.Rows.Count - 1)

                For i = 0 To dt_WP.Rows.Count - 1
                    dbl_DIST_Waypoint = GeoFunctions.DistanceBetweenCoordinates(destLat, destLong, GeoFunctions.ConvertGeoMinInGeoDec(dt_WP.Rows(i).Item("Lat")), GeoFunctions.ConvertGeoMinInGeoDec(dt_WP.Rows(i).Item("Long")))

                    ' Sorting uses distances rounded to 0.1, while the label shows whole units, so
                    ' two entries both labelled "12" can still be ordered 11.6 before 12.4.
                    values_dist(i) = Math.Round(dbl_DIST_Waypoint, 1)
                    array_stringcombo(i) = Math.Round(dbl_DIST_Waypoint, 0) & " " & Units_Distances & " : " & dt_WP.Rows(i).Item("WP") & " (" & dt_WP.Rows(i).Item("REMARK") & ") [" & dt_WP.Rows(i).Item("Lat") & "/" & dt_WP.Rows(i).Item("Long") & "]"
                Next

                ' For non-string keys, CaseInsensitiveComparer defers to the default comparer, so
                ' the boxed distances sort numerically. The labels array is reordered in step with
                ' its keys, nearest waypoint first.
                Dim comparer_dist As New CaseInsensitiveComparer

                'sort values_DIST and array_stringcombo in equal way
                Array.Sort(values_dist, array_stringcombo, 0, values_dist.Length, comparer_dist)

                ' The placeholder takes index 0, so combo index k shows the k-th nearest waypoint,
                ' counting from 1.
                ComboBox_AlternateAirport.Items.Clear()
                ComboBox_AlternateAirport.Items.Add("No alternate airport selected!")

                For i = 0 To values_dist.Length - 1
                    ComboBox_AlternateAirport.Items.Add(array_stringcombo(i))
                Next i

                ComboBox_AlternateAirport.SelectedIndex = 0
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            Cursor.Current = Cursors.Default
            MsgBox(ex.ToString())

        End Try
    End Sub

End Class
