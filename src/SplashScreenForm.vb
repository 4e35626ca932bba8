Option Strict On
Option Explicit On 

Partial Public Class SplashScreenForm

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#Region "Timer"
    ''' <summary>
    ''' Counts Timer_Close ticks. The timer interval is 1000 ms, so this is elapsed seconds.
    ''' </summary>
    Dim intElapsedTime As Integer

    Private Sub Timer_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        intElapsedTime += 1
        ' The timer is switched off before Close so no further tick reaches a closing form.
        If intElapsedTime = 6 Then 'After 6 seconds Exit
            Timer_Close.Enabled = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' A splash closed by a click stops counting too, so that no later tick closes the hidden form,
    ''' which is then not shown modally and would be disposed before About shows it again.
    ''' </summary>
    Private Sub SplashScreen_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Timer_Close.Enabled = False
    End Sub
#End Region 'Timer

#Region " Form load - Build Form"

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '***************************************
        'Colors
        '***************************************
        Me.BackColor = Color.White
        ' Hidden on the splash screen. When shown, white text on black.
        Label_DebugTraceMarker.Visible = False
        Label_DebugTraceMarker.BackColor = Color.Black

        '***************************************
        'Center in screen
        '***************************************
        Dim rRect As Rectangle
        rRect = Screen.PrimaryScreen.Bounds
        Dim iLeft As Integer, iTop As Integer
        ' Centres the form on the full screen bounds. For example, a 240-wide screen and a
        ' 195-wide form give 22.5, which rounds to 22. A form larger than the screen gets a
        ' negative position.
        iLeft = CType((rRect.Width - Me.Width) / 2, Integer)
        iTop = CType((rRect.Height - Me.Height) / 2, Integer)
        Location = New System.Drawing.Point(iLeft, iTop)

        '***************************************
        Dim thisExe As System.Reflection.Assembly
        thisExe = System.Reflection.Assembly.GetExecutingAssembly()
        '***************************************


        '***************************************
        'ALL ELEMENTS BACK COLOR WHITE - NEED THIS TO SHOW OVER THE PICTURE
        '***************************************
        Label_Name.BackColor = Color.White
        Label_Warranty.BackColor = Color.White
        Label_Version.BackColor = Color.White
        Label_ClickClose.BackColor = Color.White

        '***************************************
        'Version CG
        '***************************************
        '11/07/08 Remark 'Form version - major=Form File design
        '11/07/08 Remark 'Form version - minor=Form File Code
        '11/07/08 Remark 'Form version - revision=Form Published Version - automatic +1 on any published version
        Label_Version.Text = "v." + thisExe.GetName.Version.Major.ToString + "." + thisExe.GetName.Version.Minor.ToString + "." + thisExe.GetName.Version.Build.ToString

        With Label_VersionCF
            .BackColor = Color.White
            ' Runtime version of the framework the app runs on, not the app's own version.
            .Text = ".NET CF: " & "v." & System.Environment.Version.ToString
        End With
        With Label_OS
            .BackColor = Color.White
            .Text = "OS: " & System.Environment.OSVersion.ToString
        End With

    End Sub

#End Region 'Form load - Build Form

#Region " Close Form in case of click "

    '***************************************
    'Close Form in case of click
    '***************************************
    Private Sub SplashScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' Every visible element closes the form on click, so a tap anywhere ends the splash before
        ' the six seconds.
        Me.Close()
    End Sub

    Private Sub Label_ClickClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_ClickClose.Click
        Me.Close()
    End Sub

    Private Sub Label_Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Name.Click
        Me.Close()
    End Sub

    Private Sub Label_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Version.Click
        Me.Close()
    End Sub

    Private Sub Label_Warranty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Warranty.Click
        Me.Close()
    End Sub

    Private Sub PictureBox_Aircraft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Aircraft.Click
        Me.Close()
    End Sub

    Private Sub Label_VersionCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_VersionCF.Click
        Me.Close()
    End Sub

    Private Sub PictureBox_Icon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Label_OS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_OS.Click
        Me.Close()
    End Sub

#End Region 'Close Form in case of click

End Class
