Public Class ProgramTests

    <Fact>
    Public Sub StartShowsSplashThenTheSevenTabs()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram()
                   Assert.Equal({"SplashScreenForm"}, Ui.Dialogs)
                   Assert.Equal({"Aircraft", "Waypoints", "Route", "Fuel", "WeightBalance", "Starting", "Landing"}, program.TabControl_Main.TabPages.Cast(Of TabPage).Select(Function(page) page.Text).ToArray())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

End Class
