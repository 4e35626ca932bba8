''' <summary>
''' Checks the weight and balance sums and the envelope chart for the Trainer aircraft after a route
''' and fuel calculation. Label colours carry the expected verdict: green inside the envelope, red
''' outside. ChartWBForm's fields are read from a queued dialog action while the chart is open.
''' </summary>
Public Class WeightBalanceTests

    <Fact>
    Public Sub LoadInsideTheEnvelopeNearPointOneIsGreenAndOutsideIsRed()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   Ui.Press(program.Button_CalculateRoute)
                   program.ComboBox_AlternateAirport.SelectedIndex = 1
                   Ui.Press(program.Button_CalculateFuel)
                   Dim sums As Label() = {program.Label_WeightSum_Start, program.Label_MomentSum_Start, program.Label_WeightSum_Landing, program.Label_MomentSum_Landing}
                   ' Worked numbers: a start weight of 752 with a moment of 0.95 is green. Raising
                   ' the first item to 350 adds 270, giving 1022 at 0.94, which turns all four
                   ' sums red.
                   Assert.Equal({"752", CStr(0.95)}, {sums(0).Text, sums(1).Text})
                   Assert.All(sums, Sub(sum) Assert.Equal(Color.Green, sum.BackColor))

                   program.TextBox_Moment1_Weight.Text = "350"
                   Assert.Equal({"1022", CStr(0.94)}, {sums(0).Text, sums(1).Text})
                   ' The edited box itself stays white; only the sum labels show the verdict.
                   Assert.Equal(Color.White, program.TextBox_Moment1_Weight.BackColor)
                   Assert.All(sums, Sub(sum) Assert.Equal(Color.Red, sum.BackColor))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChartShowsTheEnvelopeWithTheStartPointOrSaysNoAircraftIsLoaded()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram()
                   ' Refresh only paints if a chart is shown; with no aircraft the expected result
                   ' is just the message.
                   Ui.DialogActions.Enqueue(Sub(dialog) dialog.Refresh())
                   Ui.Press(program.Button_ShowChart)
                   Assert.Equal({"No Aircraft loaded!"}, Ui.Messages)
                   program.Dispose()
                   ' The chart that closed itself may be gone before the dialog timer saw it
                   Ui.Messages.Clear()
                   Ui.DialogActions.Clear()

                   program = Ui.StartProgram("DefaultAircraftFileName", Ui.Data("data/Trainer.aft"))
                   Dim chart As ChartWBForm = Nothing
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                chart = CType(dialog, ChartWBForm)
                                                chart.Refresh()
                                            End Sub)
                   Ui.Press(program.Button_ShowChart)
                   ' Envelope rows 0 and 4 are expected at 600 kg with moments 0.9 and 1.2. The
                   ' first point matches the start sums from the previous test, 0.95 and 752.
                   Assert.Equal({0.9, 600, 1.2, 600}, {chart.envelope(0, 0), chart.envelope(0, 1), chart.envelope(4, 0), chart.envelope(4, 1)})
                   Assert.Equal({2, 4}, {chart.points.GetLength(0), chart.points.GetLength(1)})
                   Assert.Equal({0.95, 752, 0}, {chart.points(0, 0), chart.points(0, 1), chart.points(0, 2)})
                   Assert.Equal({"Moment (m)", "Weight (kg)"}, {chart.labelX, chart.labelY})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

End Class
