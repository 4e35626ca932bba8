''' <summary>
''' Checks the sunrise and sunset times the calculator dialog shows for the route's start and for a
''' chosen waypoint, and how it reacts to an impossible date. A queued action drives the dialog: it
''' sets the date, picks waypoints and copies the labels before the menu item that opens the dialog
''' returns.
''' </summary>
Public Class CalculatorTests

    <Fact>
    Public Sub SunriseAndSunsetAtTheRouteStartAndAPickedWaypoint()
        Ui.Run(Sub()
                   ' The picked waypoint is far east: its sunrise in UTC is of the day before
                   Dim program As MainForm = Ui.StartWithRoute(waypointFile:="data/One.wpt")
                   Dim shown As String() = Nothing
                   Dim afterWrongDate As String() = Nothing
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim calculator As CalculatorForm = CType(dialog, CalculatorForm)
                                                ' The date field takes day, month and year separated
                                                ' by dots.
                                                calculator.ComboBox_Date.Text = "21.06.2026"
                                                calculator.ComboBox_Waypoints.SelectedIndex = calculator.ComboBox_Waypoints.FindString("RJTT")
                                                shown = {calculator.Label_StartingName.Text, calculator.Label_Starting_Sunrise.Text, calculator.Label_Starting_Sunset.Text, calculator.Label_Waypoint_Sunrise.Text, calculator.Label_Waypoint_Sunset.Text}
                                                ' The thirty-first of February is rejected. Moving
                                                ' the waypoint selection away and back makes the
                                                ' dialog recompute with that date in place.
                                                calculator.ComboBox_Date.Text = "31.02.2027"
                                                calculator.ComboBox_Waypoints.SelectedIndex = 0
                                                calculator.ComboBox_Waypoints.SelectedIndex = 1
                                                afterWrongDate = {calculator.Label_Starting_Sunrise.Text, calculator.Label_Waypoint_Sunrise.Text, calculator.Label_Waypoint_Sunset.Text}
                                            End Sub)
                   program.MenuItem_Calculator.PerformClick()
                   Assert.Equal({"EDSB", "03:24", "19:34", "19:25", "09:59"}, shown)
                   ' After an invalid date every time reads 00:00, and the warning must appear
                   ' exactly twice.
                   Assert.Equal({"00:00", "00:00", "00:00"}, afterWrongDate)
                   Assert.Equal({"Attention: This is not a valid date!", "Attention: This is not a valid date!"}, Ui.Messages)
               End Sub)
    End Sub

End Class
