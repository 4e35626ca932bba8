''' <summary>
''' Tests the settings dialog, the loaded-files view, a missing default file, disposal of dialogs
''' after messages, and the exit prompt. Settings persist through AppSettings, which Ui.Run empties
''' for each test by deleting GAviatorSettings.xml. Values are typed into AppSettingsForm's text
''' boxes from queued dialog actions, and the next StartProgram checks what it loads. Actions are
''' taken in the order dialogs appear, so an outer dialog's action is queued before that of a dialog
''' it opens.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Returns the seven boxes in the same order as the values array in the first test, so index i
    ''' of one matches index i of the other.
    ''' </summary>
    Private Function SettingsBoxes(ByVal dialog As AppSettingsForm) As TextBox()
        Return {dialog.TextBox_OziFolder, dialog.TextBox_AircraftFolder, dialog.TextBox_WaypointFolder, dialog.TextBox_RouteFolder, dialog.TextBox_DefaultAircraftFileName, dialog.TextBox_DefaultWaypointFileName, dialog.TextBox_DefaultRouteFileName}
    End Function

    <Fact>
    Public Sub SavedSettingsAreReadAndLoadedAtTheNextStart()
        Ui.Run(Sub()
                   ' Ui.Data("") is the test assembly's own folder, used here as the Ozi folder.
                   ' The route folder is data/, and the aircraft and waypoint folders are
                   ' samples/.
                   Dim values As String() = {Ui.Data(""), Ui.Data("samples"), Ui.Data("samples"), Ui.Data("data"), Ui.Data("samples/C172.aft"), Ui.Data("samples/Test.wpt"), Ui.Data("samples/Trip.rt2")}
                   Dim program As MainForm = Ui.StartProgram()
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim boxes As TextBox() = SettingsBoxes(CType(dialog, AppSettingsForm))
                                                For i As Integer = 0 To boxes.Length - 1
                                                    boxes(i).Text = values(i)
                                                Next
                                                CType(dialog, AppSettingsForm).Button_SaveConfiguration.PerformClick()
                                            End Sub)
                   program.MenuItem_Config.PerformClick()
                   Assert.Equal({"Configuration saved!"}, Ui.Messages)
                   ' Disposing the form and clearing Dialogs make the second start behave like a
                   ' fresh one, so only its own splash and settings dialog are counted.
                   program.Dispose()
                   Ui.Dialogs.Clear()

                   ' This runs when the settings dialog opens at the end and checks that every
                   ' saved value was read back into its box.
                   Ui.DialogActions.Enqueue(Sub(dialog) Assert.Equal(values, SettingsBoxes(CType(dialog, AppSettingsForm)).Select(Function(box) box.Text).ToArray()))
                   program = Ui.StartProgram()
                   Assert.Equal(Ui.Data("samples"), MainForm.WaypointFolder)
                   Assert.Equal("D-ETST", program.Label_CallSign.Text)
                   ' The three rows come from the Trip sample loaded as the default route.
                   Assert.Equal(3, Ui.RouteTable().Rows.Count)
                   Assert.Equal(Ui.Data("samples/Trip.rt2"), MainForm.ActualRouteFileName)
                   program.MenuItem_Config.PerformClick()
                   Assert.Equal({"SplashScreenForm", "AppSettingsForm"}, Ui.Dialogs)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadedFilesAreShownAndSetAsDefaultAndCancelDropsEdits()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartWithRoute()
                   Dim shownFiles As String() = Nothing
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim settingsDialog As AppSettingsForm = CType(dialog, AppSettingsForm)
                                                settingsDialog.Button_SeeActualLoadedFiles.PerformClick()
                                                ' The box is emptied first so that the
                                                ' set-as-default button is seen to fill it with the
                                                ' loaded route's file name.
                                                settingsDialog.TextBox_DefaultRouteFileName.Text = ""
                                                settingsDialog.Button_SetActualLoadedFilesAsDefault.PerformClick()
                                                Assert.Equal(MainForm.ActualRouteFileName, settingsDialog.TextBox_DefaultRouteFileName.Text)
                                                ' Cancel drops this edit, which the OziFolder check
                                                ' after the dialog confirms.
                                                settingsDialog.TextBox_OziFolder.Text = "\nowhere"
                                                settingsDialog.Button_CancelConfiguration.PerformClick()
                                            End Sub)
                   ' The loaded-files dialog opens from inside the settings dialog, so its action
                   ' is queued second. It runs while the first action is still inside its button
                   ' press.
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                Dim filesDialog As AppLoadedFilesForm = CType(dialog, AppLoadedFilesForm)
                                                shownFiles = {filesDialog.Label_ActualAircraftFileName.Text, filesDialog.Label_ActualWaypointFileName.Text, filesDialog.Label_ActualRouteFileName.Text}
                                                filesDialog.Button_Close.PerformClick()
                                            End Sub)
                   program.MenuItem_Config.PerformClick()
                   Assert.Equal({Ui.Data("samples/C172.aft"), Ui.Data("samples/Test.wpt"), Ui.Data("samples/Trip.rt2")}, shownFiles)
                   Assert.Equal({"Configuration not saved!"}, Ui.Messages)
                   ' A new AppSettings reads the stored settings, where the OziFolder edit made
                   ' before Cancel must be absent.
                   Assert.Equal("", New AppSettings().GetSetting("OziFolder"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingDefaultFileIsReportedAndOpensTheSettings()
        Ui.Run(Sub()
                   Ui.StartProgram("DefaultWaypointFileName", Ui.Data("gone.wpt"))
                   ' The message starts with the missing path, and the dialog order shows the
                   ' settings dialog opening between two message boxes.
                   Assert.StartsWith("Default Waypoint-File " & vbNewLine & Ui.Data("gone.wpt") & vbNewLine & " does not exist!", Ui.Messages(0))
                   Assert.Equal({"SplashScreenForm", "MessageBoxForm", "AppSettingsForm", "MessageBoxForm"}, Ui.Dialogs)
               End Sub)
    End Sub

    <Fact>
    Public Sub DialogsThatShowedAMessageAreDisposedOnceClosed()
        Ui.Run(Sub()
                   ' Under Mono the finalizer of such a dialog left undisposed can end the program
                   Dim program As MainForm = Ui.StartProgram("DefaultWaypointFileName", Ui.Data("data/One.wpt"))
                   Dim shown As New List(Of Form)
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                shown.Add(dialog)
                                                CType(dialog, AppSettingsForm).Button_CancelConfiguration.PerformClick()
                                            End Sub)
                   program.MenuItem_Config.PerformClick()
                   Ui.DialogActions.Enqueue(Sub(dialog)
                                                shown.Add(dialog)
                                                Dim calculator As CalculatorForm = CType(dialog, CalculatorForm)
                                                ' An impossible date such as 31 February, followed
                                                ' by a waypoint change, is expected to bring up the
                                                ' date warning.
                                                calculator.ComboBox_Date.Text = "31.02.2027"
                                                calculator.ComboBox_Waypoints.SelectedIndex = 1
                                            End Sub)
                   program.MenuItem_Calculator.PerformClick()
                   Assert.Equal({"Configuration not saved!", "Attention: This is not a valid date!"}, Ui.Messages)
                   ' Both dialogs must be disposed once closed, not just hidden.
                   Assert.Equal({True, True}, shown.Select(Function(dialog) dialog.IsDisposed))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitStoresTheLoadedFilesAsDefaultsWhenAnsweredYes()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram("RouteFolder", Ui.Data("data"), "DefaultAircraftFileName", Ui.Data("samples/C172.aft"), "DefaultWaypointFileName", Ui.Data("samples/Test.wpt"), "DefaultRouteFileName", Ui.Data("samples/Trip.rt2"))
                   Ui.SelectFile("Hop.rt2")
                   Ui.Press(program.Button_OpenRouteFile)
                   program.MenuItem_Exit.PerformClick()
                   ' Ui answers Yes to both prompts, so the main form is hidden and the route just
                   ' opened replaces Trip.rt2 as the stored default.
                   Assert.False(program.Visible)
                   Assert.Equal({"Do you really want to exit?" & vbNewLine & "(Note: All manually entered values are lost!)", "Save actual loaded Aircraft-, Route- and Wayppoint-Files as default?"}, Ui.Messages)
                   Assert.Equal(Ui.Data("data") & "\Hop.rt2", New AppSettings().GetSetting("DefaultRouteFileName"))
               End Sub)
    End Sub

End Class
