''' <summary>
''' Tests the program's start and its About menu. Ui runs each test body on one UI thread and a
''' timer there answers dialogs. The start test expects the splash as the only dialog, the seven
''' main tabs in order, and no message box.
''' </summary>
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

    <Fact>
    Public Sub AboutShowsTheSplashEachTimeAfterTheStartSplashWasClickedAway()
        Ui.Run(Sub()
                   ' This pumps the message loop while waiting instead of sleeping through it,
                   ' because the Forms timer that closes the splash only ticks when this thread
                   ' processes messages.
                   Dim waitSeconds = Sub(seconds As Double)
                                         Dim later As Date = Date.Now.AddSeconds(seconds)
                                         While Date.Now < later
                                             Application.DoEvents()
                                             Threading.Thread.Sleep(50)
                                         End While
                                     End Sub
                   Dim program As MainForm = Ui.StartProgram()
                   ' The start splash was closed as a click closes it; its six seconds pass
                   waitSeconds(7)
                   program.MenuItem_About.PerformClick()
                   ' The dialog timer sees the splash hidden before it is shown again
                   waitSeconds(0.5)
                   program.MenuItem_About.PerformClick()
                   ' The three splashes are one from the start and one for each About click. Ui
                   ' only forgets a form once it has seen it hidden, so a splash it never saw
                   ' hidden would not be counted again.
                   Assert.Equal({"SplashScreenForm", "SplashScreenForm", "SplashScreenForm"}, Ui.Dialogs)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

End Class
