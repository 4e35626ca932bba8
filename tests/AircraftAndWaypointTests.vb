''' <summary>
''' Drives the main form through its file selector, aircraft loading and waypoint list, and checks
''' each against the sample files in the data folder. Each test starts the program with a setting
''' such as a folder or a default file name, acts on controls, then asserts labels, grid contents
''' and static fields of MainForm. Dialogs are answered by actions queued before the button that
''' opens them is pressed. The values those actions capture are therefore read only after that press
''' returns. Every test ends by requiring that no message box was shown.
''' </summary>
Public Class AircraftAndWaypointTests

    ''' <summary>
    ''' Lists the file names under the second top node of the selector tree, which in the first test
    ''' is the data folder, while node 0 is the root.
    ''' </summary>
    Private Function FileNodes(ByVal selector As FileSelectorForm) As String()
        Return selector.TreeView_FoldersFiles.Nodes(1).Nodes.Cast(Of TreeNode).Select(Function(node) node.Text).ToArray()
    End Function

    <Fact>
    Public Sub FileSelectorShowsTheInitialFolderFiltersAndSelectsOrCancels()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("AircraftFolder", Ui.Data("data"))
                   Dim filtered As String() = Nothing
                   Dim allFiles As String() = Nothing
                   ' The dialog action only stores the file lists, and the assertions on them run
                   ' after the press, outside the dialog.
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim selector As FileSelectorForm = CType(dialog, FileSelectorForm)
                                                Assert.Equal({"\", Ui.Data("data")}, selector.TreeView_FoldersFiles.Nodes.Cast(Of TreeNode).Select(Function(node) node.Text).ToArray())
                                                filtered = FileNodes(selector)
                                                ' Filter index 1 must widen the list: with the
                                                ' default filter only the aircraft file shows, and
                                                ' after the switch the waypoint file is among the
                                                ' names.
                                                selector.ComboBox_FileFilter.SelectedIndex = 1
                                                allFiles = FileNodes(selector)
                                                selector.Button_Cancel.PerformClick()
                                            End Sub)
                   Ui.Press(program.Button_LoadAircraft)
                   Assert.Equal({"Trainer.aft"}, filtered)
                   Assert.Contains("Fields.wpt", allFiles)
                   ' Cancelling the selector must leave no aircraft file chosen.
                   Assert.Null(MainForm.ActualAircraftFileName)

                   ' The next selector opened is answered with this name, so the load completes
                   ' and stores the full path.
                   Ui.SelectFile("Trainer.aft")
                   Ui.Press(program.Button_LoadAircraft)
                   Assert.Equal(Ui.Data("data") & "\Trainer.aft", MainForm.ActualAircraftFileName)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadAircraftFillsDescriptionPerformanceStationsAndFuel()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("DefaultAircraftFileName", Ui.Data("data/Trainer.aft"))
                   Assert.Equal({"D-EABC", "Trainer", "T1"}, {program.Label_CallSign.Text, program.Label_Type.Text, program.Label_Model.Text})
                   Assert.StartsWith("1: Eco: 90 kt with 18 l/h" & vbCrLf & "2: Fast: 100 kt with 24 l/h" & vbCrLf & vbCrLf & "Additional fuel for TAXIING: 3 l" & vbCrLf & "CLIMB: 500 ft/min: 70 kt with 30 l/h", program.Label_Performance.Text)
                   ' The tank label uses the current culture's decimal separator, hence CStr(0.72)
                   ' rather than a literal.
                   Assert.Equal("100 l (4 l not usable; " & CStr(0.72) & " kg/l)", program.Label_Tank.Text)
                   Assert.Equal("Fast", program.ComboBox_Powersettings.Text)
                   Assert.Equal({"Pilot", "80", "Bag", "Not used!"}, {program.Label_Moment1_ShownName.Text, program.TextBox_Moment1_Weight.Text, program.Label_Moment2_ShownName.Text, program.Label_Moment3_ShownName.Text})
                   ' The slider runs from the 4 l not usable up to the 100 l tank and starts full,
                   ' and the tank weight is 100 × 0.72 = 72.
                   Assert.Equal({4, 100, 100}, {program.TrackBar_Fuel.Minimum, program.TrackBar_Fuel.Maximum, program.TrackBar_Fuel.Value})
                   Assert.Equal("72", program.Label_MomentTank_Weight.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadWaypointsOrdersByColumnAndSwitchesMinMax()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("WaypointFolder", Ui.Data("data"))
                   Ui.SelectFile("Fields.wpt")
                   Ui.Press(program.Button_OpenWaypointFile)
                   Dim waypoints As DataTable = CType(MainForm.DataGridWaypoint.DataSource, DataTable)
                   ' Latitude is shown as three-digit degrees, a degree sign and minutes with two
                   ' decimals in the device's separator, so the expected text is built from
                   ' cultureInfoDevice.
                   Assert.Equal({"BRAVO", "048°30" & MainForm.cultureInfoDevice.NumberFormat.NumberDecimalSeparator & "00", "1500", "Bravo field"}, {CStr(waypoints.Rows(1)("WP")), CStr(waypoints.Rows(1)("LAT")), CStr(waypoints.Rows(1)("ELEV")), CStr(waypoints.Rows(1)("REMARK"))})

                   ' Picking an entry in the order list re-sorts the default view the grid shows,
                   ' and index 3 must yield this sequence.
                   program.ComboBox_OrderBy.SelectedIndex = 3
                   Assert.Equal({"ALPHA", "DELTA", "CHARLIE", "BRAVO"}, waypoints.DefaultView.Cast(Of DataRowView).Select(Function(row) CStr(row("WP"))).ToArray())

                   Assert.Equal(7, MainForm.DataGridWaypoint.TableStyles(0).GridColumnStyles.Count)
                   ' The format button toggles: the first press shows three columns and sets its
                   ' caption to Min, and the second brings back all seven.
                   Ui.Press(program.Button_WaypointFormatChange)
                   Assert.Equal("Min", program.Button_WaypointFormatChange.Text)
                   Assert.Equal({"Waypoint", "Dist", "ELEV"}, MainForm.DataGridWaypoint.TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle).Select(Function(column) column.HeaderText).ToArray())
                   Ui.Press(program.Button_WaypointFormatChange)
                   Assert.Equal(7, MainForm.DataGridWaypoint.TableStyles(0).GridColumnStyles.Count)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub SortByDistanceFromATypedPosition()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("DefaultWaypointFileName", Ui.Data("data/Fields.wpt"))
                   Dim separator As String = MainForm.cultureInfoDevice.NumberFormat.NumberDecimalSeparator
                   program.TextBox_ActPos_Lat.Text = "048°30" & separator & "00"
                   program.TextBox_ActPos_Long.Text = "008°30" & separator & "00"
                   Ui.Press(program.Button_SortNextWaypoints)
                   ' This view is read again after the second sort, so the test relies on the grid
                   ' keeping the same table as its data source.
                   Dim view As DataView = CType(MainForm.DataGridWaypoint.DataSource, DataTable).DefaultView
                   Assert.Equal("Dist", program.ComboBox_OrderBy.Text)
                   Assert.Equal({"CHARLIE", "BRAVO", "DELTA", "ALPHA"}, view.Cast(Of DataRowView).Select(Function(row) CStr(row("WP"))).ToArray())
                   ' CHARLIE lies at the typed position, hence a distance of 0, and BRAVO follows
                   ' at 19.9.
                   Assert.Equal({0, 19.9}, {CDbl(view(0)("DIST")), CDbl(view(1)("DIST"))})

                   ' East of Greenwich by less than one degree
                   program.TextBox_ActPos_Lat.Text = "048°00" & separator & "00"
                   program.TextBox_ActPos_Long.Text = "000°30" & separator & "00"
                   Ui.Press(program.Button_SortNextWaypoints)
                   ' Distances are rounded before comparing, so ALPHA must be nearest at about
                   ' 301.
                   Assert.Equal({"ALPHA", "301"}, {CStr(view(0)("WP")), CStr(Math.Round(CDbl(view(0)("DIST"))))})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ASingleWaypointFileIsLoadedInTheOrderShownAndSorted()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("DefaultWaypointFileName", Ui.Data("data/Fields.wpt"), "WaypointFolder", Ui.Data("data"))
                   Dim separator As String = MainForm.cultureInfoDevice.NumberFormat.NumberDecimalSeparator
                   Ui.SelectFile("One.wpt")
                   Ui.Press(program.Button_OpenWaypointFile)
                   Dim waypoints As DataTable = CType(MainForm.DataGridWaypoint.DataSource, DataTable)
                   ' Opening a file resets the order to ID ascending.
                   Assert.Equal({"ID", "ID ASC"}, {program.ComboBox_OrderBy.Text, waypoints.DefaultView.Sort})
                   program.TextBox_ActPos_Lat.Text = "035°00" & separator & "00"
                   program.TextBox_ActPos_Long.Text = "139°00" & separator & "00"
                   Ui.Press(program.Button_SortNextWaypoints)
                   ' With a single row, table order and sorted view agree, so Rows(0) is enough to
                   ' read the result.
                   Assert.Equal({"RJTT", "51"}, {CStr(waypoints.Rows(0)("WP")), CStr(Math.Round(CDbl(waypoints.Rows(0)("DIST"))))})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

End Class
