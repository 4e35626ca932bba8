''' <summary>
''' Shows the aircraft, waypoint and route files that MainForm has loaded.
''' </summary>
Public Class AppLoadedFilesForm

    ''' <summary>
    ''' Colours and file names are copied from MainForm once, when the form is built, so the labels
    ''' keep the old names if another file loads while this form stays open.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        Me.BackColor = MainForm.ColorElements_TextNormalBack
        Me.Button_Close.BackColor = MainForm.ColorElements_ActionButtonsBack

        Me.Label_ActualAircraftFileName.Text = MainForm.ActualAircraftFileName
        Me.Label_ActualWaypointFileName.Text = MainForm.ActualWaypointFileName
        Me.Label_ActualRouteFileName.Text = MainForm.ActualRouteFileName
    End Sub

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

End Class
