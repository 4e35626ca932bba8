''' <summary>
''' Checks the take-off and landing distance calculations on the main form and the error marking of
''' numeric fields. Inputs are typed into text boxes and the results are read from labels with no
''' button pressed, so the figures update as the fields change.
''' </summary>
Public Class PerformanceTests

    <Fact>
    Public Sub TakeOffDistancesFromElevationQnhTemperatureSlopeAndSurface()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("DefaultAircraftFileName", Ui.Data("data/Trainer.aft"))
                   program.TextBox_Starting_Elevation.Text = "1500"
                   program.TextBox_Starting_QNH.Text = "1020"
                   program.TextBox_Starting_Temp.Text = "25"
                   program.TextBox_Starting_Slope.Text = "2"
                   program.CheckBox_Starting_Gras.Checked = True
                   program.CheckBox_Starting_Gras_Wet.Checked = True
                   program.TextBox_Starting_Available_TakeOffDistance.Text = "1000"
                   program.TextBox_Starting_Available_TakeOffGroundRollDistance.Text = "530"
                   ' Pressure altitude 1304 lies 196 ft below the 1500 ft elevation because the
                   ' QNH of 1020 is above standard. Spares are available less necessary: 1000 -
                   ' 834 = 166 and 530 - 521 = 9.
                   Assert.Equal({"1304", "2817", "834", "521", "166", "9"}, {program.Label_Starting_PressureAlt.Text, program.Label_Starting_DensityAlt.Text, program.Label_Starting_Necessary_TakeOffDistance.Text, program.Label_Starting_Necessary_TakeOffGroundRollDistance.Text, program.Label_Starting_Spare_TakeOffDistance.Text, program.Label_Starting_Spare_TakeOffGroundRollDistance.Text})
                   ' The smaller spare gets the stronger warning colour: 166 is orange and 9 is
                   ' orange-red.
                   Assert.Equal({Color.Orange, Color.OrangeRed}, {program.Label_Starting_Spare_TakeOffDistance.BackColor, program.Label_Starting_Spare_TakeOffGroundRollDistance.BackColor})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub LandingDistancesAtTheCalculatedRoutesDestination()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   Ui.Press(program.Button_CalculateRoute)
                   ' Once the route is calculated, the landing airport and its elevation come from
                   ' the route's destination.
                   Assert.Equal({"CHARLIE", "800"}, {program.Label_Landing_AirportName.Text, program.TextBox_Landing_Elevation.Text})
                   program.TextBox_Landing_Available_LandingDistance.Text = "400"
                   program.TextBox_Landing_Available_LandingGroundRollDistance.Text = "300"
                   ' Spares are 400 - 384 = 16 and 300 - 165 = 135, coloured orange-red and green.
                   Assert.Equal({"800", "992", "384", "165", "16", "135"}, {program.Label_Landing_PressureAlt.Text, program.Label_Landing_DensityAlt.Text, program.Label_Landing_Necessary_LandingDistance.Text, program.Label_Landing_Necessary_LandingGroundRollDistance.Text, program.Label_Landing_Spare_LandingDistance.Text, program.Label_Landing_Spare_LandingGroundRollDistance.Text})
                   Assert.Equal({Color.OrangeRed, Color.Green}, {program.Label_Landing_Spare_LandingDistance.BackColor, program.Label_Landing_Spare_LandingGroundRollDistance.BackColor})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub NumbersTooLongForAnIntegerAreMarkedAsErrors()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartTrainer()
                   Dim fields As TextBox() = {program.TextBox_Landing_QNH, program.TextBox_Landing_Temp, program.TextBox_Landing_Available_LandingDistance, program.TextBox_ALTELEV}
                   For Each field As TextBox In fields
                       ' Eleven digits exceed the Integer range, so each field must turn red
                       ' rather than raise a message.
                       field.Text = "99999999999"
                   Next
                   Assert.All(fields, Sub(field) Assert.Equal(Color.Red, field.BackColor))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

End Class
