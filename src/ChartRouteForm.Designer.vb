Partial Class ChartRouteForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            chart.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Button_SwitchTimeDistance As System.Windows.Forms.Button
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button_Close = New System.Windows.Forms.Button
        Me.Button_SwitchTimeDistance = New System.Windows.Forms.Button
        '
        'Button_Close
        '
        Me.Button_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_Close.Location = New System.Drawing.Point(1, 225)
        Me.Button_Close.Size = New System.Drawing.Size(238, 20)
        Me.Button_Close.Text = "Close Chart"
        '
        'Button_SwitchTimeDistance
        '
        Me.Button_SwitchTimeDistance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button_SwitchTimeDistance.Location = New System.Drawing.Point(60, 205)
        Me.Button_SwitchTimeDistance.Size = New System.Drawing.Size(125, 20)
        Me.Button_SwitchTimeDistance.Text = "Distance (NM)"
        '
        'ChartRouteForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ClientSize = New System.Drawing.Size(245, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_SwitchTimeDistance)
        Me.Controls.Add(Me.Button_Close)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "GAviator"

    End Sub

End Class
