''' <summary>
''' Checks the fuel planning figures for a calculated route, and the fuel summary that carries fuel
''' used on earlier legs into the tank setting. Each test first calculates a route and its fuel. It
''' then reads labels, moves the fuel slider, or fills the summary dialog through queued actions.
''' The summary total is shared through the static MainForm.FuelSummary. The Use button subtracts
''' that total from the full tank only while it fits between the slider's minimum and maximum.
''' </summary>
Public Class FuelTests

    ''' <summary>
    ''' Route and fuel are calculated in this order, with alternate entry 2 chosen between them, so
    ''' every later assertion sees the same plan.
    ''' </summary>
    Private Function CalculatedFuel() As MainForm
        Dim program As MainForm = Ui.StartTrainer()
        Ui.Press(program.Button_CalculateRoute)
        program.ComboBox_AlternateAirport.SelectedIndex = 2
        Ui.Press(program.Button_CalculateFuel)
        Return program
    End Function

    <Fact>
    Public Sub FuelForEachPhaseTripAndTotalWithSliderColours()
        Ui.Run(Sub()
                   Dim program As MainForm = CalculatedFuel()
                   ' Each phase is minutes times flow: climb 6 min at 30 l/h is 3 l, cruise 23 min
                   ' at 24 l/h is 9.2 l, descent 4 min at 15 l/h is 1 l and the alternate 12 min
                   ' at 24 l/h is 4.8 l.
                   Assert.Equal({"3", "3", CStr(9.2), "1", CStr(4.8), "12", "16", "37"}, {program.Label_Taxifuel.Text, program.Label_Climbfuel.Text, program.Label_Cruisefuel.Text, program.Label_Descendfuel.Text, program.Label_Alternatefuel.Text, program.Label_Holding.Text, program.Label_FuelUsed.Text, program.Label_FuelComplete.Text})
                   Assert.Equal({"(6 min with 30 l/h)", "(23 min with 24 l/h)", "(4 min with 15 l/h)", "(12 min with 24 l/h)"}, {program.Label_Climbfuel_Remark.Text, program.Label_Cruisefuel_Remark.Text, program.Label_Descendfuel_Remark.Text, program.Label_Alternatefuel_Remark.Text})
                   ' Spare is the slider setting less the 37 l total, so the full 100 l leaves 63
                   ' l and 30 l leaves -7 l.
                   Assert.Equal("100 l (100 %)  = 63 l Spare", program.Label_TankFill_Remark_1.Text)
                   Assert.Equal(Color.Green, program.TrackBar_Fuel.BackColor)
                   ' The slider colour follows the spare: green with 63 l, yellow with 40 - 37 = 3
                   ' l and red with -7 l.
                   program.TrackBar_Fuel.Value = 40
                   Assert.Equal(Color.Yellow, program.TrackBar_Fuel.BackColor)
                   program.TrackBar_Fuel.Value = 30
                   Assert.Equal(Color.Red, program.TrackBar_Fuel.BackColor)
                   Assert.Equal("30 l (30 %)  = -7 l Spare", program.Label_TankFill_Remark_1.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub FuelSummaryAddsDeletesAndIsUsedOnlyWhenItFitsTheTank()
        Ui.Run(Sub()
                   Dim program As MainForm = CalculatedFuel()
                   Dim entries As String() = Nothing
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim summary As FuelSummaryForm = CType(dialog, FuelSummaryForm)
                                                summary.Button_FuelSummary_AddActualRoute.PerformClick()
                                                summary.Button_FuelSummary_AddActualRoute.PerformClick()
                                                ' Two additions and one deletion must leave a single
                                                ' entry of 16 l, the fuel the trip uses.
                                                summary.ListBox_FuelSummary.SelectedIndex = 0
                                                summary.Button_FuelSummary_DeleteSelectedRoute.PerformClick()
                                                entries = summary.ListBox_FuelSummary.Items.Cast(Of Object).Select(Function(item) CStr(item)).ToArray()
                                                summary.Button_Close.PerformClick()
                                            End Sub)
                   Ui.Press(program.Button_Fuel_FuelSummary_Organize)
                   Assert.Single(entries)
                   Assert.Matches("^16 l \(\d\d:\d\d, Hop\)$", entries(0))
                   Assert.Equal(16, MainForm.FuelSummary)

                   ' Closing the dialog toggles Use twice and ends back at 100 with the caption
                   ' Use. This press is the first to apply the summary: 100 - 16 = 84. The next
                   ' press restores the full 100.
                   Ui.Press(program.Button_Fuel_FuelSummary_Use)
                   Assert.Equal({84, "Do not use"}, {program.TrackBar_Fuel.Value, program.Button_Fuel_FuelSummary_Use.Text})
                   Ui.Press(program.Button_Fuel_FuelSummary_Use)
                   Assert.Equal({100, "Use"}, {program.TrackBar_Fuel.Value, program.Button_Fuel_FuelSummary_Use.Text})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub FuelSummaryMustLeaveTheUnusableFuelAndTakesNothingOfAnUncalculatedRoute()
        Ui.Run(Sub()
                   ' C172: 200 l with 10 l not usable; the sample trip takes 22 l at 65 %
                   Dim program As MainForm = Ui.StartWithRoute()
                   MainForm.RouteFolder = Ui.Data("samples")
                   program.ComboBox_Powersettings.SelectedIndex = 0
                   Ui.Press(program.Button_CalculateRoute)
                   Ui.Press(program.Button_CalculateFuel)
                   Dim lastEntry As String = Nothing
                   Dim addRoute = Sub(times As Integer) Ui.DialogActions.Enqueue(Sub(dialog)
                                                                                     Dim summary As FuelSummaryForm = CType(dialog, FuelSummaryForm)
                                                                                     For i As Integer = 1 To times
                                                                                         summary.Button_FuelSummary_AddActualRoute.PerformClick()
                                                                                     Next
                                                                                     lastEntry = CStr(summary.ListBox_FuelSummary.Items(summary.ListBox_FuelSummary.Items.Count - 1))
                                                                                     summary.Button_Close.PerformClick()
                                                                                 End Sub)
                   addRoute(9)
                   Ui.Press(program.Button_Fuel_FuelSummary_Organize)
                   ' Nine additions of the 22 l trip give 198 l, more than the 200 - 10 = 190 l
                   ' the slider can take. Every attempt to use the summary is refused, and the
                   ' slider stays full.
                   Assert.Equal(198, MainForm.FuelSummary)
                   Ui.Press(program.Button_Fuel_FuelSummary_Use)
                   Assert.Equal({200, "Use"}, {program.TrackBar_Fuel.Value, program.Button_Fuel_FuelSummary_Use.Text})
                   ' Closing the summary tries it twice, the Use button once more
                   Assert.Equal(Enumerable.Repeat("Fuel from 'Fuel summary' is bigger than the complete Tank-Fill!" & vbCrLf & "Fuel summary is not used!", 3), Ui.Messages)

                   Ui.SelectFile("Trip.rt2")
                   Ui.Press(program.Button_OpenRouteFile)
                   addRoute(1)
                   Ui.Press(program.Button_Fuel_FuelSummary_Organize)
                   ' After loading a route that has not been calculated, an added entry carries 0
                   ' l and the total stays at 198.
                   Assert.StartsWith("0 l (", lastEntry)
                   Assert.Equal(198, MainForm.FuelSummary)
               End Sub)
    End Sub

End Class
