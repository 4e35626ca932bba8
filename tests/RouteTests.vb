''' <summary>
''' Tests loading, editing, calculating and saving routes, reading results straight from the
''' DataTable bound to DataGridRoute. Most tests start from the Trainer aircraft, the Fields
''' waypoints and the Hop route in data/, so the expected distances, times and altitudes follow from
''' those files. A file choice or dialog answer is queued through Ui before the button that opens
''' that dialog is pressed. Messages collects the text of every message box, so
''' Assert.Empty(Ui.Messages) checks that a step raised none.
''' </summary>
Public Class RouteTests

    ''' <summary>
    ''' Returns one column of the current route table as text, one entry per row in table order.
    ''' CStr throws on a DBNull cell, so every cell of the column must be filled.
    ''' </summary>
    Private Function Column(ByVal name As String) As String()
        Return Ui.RouteTable().Rows.Cast(Of DataRow).Select(Function(row) CStr(row(name))).ToArray()
    End Function

    Private Function HeaderTexts() As String()
        ' Only the first table style is read. The tests expect 15 columns in Max and five in each
        ' of the two reduced views.
        Return MainForm.DataGridRoute.TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle).Select(Function(column) column.HeaderText).ToArray()
    End Function

    <Fact>
    Public Sub LoadRouteListsLegsAndSwitchesMinSetMax()
        Ui.Run(Sub()
                   ' SelectFile looks for the name among the children of the selector tree's
                   ' second top node, and the test points RouteFolder at data/ so that Hop.rt2 is
                   ' found there.
                   Dim program As MainForm = Ui.StartProgram("DefaultAircraftFileName", Ui.Data("data/Trainer.aft"), "DefaultWaypointFileName", Ui.Data("data/Fields.wpt"), "RouteFolder", Ui.Data("data"))
                   Ui.SelectFile("Hop.rt2")
                   Ui.Press(program.Button_OpenRouteFile)
                   Assert.Equal({"ALPHA", "BRAVO", "CHARLIE"}, Column("WP"))
                   Assert.Equal({"500", "3500", "800"}, Column("ALT_ELEV"))
                   ' The first row has no incoming leg, so its leg values such as TAS show "*".
                   Assert.Equal({"*", "100", "100"}, Column("TAS"))
                   Assert.Equal({"All Waypoints/Legs", "ALPHA", "BRAVO (ALPHA->BRAVO)", "CHARLIE (BRAVO;3500->CHARLIE)"}, program.ComboBox_ValuesForLegs.Items.Cast(Of Object).Select(Function(item) CStr(item)).ToArray())
                   Assert.Equal(15, HeaderTexts().Length)
                   ' Each press moves to the next format. After two reduced views, the third press
                   ' is expected to return to Max with all 15 columns.
                   Ui.Press(program.Button_RouteFormatChange)
                   Assert.Equal({"Waypoint", "Alt/Elev", "Dist LEG", "TH", "ETO"}, HeaderTexts())
                   Ui.Press(program.Button_RouteFormatChange)
                   Assert.Equal({"Waypoint", "Alt/Elev", "WD", "WV", "TAS"}, HeaderTexts())
                   Ui.Press(program.Button_RouteFormatChange)
                   Assert.Equal("Max", program.Button_RouteFormatChange.Text)
                   Assert.Equal(15, HeaderTexts().Length)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub LegValuesPowerSettingAndStartTimeAreSet()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   ' Index 2 is the BRAVO entry in the leg list checked in the previous test, so
                   ' only that row should get 4500, 270 and 20.
                   program.ComboBox_ValuesForLegs.SelectedIndex = 2
                   program.TextBox_ALTELEV.Text = "4500"
                   program.TextBox_WD.Text = "270"
                   program.TextBox_WV.Text = "20"
                   Ui.Press(program.Button_SetValues)
                   program.ComboBox_ValuesForLegs.SelectedIndex = 0
                   ' The test expects "-" to leave a field unchanged on every row while WV=10 is
                   ' written to all three. That is why BRAVO keeps 4500 and 270 and the other rows
                   ' keep 000.
                   program.TextBox_ALTELEV.Text = "-"
                   program.TextBox_WD.Text = "-"
                   program.TextBox_WV.Text = "10"
                   Ui.Press(program.Button_SetValues)
                   Assert.Equal({"500", "4500", "800"}, Column("ALT_ELEV"))
                   Assert.Equal({"000", "270", "000"}, Column("WD"))
                   Assert.Equal({"10", "10", "10"}, Column("WV"))

                   ' Choosing the first power setting is expected to set TAS to 90 on both legs,
                   ' while the first row keeps "*".
                   program.ComboBox_Powersettings.SelectedIndex = 0
                   Assert.Equal({"90", "90"}, Column("TAS").Skip(1))

                   program.TextBox_StartTime.Text = "10:30"
                   Ui.Press(program.Button_SetStartTime)
                   Assert.Equal("10:30", Column("ETO")(0))
                   ' The UTC minute is read before and after the switch because the clock may roll
                   ' over between the two reads; either value is accepted.
                   Dim before As String = Date.UtcNow.ToString("HH:mm")
                   program.ComboBox_SetStartTimeSwitch.SelectedIndex = 1
                   Assert.Contains(program.TextBox_StartTime.Text, {before, Date.UtcNow.ToString("HH:mm")})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub CalculateRouteAddsTopOfClimbAndDescentWithLegsTimesAndAlternates()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   Ui.Press(program.Button_CalculateRoute)
                   Assert.Equal({"ALPHA", "->TOC", "BRAVO", "->TOD", "CHARLIE"}, Column("WP"))
                   Assert.Equal({"500", "3500", "3500", "3500", "800"}, Column("ALT_ELEV"))
                   ' The expected latitude is built with the device culture's decimal separator,
                   ' as the test expects LAT to be formatted with it.
                   Assert.Equal("048°07" & MainForm.cultureInfoDevice.NumberFormat.NumberDecimalSeparator & "00", Column("LAT")(1))
                   ' Worked numbers: the legs 7.0, 23.0, 14.2 and 5.7 add up to the DIST_SUM
                   ' values 7.0, 30.0, 44.2 and 49.9. CStr keeps the expected text in the current
                   ' culture's number format.
                   Assert.Equal({"*", CStr(7.0), CStr(23.0), CStr(14.2), CStr(5.7)}, Column("DIST_LEG"))
                   Assert.Equal({"*", CStr(7.0), CStr(30.0), CStr(44.2), CStr(49.9)}, Column("DIST_SUM"))
                   Assert.Equal({"*", "360", "360", "090", "090"}, Column("TC"))
                   Assert.Equal({"*", "70", "100", "100", "100"}, Column("GS"))
                   Assert.Equal({"*", "00:06", "00:14", "00:09", "00:04"}, Column("TIME_LEG"))
                   ' ETO adds the leg times to the 00:00 start: 0+6=6, +14=20, +9=29, +4=33
                   ' minutes.
                   Assert.Equal({"00:00", "00:06", "00:20", "00:29", "00:33"}, Column("ETO"))
                   ' Items 1 and 2 are expected to hold CHARLIE at 0 NM and BRAVO at 20 NM; item 0
                   ' is not checked.
                   Assert.StartsWith("0 NM : CHARLIE (Charlie field)", CStr(program.ComboBox_AlternateAirport.Items(1)))
                   Assert.StartsWith("20 NM : BRAVO (Bravo field)", CStr(program.ComboBox_AlternateAirport.Items(2)))
                   Assert.True(program.Button_SaveRoute.Enabled)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveRouteWritesTheCalculatedRouteWhichIsNotLoadedAgain()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   ' RouteFolder is set after start so that the save selector lists data/. The
                   ' test expects the file to land there under the route's name with -GAviator
                   ' added.
                   MainForm.RouteFolder = Ui.Data("data")
                   Dim savedRoute As String = Ui.Data("data") & "\Hop-GAviator.rt2"
                   Try
                       Ui.Press(program.Button_CalculateRoute)
                       Ui.DialogActions.Enqueue(Sub(dialog)
                                                    Dim selector As FileSelectorForm = CType(dialog, FileSelectorForm)
                                                    selector.TreeView_FoldersFiles.SelectedNode = selector.TreeView_FoldersFiles.Nodes(1)
                                                    selector.Button_Select.PerformClick()
                                                End Sub)
                       Ui.Press(program.Button_SaveRoute)
                       Dim lines As String() = File.ReadAllLines(savedRoute)
                       Assert.Equal(8, lines.Length)
                       ' Each waypoint line carries the name, ETO, altitude instruction, TH and GS
                       ' in parentheses, followed by two coordinates and 0.
                       Assert.Equal("W,ALPHA (00:00;CLIMB to 3500ft;TH=360;GS=70),48,8,0", lines(3))
                       Assert.StartsWith("W,->TOD (00:29;DESCEND to traffic circuit ~ 1800ft;TH=090;GS=100),48.4998", lines(6))
                       Assert.Equal("W,CHARLIE (00:33;800ft),48.5,8.5,0", lines(7))

                       Ui.SelectFile("Hop-GAviator.rt2")
                       Ui.Press(program.Button_OpenRouteFile)
                       ' Two messages are expected: the save confirmation and the refusal.
                       ' ActualRouteFileName stays on the Hop route loaded before.
                       Assert.Equal({"Route saved as " & vbNewLine & savedRoute, "File " & vbNewLine & savedRoute & vbNewLine & " is a already calculated route!" & vbNewLine & "-> Route will not be loaded!"}, Ui.Messages)
                       Assert.Equal(Ui.Data("data/Hop.rt2"), MainForm.ActualRouteFileName)
                   Finally
                       ' Finally removes the saved file even when an assert fails, so it does not
                       ' stay in data/, which later tests list through the selector.
                       File.Delete(savedRoute)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RouteFileWithTooManyPartsIsRefusedAndAnUnknownWaypointNeedsAnAltitude()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   MainForm.RouteFolder = Ui.Data("data")
                   Ui.SelectFile("BadParts.rt2")
                   Ui.Press(program.Button_OpenRouteFile)
                   ' The refused file raises exactly one message, and the table still holds the
                   ' Hop route loaded at start.
                   Assert.StartsWith("Error in Route-File ", Assert.Single(Ui.Messages))
                   Assert.Equal({"ALPHA", "BRAVO", "CHARLIE"}, Column("WP"))

                   Ui.SelectFile("Unknown.rt2")
                   Ui.Press(program.Button_OpenRouteFile)
                   ' The unknown waypoint gets "?" as its altitude. Calculating then stops with a
                   ' message naming it and leaves the two rows without a TOC or TOD.
                   Assert.Equal({"500", "?"}, Column("ALT_ELEV"))
                   Ui.Press(program.Button_CalculateRoute)
                   Assert.Equal("Please set Altitude/Elevation for Waypoint ""ZULU""!", Ui.Messages.Last())
                   Assert.Equal(2, Ui.RouteTable().Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub NoWaypointsAndARouteWithoutTwoPointsGiveTheirMessages()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("DefaultAircraftFileName", Ui.Data("data/Trainer.aft"), "DefaultWaypointFileName", Ui.Data("data/Empty.wpt"), "DefaultRouteFileName", Ui.Data("data/Empty.rt2"))
                   Ui.Press(program.Button_CalculateRoute)
                   ' The empty waypoint and route files, together with the calculate press, are
                   ' expected to give these three messages in this order.
                   Assert.Equal({"No correct Waypoints loaded!", "Route not valid!", "No correct Route loaded!"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnreachableClimbIsReportedAndWindDirectionMustBeBelow360()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer("data/Steep.rt2")
                   Ui.Press(program.Button_CalculateRoute)
                   ' Exactly one message is expected, and the route still has the TOC that was
                   ' added before DELTA.
                   Assert.Contains("can't be reached directly with the Aircraft-ClimbRate of 500 ft/min", Assert.Single(Ui.Messages))
                   Assert.Equal({"ALPHA", "->TOC", "DELTA"}, Column("WP"))

                   ' 360 is out of range, so the test expects a message and no change: WD stays
                   ' 000 on both rows.
                   program.TextBox_WD.Text = "360"
                   Ui.Press(program.Button_SetValues)
                   Assert.Equal("Set WD is not valid" & vbNewLine & "(0 <= WD <= 359)!", Ui.Messages.Last())
                   Assert.Equal({"000", "000"}, Column("WD"))
               End Sub)
    End Sub

End Class
