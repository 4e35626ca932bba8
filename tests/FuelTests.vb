Public Class FuelTests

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
                   Assert.Equal({"3", "3", CStr(9.2), "1", CStr(4.8), "12", "16", "37"}, {program.Label_Taxifuel.Text, program.Label_Climbfuel.Text, program.Label_Cruisefuel.Text, program.Label_Descendfuel.Text, program.Label_Alternatefuel.Text, program.Label_Holding.Text, program.Label_FuelUsed.Text, program.Label_FuelComplete.Text})
                   Assert.Equal({"(6 min with 30 l/h)", "(23 min with 24 l/h)", "(4 min with 15 l/h)", "(12 min with 24 l/h)"}, {program.Label_Climbfuel_Remark.Text, program.Label_Cruisefuel_Remark.Text, program.Label_Descendfuel_Remark.Text, program.Label_Alternatefuel_Remark.Text})
                   Assert.Equal("100 l (100 %)  = 63 l Spare", program.Label_TankFill_Remark_1.Text)
                   Assert.Equal(Color.Green, program.TrackBar_Fuel.BackColor)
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
                                                summary.ListBox_FuelSummary.SelectedIndex = 0
                                                summary.Button_FuelSummary_DeleteSelectedRoute.PerformClick()
                                                entries = summary.ListBox_FuelSummary.Items.Cast(Of Object).Select(Function(item) CStr(item)).ToArray()
                                                summary.Button_Close.PerformClick()
                                            End Sub)
                   Ui.Press(program.Button_Fuel_FuelSummary_Organize)
                   Assert.Single(entries)
                   Assert.Matches("^16 l \(\d\d:\d\d, Hop\)$", entries(0))
                   Assert.Equal(16, MainForm.FuelSummary)

                   Ui.Press(program.Button_Fuel_FuelSummary_Use)
                   Assert.Equal({84, "Do not use"}, {program.TrackBar_Fuel.Value, program.Button_Fuel_FuelSummary_Use.Text})
                   Ui.Press(program.Button_Fuel_FuelSummary_Use)
                   Assert.Equal({100, "Use"}, {program.TrackBar_Fuel.Value, program.Button_Fuel_FuelSummary_Use.Text})

                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim summary As FuelSummaryForm = CType(dialog, FuelSummaryForm)
                                                For i As Integer = 1 To 6
                                                    summary.Button_FuelSummary_AddActualRoute.PerformClick()
                                                Next
                                                summary.Button_Close.PerformClick()
                                            End Sub)
                   Ui.Press(program.Button_Fuel_FuelSummary_Organize)
                   Assert.Equal(112, MainForm.FuelSummary)
                   Ui.Press(program.Button_Fuel_FuelSummary_Use)
                   Assert.Equal({100, "Use"}, {program.TrackBar_Fuel.Value, program.Button_Fuel_FuelSummary_Use.Text})
                   Assert.StartsWith("Fuel from 'Fuel summary' is bigger than the complete Tank-Fill!", Ui.Messages.Last())
               End Sub)
    End Sub

End Class
