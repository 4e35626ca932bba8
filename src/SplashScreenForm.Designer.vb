Partial Public Class SplashScreenForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Version As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label_ClickClose As System.Windows.Forms.Label
    Friend WithEvents Label_Warranty As System.Windows.Forms.Label
    Friend WithEvents Label_Name As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Aircraft As System.Windows.Forms.PictureBox
    Friend WithEvents Label_VersionCF As System.Windows.Forms.Label
    Friend WithEvents Label_OS As System.Windows.Forms.Label
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer
    Friend WithEvents Label_DebugTraceMarker As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SplashScreenForm))
        Me.Label_Version = New System.Windows.Forms.Label
        Me.Label_ClickClose = New System.Windows.Forms.Label
        Me.Label_Warranty = New System.Windows.Forms.Label
        Me.Label_Name = New System.Windows.Forms.Label
        Me.PictureBox_Aircraft = New System.Windows.Forms.PictureBox
        Me.Label_VersionCF = New System.Windows.Forms.Label
        Me.Label_OS = New System.Windows.Forms.Label
        Me.Timer_Close = New System.Windows.Forms.Timer
        Me.Label_DebugTraceMarker = New System.Windows.Forms.Label
        '
        'Label_Version
        '
        Me.Label_Version.Location = New System.Drawing.Point(24, 134)
        Me.Label_Version.Size = New System.Drawing.Size(147, 16)
        Me.Label_Version.Text = "v. n/a"
        Me.Label_Version.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_ClickClose
        '
        Me.Label_ClickClose.Location = New System.Drawing.Point(10, 211)
        Me.Label_ClickClose.Size = New System.Drawing.Size(175, 15)
        Me.Label_ClickClose.Text = "-> Click anywhere to close <-"
        Me.Label_ClickClose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Warranty
        '
        Me.Label_Warranty.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Label_Warranty.ForeColor = System.Drawing.Color.Red
        Me.Label_Warranty.Location = New System.Drawing.Point(10, 175)
        Me.Label_Warranty.Size = New System.Drawing.Size(175, 35)
        Me.Label_Warranty.Text = "Please note: No warranty or claims are made or implied regarding the accuracy or " & _
            "worthiness of this software!"
        Me.Label_Warranty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Name
        '
        Me.Label_Name.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Name.ForeColor = System.Drawing.Color.Black
        Me.Label_Name.Location = New System.Drawing.Point(29, 115)
        Me.Label_Name.Size = New System.Drawing.Size(137, 19)
        Me.Label_Name.Text = "GAviator"
        Me.Label_Name.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox_Aircraft
        '
        Me.PictureBox_Aircraft.Image = CType(resources.GetObject("PictureBox_Aircraft.Image"), System.Drawing.Image)
        Me.PictureBox_Aircraft.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox_Aircraft.Size = New System.Drawing.Size(185, 225)
        '
        'Label_VersionCF
        '
        Me.Label_VersionCF.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Label_VersionCF.Location = New System.Drawing.Point(10, 149)
        Me.Label_VersionCF.Size = New System.Drawing.Size(170, 16)
        Me.Label_VersionCF.Text = ".NET CF: v. n/a"
        '
        'Label_OS
        '
        Me.Label_OS.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Label_OS.Location = New System.Drawing.Point(10, 161)
        Me.Label_OS.Size = New System.Drawing.Size(170, 16)
        Me.Label_OS.Text = "OS: "
        '
        'Timer_Close
        '
        Me.Timer_Close.Enabled = True
        Me.Timer_Close.Interval = 1000
        '
        'Label_DebugTraceMarker
        '
        Me.Label_DebugTraceMarker.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label_DebugTraceMarker.ForeColor = System.Drawing.Color.White
        Me.Label_DebugTraceMarker.Location = New System.Drawing.Point(10, 10)
        Me.Label_DebugTraceMarker.Size = New System.Drawing.Size(175, 21)
        Me.Label_DebugTraceMarker.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SplashScreenForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ClientSize = New System.Drawing.Size(195, 235)
        Me.Controls.Add(Me.Label_OS)
        Me.Controls.Add(Me.Label_VersionCF)
        Me.Controls.Add(Me.Label_Name)
        Me.Controls.Add(Me.Label_ClickClose)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label_Warranty)
        Me.Controls.Add(Me.Label_DebugTraceMarker)
        Me.Controls.Add(Me.PictureBox_Aircraft)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Text = "GAviator"

    End Sub

End Class
