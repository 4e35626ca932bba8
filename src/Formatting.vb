''' <summary>
''' Builds the column layouts of DataGrid controls that show waypoint and route tables. Each routine
''' creates one DataGridTableStyle for the named table and defines a DataGridTextBoxColumn for each
''' field, with its header, the column name it binds to and a pixel width. The formatType string
''' then picks which of those columns go into the style, and in which order. Finally the grid's
''' existing table styles are replaced by the new one. Nothing is shared between calls, so each call
''' rebuilds the layout from scratch and can be repeated to switch between layouts.
''' </summary>
Module Formatting

    ''' <summary>
    ''' Formats a waypoint grid
    ''' </summary>
    ''' <param name="dgGrid">Grid to format</param>
    ''' <param name="strTable">Data set table</param>
    ''' <param name="formatType">Type of format: currently Max or Min. The "Max" type shows all columns.</param>
    ''' <remarks>This formatting routine is tailored on the database fields
    ''' as received from the SQL-database</remarks>
    Public Sub FormatWaypointGrid(ByRef dgGrid As System.Windows.Forms.DataGrid, _
        ByRef strTable As String, _
        ByRef formatType As String)

        ' Applied to the grid on every call, whichever layout is chosen: the grid is enabled, row
        ' headers are hidden and a small font is set.
        With dgGrid
            .Enabled = True
            .RowHeadersVisible = False
            .Font = New Font("Tahoma", 8, FontStyle.Regular)

        End With

        Dim dgTableStyle As New DataGridTableStyle

        With dgTableStyle
            ' The DataGrid applies a table style only to the list whose name equals its
            ' MappingName, so strTable must be the name of the table bound to the grid.
            .MappingName = strTable
        End With

        'Set up column layout

        Dim dgcID As New DataGridTextBoxColumn
        ' Each column's MappingName must equal a column name in the bound table; HeaderText is
        ' only the caption shown to the user.
        With dgcID
            .HeaderText = "ID"
            .MappingName = "ID"
            .Width = 25
        End With

        Dim dgcWaypoint As New DataGridTextBoxColumn
        With dgcWaypoint
            .HeaderText = "Waypoint"
            .MappingName = "WP"
            .Width = 60
        End With

        Dim dgcDist As New DataGridTextBoxColumn
        With dgcDist
            .HeaderText = "Dist"
            .MappingName = "DIST"
            .Width = 45
        End With

        Dim dgcLatitude As New DataGridTextBoxColumn
        With dgcLatitude
            .HeaderText = "Lat"
            .MappingName = "LAT"
            .Width = 60
        End With

        Dim dgcLongitude As New DataGridTextBoxColumn
        With dgcLongitude
            .HeaderText = "Long"
            .MappingName = "LONG"
            .Width = 60
        End With

        Dim dgcElev As New DataGridTextBoxColumn
        With dgcElev
            .HeaderText = "ELEV"
            .MappingName = "ELEV"
            .Width = 35
        End With

        Dim dgcRem As New DataGridTextBoxColumn
        With dgcRem
            .HeaderText = "Remark"
            .MappingName = "REMARK"
            .Width = 200
        End With

        ' The match is on the exact string "Max" or "Min". Any other value, including Nothing,
        ' adds no column styles, but the empty style is still installed below.
        Select Case formatType

            Case "Max"

                ' Max adds all seven columns in display order; their widths sum to
                ' 25+60+45+60+60+35+200 = 485 pixels.
                With dgTableStyle
                    .GridColumnStyles.Add(dgcID)
                    .GridColumnStyles.Add(dgcWaypoint)
                    .GridColumnStyles.Add(dgcDist)
                    .GridColumnStyles.Add(dgcLatitude)
                    .GridColumnStyles.Add(dgcLongitude)
                    .GridColumnStyles.Add(dgcElev)
                    .GridColumnStyles.Add(dgcRem)
                End With

            Case "Min"

                ' Min keeps only waypoint, distance and elevation, 60+45+35 = 140 pixels wide.
                With dgTableStyle
                    .GridColumnStyles.Add(dgcWaypoint)
                    .GridColumnStyles.Add(dgcDist)
                    .GridColumnStyles.Add(dgcElev)
                End With

        End Select



        ' Clear comes first because the grid's style collection rejects a second style with the
        ' same MappingName, so adding one on a repeated call would throw; clearing also drops
        ' styles left by other layouts.
        dgGrid.TableStyles.Clear()
        dgGrid.TableStyles.Add(dgTableStyle)

    End Sub

    ''' <summary>
    ''' Formats a route grid according to the default main screen layout
    ''' </summary>
    ''' <param name="dgGrid">Grid to format</param>
    ''' <param name="strTable">Data set table</param>
    ''' <param name="formatType">Type of format: currently Max or Min. The "Min" type is used for route planning,
    ''' and much preferred while during flight as it fits better in the main screen. The "Max" type shows all columns.
    ''' The "Set" is deprecated.</param>
    ''' <remarks>This formatting routine is tailored on the database fields
    ''' as received from the SQL-database</remarks>
    Public Sub FormatRouteGrid(ByRef dgGrid As System.Windows.Forms.DataGrid, _
        ByRef strTable As String, _
        ByRef formatType As String)

        With dgGrid
            .Enabled = True
            .RowHeadersVisible = False
            .Font = New Font("Tahoma", 8, FontStyle.Regular)
        End With

        Dim dgTableStyle As New DataGridTableStyle

        With dgTableStyle
            .MappingName = strTable
        End With

        'Set up column layout

        Dim dgcID As New DataGridTextBoxColumn
        With dgcID
            .HeaderText = "ID"
            .MappingName = "ID"
            ' A width of 0 keeps this column from taking any space in a layout that includes it.
            .Width = 0
        End With

        Dim dgcWaypoint As New DataGridTextBoxColumn
        With dgcWaypoint
            .HeaderText = "Waypoint"
            .MappingName = "WP"
            .Width = 56
        End With

        Dim dgcLatitude As New DataGridTextBoxColumn
        With dgcLatitude
            .HeaderText = "Lat"
            .MappingName = "LAT"
            .Width = 60
        End With

        Dim dgcLongitude As New DataGridTextBoxColumn
        With dgcLongitude
            .HeaderText = "Long"
            .MappingName = "LONG"
            .Width = 60
        End With
        Dim dgcAltElev As New DataGridTextBoxColumn
        With dgcAltElev
            .HeaderText = "Alt/Elev"
            .MappingName = "ALT_ELEV"
            .Width = 48
        End With
        Dim dgcDistLeg As New DataGridTextBoxColumn
        With dgcDistLeg
            .HeaderText = "Dist LEG"
            .MappingName = "DIST_LEG"
            .Width = 50
        End With

        Dim dgcDistSum As New DataGridTextBoxColumn
        With dgcDistSum
            .HeaderText = "Dist SUM"
            .MappingName = "DIST_SUM"
            .Width = 55
        End With

        Dim dgcTAS As New DataGridTextBoxColumn
        With dgcTAS
            .HeaderText = "TAS"
            .MappingName = "TAS"
            .Width = 30
        End With
        Dim dgcWD As New DataGridTextBoxColumn
        With dgcWD
            .HeaderText = "WD"
            .MappingName = "WD"
            .Width = 30
        End With
        Dim dgcWV As New DataGridTextBoxColumn
        With dgcWV
            .HeaderText = "WV"
            .MappingName = "WV"
            .Width = 30
        End With
        Dim dgcTC As New DataGridTextBoxColumn
        With dgcTC
            .HeaderText = "TC"
            .MappingName = "TC"
            .Width = 30
        End With

        Dim dgcWCA As New DataGridTextBoxColumn
        With dgcWCA
            .HeaderText = "WCA"
            .MappingName = "WCA"
            .Width = 32
        End With

        Dim dgcTH As New DataGridTextBoxColumn
        With dgcTH
            .HeaderText = "TH"
            .MappingName = "TH"
            .Width = 30
        End With

        Dim dgcGS As New DataGridTextBoxColumn
        With dgcGS
            .HeaderText = "GS"
            .MappingName = "GS"
            .Width = 30
        End With

        Dim dgcTimeLeg As New DataGridTextBoxColumn
        With dgcTimeLeg
            .HeaderText = "Min. LEG"
            .MappingName = "TIME_LEG"
            .Width = 50
        End With

        Dim dgcETO As New DataGridTextBoxColumn
        With dgcETO
            .HeaderText = "ETO"
            .MappingName = "ETO"
            .Width = 35
        End With

        ' As in FormatWaypointGrid, an unmatched formatType leaves the style without columns.
        Select Case formatType

            Case "Max"

                ' Max shows fifteen columns in route order. The widths add up to 626 pixels, which
                ' is wider than the Min layout by far.
                With dgTableStyle
                    .GridColumnStyles.Add(dgcWaypoint)
                    .GridColumnStyles.Add(dgcLatitude)
                    .GridColumnStyles.Add(dgcLongitude)
                    .GridColumnStyles.Add(dgcAltElev)
                    .GridColumnStyles.Add(dgcDistLeg)
                    .GridColumnStyles.Add(dgcDistSum)
                    .GridColumnStyles.Add(dgcTAS)
                    .GridColumnStyles.Add(dgcWD)
                    .GridColumnStyles.Add(dgcWV)
                    .GridColumnStyles.Add(dgcTC)
                    .GridColumnStyles.Add(dgcWCA)
                    .GridColumnStyles.Add(dgcTH)
                    .GridColumnStyles.Add(dgcGS)
                    .GridColumnStyles.Add(dgcTimeLeg)
                    .GridColumnStyles.Add(dgcETO)
                End With


            Case "Min"

                ' Min has five columns (waypoint, alt/elev, leg distance, TH, ETO), 56+48+50+30+35
                ' = 219 pixels wide.
                With dgTableStyle
                    .GridColumnStyles.Add(dgcWaypoint)
                    .GridColumnStyles.Add(dgcAltElev)
                    .GridColumnStyles.Add(dgcDistLeg)
                    .GridColumnStyles.Add(dgcTH)
                    .GridColumnStyles.Add(dgcETO)
                End With

            Case "Set"

                ' Set shows waypoint and alt/elev followed by the wind and airspeed columns WD, WV
                ' and TAS.
                With dgTableStyle
                    .GridColumnStyles.Add(dgcWaypoint)
                    .GridColumnStyles.Add(dgcAltElev)
                    .GridColumnStyles.Add(dgcWD)
                    .GridColumnStyles.Add(dgcWV)
                    .GridColumnStyles.Add(dgcTAS)
                End With


        End Select

        ' Replaces any previous style for the same reason as in FormatWaypointGrid.
        dgGrid.TableStyles.Clear()
        dgGrid.TableStyles.Add(dgTableStyle)

    End Sub

End Module
