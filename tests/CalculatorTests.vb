Public Class CalculatorTests

    <Fact>
    Public Sub SunriseAndSunsetAtTheRouteStartAndAPickedWaypoint()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartWithRoute()
                   Dim shown As String() = Nothing
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim calculator As CalculatorForm = CType(dialog, CalculatorForm)
                                                calculator.ComboBox_Date.Text = "21.06.2026"
                                                calculator.ComboBox_Waypoints.SelectedIndex = calculator.ComboBox_Waypoints.FindString("EDSB")
                                                shown = {calculator.Label_StartingName.Text, calculator.Label_Starting_Sunrise.Text, calculator.Label_Starting_Sunset.Text, calculator.Label_Waypoint_Sunrise.Text, calculator.Label_Waypoint_Sunset.Text}
                                            End Sub)
                   program.MenuItem_Calculator.PerformClick()
                   Assert.Equal({"EDSB", "03:24", "19:34", "03:24", "19:34"}, shown)
               End Sub)
    End Sub

End Class
