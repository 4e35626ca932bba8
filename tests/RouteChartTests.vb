''' <summary>
''' Presses the route chart button and captures the waypoints array that ChartRouteForm receives,
''' through a dialog action Ui runs while the chart is open. It covers a calculated route, a route
''' flattened to one altitude with the time/distance switch pressed, and a fresh program with no
''' route.
''' </summary>
Public Class RouteChartTests

    <Fact>
    Public Sub ChartGetsTheCalculatedRouteOrSaysNoRouteIsLoaded()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartWithRoute()
                   Ui.Press(program.Button_CalculateRoute)
                   Dim chartRows As String(,) = Nothing
                   Ui.DialogActions.Enqueue(Sub(dialog) chartRows = CType(dialog, ChartRouteForm).waypoints)
                   Ui.Press(program.Button_RouteChart)
                   Dim route As DataTable = Ui.RouteTable()
                   Assert.Equal(route.Rows.Count, chartRows.GetLength(0))
                   Assert.Equal({"EDSB", "0", "407", "0"}, {chartRows(0, 0), chartRows(0, 1), chartRows(0, 2), chartRows(0, 3)})
                   Assert.Equal("->TOC", chartRows(1, 0))
                   ' Column 1 is expected to hold DIST_SUM as text, and column 3 the leg time
                   ' turned into minutes through TimeSpan.Parse(...).TotalMinutes, so a TIME_LEG
                   ' of 00:06 gives "6".
                   Assert.Equal({CStr(route.Rows(1)("DIST_SUM")), "3500", CStr(TimeSpan.Parse(CStr(route.Rows(1)("TIME_LEG"))).TotalMinutes)}, {chartRows(1, 1), chartRows(1, 2), chartRows(1, 3)})
                   Assert.Empty(Ui.Messages)

                   ' A route at one altitude has no span on the altitude axis
                   program.TextBox_ALTELEV.Text = "500"
                   Ui.Press(program.Button_SetValues)
                   Ui.Press(program.Button_CalculateRoute)
                   ' Pressing the switch inside the chart draws the flat route in the other axis
                   ' mode; the test only requires that no message box appears.
                   Ui.DialogActions.Enqueue(Sub(dialog) CType(dialog, ChartRouteForm).Button_SwitchTimeDistance.PerformClick())
                   Ui.Press(program.Button_RouteChart)
                   Assert.Empty(Ui.Messages)
                   program.Dispose()

                   program = Ui.StartProgram()
                   ' Refresh only paints if a chart is actually shown; with no route the expected
                   ' result is the single message.
                   Ui.DialogActions.Enqueue(Sub(dialog) dialog.Refresh())
                   Ui.Press(program.Button_RouteChart)
                   Assert.Equal({"No Route loaded!"}, Ui.Messages)
               End Sub)
    End Sub

End Class
