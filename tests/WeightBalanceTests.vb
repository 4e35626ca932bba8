Public Class WeightBalanceTests

    <Fact>
    Public Sub LoadInsideTheEnvelopeNearPointOneIsGreenAndOutsideIsRed()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   Ui.Press(program.Button_CalculateRoute)
                   program.ComboBox_AlternateAirport.SelectedIndex = 1
                   Ui.Press(program.Button_CalculateFuel)
                   Dim sums As Label() = {program.Label_WeightSum_Start, program.Label_MomentSum_Start, program.Label_WeightSum_Landing, program.Label_MomentSum_Landing}
                   Assert.Equal({"752", CStr(0.95)}, {sums(0).Text, sums(1).Text})
                   Assert.All(sums, Sub(sum) Assert.Equal(Color.Green, sum.BackColor))

                   program.Label_Moment1_Weight.Text = "350"
                   Assert.Equal({"1022", CStr(0.94)}, {sums(0).Text, sums(1).Text})
                   Assert.Equal(Color.White, program.Label_Moment1_Weight.BackColor)
                   Assert.All(sums, Sub(sum) Assert.Equal(Color.Red, sum.BackColor))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

End Class
