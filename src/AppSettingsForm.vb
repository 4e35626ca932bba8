''' <summary>
''' Lets the user view and edit seven stored settings: four folders (OziCE, routes, waypoints,
''' aircraft) and three default file names. On load, each text box is filled from AppSettings under
''' a fixed key string. Save writes the same keys back through AppSettings and also copies the
''' values into MainForm's fields, so the running program sees them at once. The browse buttons open
''' a modal FileSelectorForm that starts in a folder chosen from the boxes already filled, and they
''' write its result into a text box only when it returns OK. Nothing is stored until Save is
''' clicked; Cancel or closing the window leaves the stored settings and MainForm's fields as they
''' were.
''' </summary>
Public Class AppSettingsForm

    Public Sub New()
        ' InitializeComponent must come first because it creates the text boxes and buttons
        ' coloured below; touching them before it runs would hit Nothing references.
        Me.InitializeComponent()

        ' The form, input boxes and buttons take the three colour values held on MainForm, and
        ' they are read only here, so a later change to those values shows up only in a newly
        ' constructed dialog.
        Me.BackColor = MainForm.ColorElements_TextNormalBack

        Me.TextBox_OziFolder.BackColor = MainForm.ColorElements_InputFieldsBack
        Me.TextBox_RouteFolder.BackColor = MainForm.ColorElements_InputFieldsBack
        Me.TextBox_WaypointFolder.BackColor = MainForm.ColorElements_InputFieldsBack
        Me.TextBox_AircraftFolder.BackColor = MainForm.ColorElements_InputFieldsBack
        Me.TextBox_DefaultRouteFileName.BackColor = MainForm.ColorElements_InputFieldsBack
        Me.TextBox_DefaultWaypointFileName.BackColor = MainForm.ColorElements_InputFieldsBack
        Me.TextBox_DefaultAircraftFileName.BackColor = MainForm.ColorElements_InputFieldsBack

        Me.Button_SelectOziFolder.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_RouteFolder.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_WaypointFolder.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_AircraftFolder.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_DefaultRouteFileName.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_DefaultWaypointFileName.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_DefaultAircraftFileName.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_CancelConfiguration.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_SaveConfiguration.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_SeeActualLoadedFiles.BackColor = MainForm.ColorElements_ActionButtonsBack
        Me.Button_SetActualLoadedFilesAsDefault.BackColor = MainForm.ColorElements_ActionButtonsBack
    End Sub

    Private Sub AppSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key strings here must match exactly those written in Button_SaveConfiguration_Click,
        ' or a saved value will not come back on the next load.
        Dim lSettings As New AppSettings
        Me.TextBox_OziFolder.Text = lSettings.GetSetting("OziFolder")
        Me.TextBox_RouteFolder.Text = lSettings.GetSetting("RouteFolder")
        Me.TextBox_WaypointFolder.Text = lSettings.GetSetting("WaypointFolder")
        Me.TextBox_AircraftFolder.Text = lSettings.GetSetting("AircraftFolder")
        Me.TextBox_DefaultRouteFileName.Text = lSettings.GetSetting("DefaultRouteFileName")
        Me.TextBox_DefaultWaypointFileName.Text = lSettings.GetSetting("DefaultWaypointFileName")
        Me.TextBox_DefaultAircraftFileName.Text = lSettings.GetSetting("DefaultAircraftFileName")
    End Sub

    Private Sub Button_SaveConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveConfiguration.Click
        Dim lSettings As New AppSettings

        ' Each box's raw text is written under its own key, with no check that folders exist or
        ' that boxes are non-empty, so an empty box is stored as an empty value.
        lSettings.SaveSetting("OziFolder", Me.TextBox_OziFolder.Text)
        lSettings.SaveSetting("RouteFolder", Me.TextBox_RouteFolder.Text)
        lSettings.SaveSetting("WaypointFolder", Me.TextBox_WaypointFolder.Text)
        lSettings.SaveSetting("AircraftFolder", Me.TextBox_AircraftFolder.Text)
        lSettings.SaveSetting("DefaultRouteFileName", Me.TextBox_DefaultRouteFileName.Text)
        lSettings.SaveSetting("DefaultWaypointFileName", Me.TextBox_DefaultWaypointFileName.Text)
        lSettings.SaveSetting("DefaultAircraftFileName", Me.TextBox_DefaultAircraftFileName.Text)

        ' Besides being stored, the values are pushed into MainForm's fields so the running
        ' program uses the new folders and defaults without reading AppSettings again.
        MainForm.OziFolder = Me.TextBox_OziFolder.Text
        MainForm.RouteFolder = Me.TextBox_RouteFolder.Text
        MainForm.WaypointFolder = Me.TextBox_WaypointFolder.Text
        MainForm.AircraftFolder = Me.TextBox_AircraftFolder.Text
        MainForm.DefaultRouteFileName = Me.TextBox_DefaultRouteFileName.Text
        MainForm.DefaultWaypointFileName = Me.TextBox_DefaultWaypointFileName.Text
        MainForm.DefaultAircraftFileName = Me.TextBox_DefaultAircraftFileName.Text

        ' The form closes only after both the write and the MainForm update have run.
        MsgBox("Configuration saved!")
        Me.Close()
    End Sub

    Private Sub Button_CancelConfiguration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_CancelConfiguration.Click
        ' Nothing is written here, so edits made in the text boxes go away with the form, and the
        ' stored settings and MainForm's fields keep their earlier values.
        MsgBox("Configuration not saved!")

        Me.Close()
    End Sub

    Private Sub Button_SelectOziFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SelectOziFolder.Click
        Try
            ' A new selector is built for each click, and its caption, folder-only mode and start
            ' folder are set before ShowDialog, which blocks until the user closes the selector.
            Dim FileSelectorForm1 As New FileSelectorForm

            FileSelectorForm1.Button_Select.Text = "Select OziCE-Folder"
            FileSelectorForm1.showFoldersOnly = True

            If Me.TextBox_OziFolder.Text = "" Then
                ' With the box empty, browsing starts in the folder holding the program's first
                ' module; for a module at C:\App\Planner.exe, GetDirectoryName yields C:\App.
                FileSelectorForm1.InitialFolder = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName)
            Else
                FileSelectorForm1.InitialFolder = Me.TextBox_OziFolder.Text
            End If
            ' Only an OK result replaces the text box, so cancelling the selector keeps the
            ' earlier path.
            If (FileSelectorForm1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.TextBox_OziFolder.Text = FileSelectorForm1.FileNameSelected
            End If
            FileSelectorForm1.Dispose()
        Catch ex As Exception
            ' Any exception is shown as its full text, and the cursor is reset first so the
            ' message box appears with the default cursor whatever cursor was active.
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_RouteFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RouteFolder.Click
        Try
            ' This follows the same steps as the OziCE picker, starting in the current route
            ' folder or, when that box is empty, in the program's folder.
            Dim FileSelectorForm1 As New FileSelectorForm

            FileSelectorForm1.Button_Select.Text = "Select Route-Folder"
            FileSelectorForm1.showFoldersOnly = True

            If Me.TextBox_RouteFolder.Text = "" Then
                FileSelectorForm1.InitialFolder = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName)
            Else
                FileSelectorForm1.InitialFolder = Me.TextBox_RouteFolder.Text
            End If
            If (FileSelectorForm1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.TextBox_RouteFolder.Text = FileSelectorForm1.FileNameSelected
            End If
            FileSelectorForm1.Dispose()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_WaypointFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_WaypointFolder.Click
        Try
            Dim FileSelectorForm1 As New FileSelectorForm

            FileSelectorForm1.Button_Select.Text = "Select Waypoint-Folder"
            FileSelectorForm1.showFoldersOnly = True

            ' The start folder is the waypoint folder itself, then the route folder, then the
            ' program's folder; for example, an empty waypoint box with the route box set to
            ' D:\Routes opens the selector in D:\Routes.
            If Me.TextBox_WaypointFolder.Text = "" Then
                If Me.TextBox_RouteFolder.Text = "" Then
                    FileSelectorForm1.InitialFolder = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName)
                Else
                    FileSelectorForm1.InitialFolder = Me.TextBox_RouteFolder.Text
                End If
            Else
                FileSelectorForm1.InitialFolder = Me.TextBox_WaypointFolder.Text
            End If
            If (FileSelectorForm1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.TextBox_WaypointFolder.Text = FileSelectorForm1.FileNameSelected
            End If
            FileSelectorForm1.Dispose()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_AircraftFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AircraftFolder.Click
        Try
            Dim FileSelectorForm1 As New FileSelectorForm

            FileSelectorForm1.Button_Select.Text = "Select Aircraft-Folder"
            FileSelectorForm1.showFoldersOnly = True

            ' The start folder is the aircraft folder, then the route folder, then the waypoint
            ' folder, then the program's folder; with aircraft and route empty and waypoint set to
            ' E:\Wpt, the selector opens in E:\Wpt.
            If Me.TextBox_AircraftFolder.Text = "" Then
                If Me.TextBox_RouteFolder.Text = "" Then
                    If Me.TextBox_WaypointFolder.Text = "" Then
                        FileSelectorForm1.InitialFolder = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName)
                    Else
                        FileSelectorForm1.InitialFolder = Me.TextBox_WaypointFolder.Text
                    End If
                Else
                    FileSelectorForm1.InitialFolder = Me.TextBox_RouteFolder.Text
                End If
            Else
                FileSelectorForm1.InitialFolder = Me.TextBox_AircraftFolder.Text
            End If
            If (FileSelectorForm1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.TextBox_AircraftFolder.Text = FileSelectorForm1.FileNameSelected
            End If
            FileSelectorForm1.Dispose()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_DefaultRouteFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DefaultRouteFileName.Click
        Try
            Dim FileSelectorForm1 As New FileSelectorForm

            FileSelectorForm1.Button_Select.Text = "Select Default-Route"
            ' One route filter entry is added to the selector's filter list, and file mode is
            ' turned on, so the chosen file path rather than a folder becomes the default route
            ' name.
            FileSelectorForm1.ComboBox_FileFilter.Items.Add("OziCE-Routes (*.rt2)")
            FileSelectorForm1.showFoldersOnly = False

            ' Browsing starts in the route folder box, not at the current default file, and falls
            ' back to the program's folder when that box is empty.
            If Me.TextBox_RouteFolder.Text = "" Then
                FileSelectorForm1.InitialFolder = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName)
            Else
                FileSelectorForm1.InitialFolder = Me.TextBox_RouteFolder.Text
            End If
            If (FileSelectorForm1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.TextBox_DefaultRouteFileName.Text = FileSelectorForm1.FileNameSelected
            End If
            FileSelectorForm1.Dispose()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_DefaultWaypointFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DefaultWaypointFileName.Click
        Try
            Dim FileSelectorForm1 As New FileSelectorForm

            FileSelectorForm1.Button_Select.Text = "Select Default-Waypoints"
            ' These are the same steps as the default route picker, using the waypoint filter
            ' entry and starting in the waypoint folder box.
            FileSelectorForm1.ComboBox_FileFilter.Items.Add("OziCE-Waypoints (*.wpt)")
            FileSelectorForm1.showFoldersOnly = False

            If Me.TextBox_WaypointFolder.Text = "" Then
                FileSelectorForm1.InitialFolder = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName)
            Else
                FileSelectorForm1.InitialFolder = Me.TextBox_WaypointFolder.Text
            End If
            If (FileSelectorForm1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.TextBox_DefaultWaypointFileName.Text = FileSelectorForm1.FileNameSelected
            End If
            FileSelectorForm1.Dispose()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_DefaultAircraftFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DefaultAircraftFileName.Click
        Try
            Dim FileSelectorForm1 As New FileSelectorForm

            FileSelectorForm1.Button_Select.Text = "Select Default-Aircraft"
            ' These are the same steps as the default route picker, using the aircraft filter
            ' entry and starting in the aircraft folder box.
            FileSelectorForm1.ComboBox_FileFilter.Items.Add("FlightPlanner-Aircrafts (*.aft)")
            FileSelectorForm1.showFoldersOnly = False

            If Me.TextBox_AircraftFolder.Text = "" Then
                FileSelectorForm1.InitialFolder = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName)
            Else
                FileSelectorForm1.InitialFolder = Me.TextBox_AircraftFolder.Text
            End If
            If (FileSelectorForm1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.TextBox_DefaultAircraftFileName.Text = FileSelectorForm1.FileNameSelected
            End If
            FileSelectorForm1.Dispose()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub Button_SetActualLoadedFilesAsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetActualLoadedFilesAsDefault.Click
        ' MainForm's currently loaded file names are copied into the boxes only; they become
        ' stored defaults only if Save is clicked afterwards, and Cancel drops them.
        Me.TextBox_DefaultRouteFileName.Text = MainForm.ActualRouteFileName
        Me.TextBox_DefaultWaypointFileName.Text = MainForm.ActualWaypointFileName
        Me.TextBox_DefaultAircraftFileName.Text = MainForm.ActualAircraftFileName
    End Sub

    Private Sub Button_SeeActualLoadedFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SeeActualLoadedFiles.Click
        Try
            ' The loaded-files view opens modally, so this dialog waits until it closes before
            ' disposing it, and errors are reported the same way as in the browse handlers.
            Dim actualLoadedFilesForm As New AppLoadedFilesForm
            actualLoadedFilesForm.ShowDialog()
            actualLoadedFilesForm.Dispose()
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
