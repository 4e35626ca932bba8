' Runs a flight-planning calculator window with four independent tools: sunrise and sunset times,
' unit conversions, pressure and density altitude, and true airspeed. It reads shared state from
' MainForm, namely the colour settings, the altitude unit text, and the DataTables behind
' DataGridRoute and DataGridWaypoint. The constructor fills the date, waypoint and conversion
' combo boxes, and each fill raises the selection events that run the first calculations. After
' that, every change to a text box or combo box recalculates only its own tool. checkDate reports
' a bad date by returning a year-1000 value, and CalculateSRSS treats that value as its error
' signal.
Imports System
Imports System.Data
Imports System.Windows.Forms

Public Class CalculatorForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Control properties are only set after InitializeComponent has created the controls. Colours
    ''' and the altitude unit text are copied from MainForm once, when the form is built, so later
    ''' changes on MainForm are not picked up by an open calculator.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Diese Anweisung ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        '
        ' Hinzufügen von jeglichem Initialisierungscode nach dem InitializeComponent()-Aufruf
        '
        Me.BackColor = MainForm.ColorElements_TextNormalBack
        Button_Close.BackColor = MainForm.ColorElements_ActionButtonsBack
        Label_Calculator_Line1.BackColor = MainForm.ColorElements_MarkerLinesBack
        Label_Calculator_Line2.BackColor = MainForm.ColorElements_MarkerLinesBack
        Label_Calculator_Line3.BackColor = MainForm.ColorElements_MarkerLinesBack
        ComboBox_Waypoints.BackColor = MainForm.ColorElements_ActionButtonsBack
        ComboBox_Date.BackColor = MainForm.ColorElements_ActionButtonsBack
        ComboBox_CalculationFunction.BackColor = MainForm.ColorElements_ActionButtonsBack
        Label_Calculator_Units_Altitude1.Text = MainForm.Units_Altitude
        Label_Calculator_Units_Altitude2.Text = MainForm.Units_Altitude
        Label_Calculator_Units_Altitude3.Text = MainForm.Units_Altitude

        ' Fills 101 dates, from today through today plus 100 days, all in dd.MM.yyyy form.
        ' checkDate splits this same format back apart, so the two must stay in step.
        Dim i As Integer = 0
        For i = 0 To 100
            ComboBox_Date.Items.Add(Date.Today.AddDays(i).ToString("dd.MM.yyyy"))
        Next
        ' Today is selected by matching the formatted string. Selecting it raises
        ' SelectedIndexChanged, which runs CalculateSRSS before PopulateWaypoints has filled the
        ' waypoint list. At that point the waypoint text is empty, so the airport branch is
        ' skipped.
        ComboBox_Date.SelectedItem = Date.Today.ToString("dd.MM.yyyy")

        ' Setting this text raises TextChanged, which runs CalculateTAS. If the IAS box does not
        ' parse yet, CalculateTAS ignores the FormatException and leaves the TAS label unchanged.
        TextBox_Calculator_Alt.Text = "5000"
        ' PopulateWaypoints selects its placeholder item, which raises the selection event and
        ' runs CalculateSRSS again. PopulateCalculationFunction then resets the conversion
        ' outputs.
        PopulateWaypoints()
        PopulateCalculationFunction()
    End Sub
    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Has no declared return type, so it returns Object, and callers convert it back to DateTime.
    ''' Parse problems never escape: every error shows a message box and returns the year-1000
    ''' sentinel.
    ''' </summary>
    Private Function checkDate()
        Dim error_date As DateTime = New DateTime(1000, 1, 1)
        Try
            Dim myDate As DateTime
            Dim fullstrings() As String
            ' Split on "." gives day, month and year in that order. If there are fewer than three
            ' parts, the index lookup throws, and the general handler shows the exception text.
            fullstrings = Split(ComboBox_Date.Text, ".")
            ' The string parts are converted to integers when passed to the DateTime constructor.
            ' An impossible date, such as day 31 in month 2, throws ArgumentOutOfRangeException
            ' and reaches the friendly message. Non-numeric text fails the conversion and falls to
            ' the general handler instead.
            myDate = New DateTime(fullstrings(2), fullstrings(1), fullstrings(0))
            Return myDate
        Catch ex As ArgumentOutOfRangeException
            MsgBox("Attention: This is not a valid date!")
            Return error_date
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return error_date
        End Try
    End Function
    Private Sub CalculateSRSS()
        Try
            Dim currentDate As DateTime = checkDate()

            ' Year 1000 is the sentinel from checkDate. In that case all six time labels and the
            ' weekday label are reset, and the airport branch further down is skipped too.
            If currentDate.Year = 1000 Then ''ist so nur um den Errorcode des Datum zu handlen
                Me.Label_SelectedDateWeekday.Text = "-"
                Me.Label_Starting_Sunrise.Text = ("00:00")
                Me.Label_Starting_Sunset.Text = ("00:00")
                Me.Label_Landing_Sunrise.Text = ("00:00")
                Me.Label_Landing_Sunset.Text = ("00:00")
                Me.Label_Waypoint_Sunrise.Text = ("00:00")
                Me.Label_Waypoint_Sunset.Text = ("00:00")
            Else
                ' Takes the first three letters of the DayOfWeek enum name, for example "Mon" from
                ' Monday. Enum names are not localised, so the abbreviation is always English.
                Me.Label_SelectedDateWeekday.Text = currentDate.DayOfWeek.ToString.Substring(0, 3)

                ' Berechnung Sunrise und Sunset Start- und Landeplatz
                Dim strWP As String = ""
                Dim strWPLand As String = ""
                Dim LatGeoMin As String = ""
                Dim LongGeoMin As String = ""

                Dim dblLatGeoDezStart As Double = 0
                Dim dblLongGeoDezStart As Double = 0

                Dim dblLatGeoDezLand As Double = 0
                Dim dblLongGeoDezLand As Double = 0

                Dim SRStart As DateTime
                Dim SRLand As DateTime
                Dim SSStart As DateTime
                Dim SSLand As DateTime

                Dim DT As DataTable
                ' The route grid's DataSource is cast to a DataTable. The first row is the start
                ' and the last row is the landing, so at least two rows are needed; otherwise only
                ' the four route labels are reset to 00:00.
                DT = MainForm.DataGridRoute.DataSource
                If DT Is Nothing Then
                    Me.Label_Starting_Sunrise.Text = ("00:00")
                    Me.Label_Starting_Sunset.Text = ("00:00")
                    Me.Label_Landing_Sunrise.Text = ("00:00")
                    Me.Label_Landing_Sunset.Text = ("00:00")
                ElseIf DT.Rows.Count < 2 Then
                    'only one waypoint in Din
                    Me.Label_Starting_Sunrise.Text = ("00:00")
                    Me.Label_Starting_Sunset.Text = ("00:00")
                    Me.Label_Landing_Sunrise.Text = ("00:00")
                    Me.Label_Landing_Sunset.Text = ("00:00")
                ElseIf DT.Rows(1) Is Nothing Then
                    'only one waypoint in Din
                    Me.Label_Starting_Sunrise.Text = ("00:00")
                    Me.Label_Starting_Sunset.Text = ("00:00")
                    Me.Label_Landing_Sunrise.Text = ("00:00")
                    Me.Label_Landing_Sunset.Text = ("00:00")
                Else
                    ' Assumes the route table has WP, Lat and Long columns. Lat and Long are read
                    ' as strings and turned into Doubles by GeoFunctions.ConvertGeoMinInGeoDec
                    ' before the sun calculation.
                    strWP = DT.Rows(0)("WP")

                    LatGeoMin = DT.Rows(0)("Lat")
                    dblLatGeoDezStart = GeoFunctions.ConvertGeoMinInGeoDec(LatGeoMin)
                    LongGeoMin = DT.Rows(0)("Long")
                    dblLongGeoDezStart = GeoFunctions.ConvertGeoMinInGeoDec(LongGeoMin)

                    strWPLand = DT.Rows((DT.Rows.Count - 1))("WP")

                    LatGeoMin = DT.Rows((DT.Rows.Count - 1))("Lat")
                    dblLatGeoDezLand = GeoFunctions.ConvertGeoMinInGeoDec(LatGeoMin)
                    LongGeoMin = DT.Rows((DT.Rows.Count - 1))("Long")
                    dblLongGeoDezLand = GeoFunctions.ConvertGeoMinInGeoDec(LongGeoMin)

                    Me.Label_StartingName.Text = strWP
                    Me.Label_LandingName.Text = strWPLand

                    ' The sunrise result is treated as a fraction of a day and added to a default
                    ' DateTime, which starts at midnight. Only the time of day is then shown. For
                    ' example, 0.25 adds 6 hours and displays "06:00". A whole day or more simply
                    ' wraps inside HH:mm.
                    SRStart = SRStart.AddDays(SunriseSunsetFunctions.sunrise(dblLatGeoDezStart, dblLongGeoDezStart, currentDate.Year, currentDate.Month, currentDate.Day, 0, 0))
                    Me.Label_Starting_Sunrise.Text = (SRStart.ToString("HH:mm"))
                    SRLand = SRLand.AddDays(SunriseSunsetFunctions.sunrise(dblLatGeoDezLand, dblLongGeoDezLand, currentDate.Year, currentDate.Month, currentDate.Day, 0, 0))
                    Me.Label_Landing_Sunrise.Text = (SRLand.ToString("HH:mm"))

                    SSStart = SSStart.AddDays(SunriseSunsetFunctions.sunset(dblLatGeoDezStart, dblLongGeoDezStart, currentDate.Year, currentDate.Month, currentDate.Day, 0, 0))
                    Me.Label_Starting_Sunset.Text = (SSStart.ToString("HH:mm"))
                    SSLand = SSLand.AddDays(SunriseSunsetFunctions.sunset(dblLatGeoDezLand, dblLongGeoDezLand, currentDate.Year, currentDate.Month, currentDate.Day, 0, 0))
                    Me.Label_Landing_Sunset.Text = (SSLand.ToString("HH:mm"))
                End If
            End If

            'Berechnung Sunrise und Sunset zu ausgewähltem Airport
            If currentDate.Year <> 1000 And Me.ComboBox_Waypoints.Text <> "No Airport selected!" And Me.ComboBox_Waypoints.Text <> "" And Me.ComboBox_Waypoints.Text <> "No Waypoints loaded!" Then
                ' The coordinates are taken between the last "[" and the last "]" of the display
                ' text that PopulateWaypoints built as "WP (REMARK) [Lat/Long]". For example, "ABC
                ' (x) [N1/E2]" gives "N1/E2". If there are no brackets, the length becomes -1 and
                ' Substring throws, which the outer handler reports.
                Dim startindex As Integer = Me.ComboBox_Waypoints.Text.LastIndexOf("[") + 1
                Dim endindex As Integer = Me.ComboBox_Waypoints.Text.LastIndexOf("]")
                Dim length As Integer = endindex - startindex
                Dim Koordinaten As String = Me.ComboBox_Waypoints.Text.Substring(startindex, length)
                Dim splits() As String
                ' Splitting on "/" puts latitude in splits(0) and longitude in splits(1). Any
                ' extra "/" inside the coordinate text would shift these parts.
                splits = Split(Koordinaten, "/")
                Dim dblLatGeoDez As Double = 0
                Dim dblLongGeoDez As Double = 0

                dblLatGeoDez = GeoFunctions.ConvertGeoMinInGeoDec(splits(0))
                dblLongGeoDez = GeoFunctions.ConvertGeoMinInGeoDec(splits(1))
                Dim SRAirport As DateTime
                Dim SSAirport As DateTime
                SRAirport = SRAirport.AddDays(SunriseSunsetFunctions.sunrise(dblLatGeoDez, dblLongGeoDez, currentDate.Year, currentDate.Month, currentDate.Day, 0, 0))

                Me.Label_Waypoint_Sunrise.Text = (SRAirport.ToString("HH:mm"))
                SSAirport = SSAirport.AddDays(SunriseSunsetFunctions.sunset(dblLatGeoDez, dblLongGeoDez, currentDate.Year, currentDate.Month, currentDate.Day, 0, 0))
                Me.Label_Waypoint_Sunset.Text = (SSAirport.ToString("HH:mm"))
            Else
                ''No airport selected
                Me.Label_Waypoint_Sunrise.Text = ("00:00")
                Me.Label_Waypoint_Sunset.Text = ("00:00")
            End If
        Catch ex As Exception
            ' Any failure here is shown as raw exception text. Labels already written in this pass
            ' keep their new values, and the rest keep their old ones.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub ComboBox_Waypoints_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Waypoints.SelectedIndexChanged
        CalculateSRSS()
    End Sub

    Private Sub ComboBox_Date_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Date.SelectedIndexChanged
        CalculateSRSS()
    End Sub
    ''' <summary>
    ''' Reads MainForm's waypoint table and rebuilds the whole list each time, with a placeholder on
    ''' top. A missing or empty table leaves "No Waypoints loaded!" as the only item, which
    ''' CalculateSRSS recognises.
    ''' </summary>
    Private Sub PopulateWaypoints()
        ' Waypoints aus der Dataline ziehen und in alphabetischer Sortierung einfügen
        Try
            Dim DT As DataTable
            DT = MainForm.DataGridWaypoint.DataSource
            If DT Is Nothing Then
                Me.ComboBox_Waypoints.Items.Clear()
                Me.ComboBox_Waypoints.Items.Add("No Waypoints loaded!")
                Me.ComboBox_Waypoints.SelectedItem = "No Waypoints loaded!"
            ElseIf DT.Rows.Count = 0 Then
                Me.ComboBox_Waypoints.Items.Clear()
                Me.ComboBox_Waypoints.Items.Add("No Waypoints loaded!")
                Me.ComboBox_Waypoints.SelectedItem = "No Waypoints loaded!"
            Else

                Dim Rows As Integer
                Dim sortstring() As String
                ReDim sortstring((DT.Rows.Count - 1))
                Dim displistwaypoint() As String
                ReDim displistwaypoint((DT.Rows.Count - 1))

                ' Builds two parallel arrays: the WP name as the sort key, and the display text
                ' that carries the coordinates CalculateSRSS later parses. The columns WP, REMARK,
                ' Lat and Long must all exist.
                For Rows = 0 To DT.Rows.Count - 1
                    sortstring(Rows) = DT.Rows(Rows)("WP")
                    displistwaypoint(Rows) = DT.Rows(Rows)("WP") & " (" & DT.Rows(Rows)("REMARK") & ") [" & DT.Rows(Rows)("Lat") & "/" & DT.Rows(Rows)("Long") & "]"
                Next Rows
                Dim insComparer As New System.Collections.CaseInsensitiveComparer()
                ' Array.Sort with a keys array and an items array reorders the display strings
                ' together with their WP keys. The list therefore comes out alphabetical by name,
                ' ignoring case.
                System.Array.Sort(sortstring, displistwaypoint, 0, sortstring.Length, insComparer)

                Me.ComboBox_Waypoints.Items.Clear()
                ' The placeholder is added before the sorted entries, so it stays at index 0.
                ' Selecting it leads CalculateSRSS to show 00:00 for the airport.
                Me.ComboBox_Waypoints.Items.Add("No Airport selected!")
                For Rows = 0 To sortstring.Length - 1
                    Me.ComboBox_Waypoints.Items.Add(displistwaypoint(Rows))
                Next Rows
                Me.ComboBox_Waypoints.SelectedItem = "No Airport selected!"
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Each item text is also a Case label in the selection handler, so renaming one here without
    ''' renaming it there sends that item to the Case Else error. Index 0 is the placeholder.
    ''' </summary>
    Private Sub PopulateCalculationFunction()
        Try
            Me.ComboBox_CalculationFunction.Items.Add("Please select!")
            Me.ComboBox_CalculationFunction.Items.Add("ft/min -> m/sec")
            Me.ComboBox_CalculationFunction.Items.Add("m/sec -> ft/min")
            Me.ComboBox_CalculationFunction.Items.Add("ft -> m")
            Me.ComboBox_CalculationFunction.Items.Add("m -> ft")
            Me.ComboBox_CalculationFunction.Items.Add("cm -> inch")
            Me.ComboBox_CalculationFunction.Items.Add("inch -> cm")
            Me.ComboBox_CalculationFunction.Items.Add("km/h -> kt")
            Me.ComboBox_CalculationFunction.Items.Add("kt -> km/h")
            Me.ComboBox_CalculationFunction.Items.Add("km -> NM")
            Me.ComboBox_CalculationFunction.Items.Add("NM -> km")
            Me.ComboBox_CalculationFunction.Items.Add("km -> StatM")
            Me.ComboBox_CalculationFunction.Items.Add("StatM -> km")
            Me.ComboBox_CalculationFunction.Items.Add("NM -> StatM")
            Me.ComboBox_CalculationFunction.Items.Add("StatM -> NM")
            Me.ComboBox_CalculationFunction.Items.Add("l AVGAS -> kg")
            Me.ComboBox_CalculationFunction.Items.Add("kg -> l AVGAS")
            Me.ComboBox_CalculationFunction.Items.Add("l JET -> kg")
            Me.ComboBox_CalculationFunction.Items.Add("kg -> l JET")
            Me.ComboBox_CalculationFunction.Items.Add("ImpG -> l")
            Me.ComboBox_CalculationFunction.Items.Add("l -> ImpG")
            Me.ComboBox_CalculationFunction.Items.Add("USG -> l")
            Me.ComboBox_CalculationFunction.Items.Add("l -> USG")
            Me.ComboBox_CalculationFunction.Items.Add("USG -> ImpG")
            Me.ComboBox_CalculationFunction.Items.Add("ImpG -> USG")
            Me.ComboBox_CalculationFunction.Items.Add("°F -> °C")
            Me.ComboBox_CalculationFunction.Items.Add("°C -> °F")
            ' Selecting index 0 raises SelectedIndexChanged, whose placeholder branch sets the
            ' output to "0" and the hint to "-".
            Me.ComboBox_CalculationFunction.SelectedIndex() = 0
            Me.Label_FunctionQuick.Text = "-"
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time a conversion is picked. It parses the input with Double.Parse, using the
    ''' current culture's decimal separator, multiplies or divides by a fixed factor, and rounds.
    ''' Most results are rounded to 2 decimals, and those ending in ft/min or ft to whole numbers.
    ''' The Double result is turned into text when it is assigned to the label.
    ''' </summary>
    Private Sub ComboBox_CalculationFunction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CalculationFunction.SelectedIndexChanged
        Try
            Dim dblResult As Double

            If Me.ComboBox_CalculationFunction.Text <> "Please select!" Then
                Select Case Me.ComboBox_CalculationFunction.Text
                    Case "ft/min -> m/sec"
                        ' Worked example: 1000 ft/min × 0.305 / 60 = 5.083, shown as 5.08. The
                        ' hint gives the mental shortcut of dividing by 200, which gives 5.
                        dblResult = Math.Round(((Double.Parse(Me.TextBox_ValueIn.Text)) * 0.305 / 60), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: / 200"
                    Case "m/sec -> ft/min"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 0.305) * 60), 0)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: * 200"
                    Case "ft -> m"
                        dblResult = Math.Round(((Double.Parse(Me.TextBox_ValueIn.Text)) * 0.305), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: / 10 ; * 3"
                    Case "m -> ft"
                        dblResult = Math.Round(((Double.Parse(Me.TextBox_ValueIn.Text)) / 0.305), 0)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: * 3 ; + 10%"
                    Case "cm -> inch"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 0.3937)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "inch -> cm"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 0.3937)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "km/h -> kt"
                        ' km/h to kt and km to NM use the same factor, 1.8519, in both directions.
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 1.8519)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: / 2 ; + 10%"
                    Case "kt -> km/h"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 1.8519)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: * 2 ; - 10%"
                    Case "km -> NM"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 1.8519)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: / 2 ; + 10%"
                    Case "NM -> km"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 1.8519)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: * 2 ; - 10%"
                    Case "km -> StatM"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 1.6093)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "StatM -> km"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 1.6093)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "NM -> StatM"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 0.869)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "StatM -> NM"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 0.869)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "l AVGAS -> kg"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 0.719)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: * 0.72"
                    Case "kg -> l AVGAS"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 0.719)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "l JET -> kg"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 0.8142)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "kg -> l JET"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 0.8142)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "ImpG -> l"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 4.5461)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "l -> ImpG"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 4.5461)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "USG -> l"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 3.7854)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "l -> USG"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 3.7854)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "USG -> ImpG"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 0.8327)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "ImpG -> USG"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) / 0.8327)), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "°F -> °C"
                        ' Worked example: 212 °F − 32 = 180, and 180 / 1.8 = 100 °C.
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) - 32) / 1.8), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    Case "°C -> °F"
                        dblResult = Math.Round((((Double.Parse(Me.TextBox_ValueIn.Text)) * 1.8) + 32), 2)
                        Me.Label_ValueOut.Text = dblResult
                        Me.Label_FunctionQuick.Text = "Quick: Not available!"
                    ' This branch is only reached when the combo text matches none of the Case
                    ' labels, for example when a list item and its label have drifted apart.
                    Case Else
                        MsgBox("Error in Calculation, function not available!")
                        Me.Label_ValueOut.Text = "0"
                        Me.Label_FunctionQuick.Text = "-"
                End Select
            Else
                Me.Label_ValueOut.Text = "0"
                Me.Label_FunctionQuick.Text = "-"
            End If
        Catch ex As System.FormatException
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox("Value can't be converted! Please check value!")
            Me.ComboBox_CalculationFunction.SelectedIndex() = 0
            Me.Label_ValueOut.Text = "0"
            Me.Label_FunctionQuick.Text = "-"
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
            Me.ComboBox_CalculationFunction.SelectedIndex() = 0
            Me.Label_ValueOut.Text = "0"
            Me.Label_FunctionQuick.Text = "-"
        End Try
    End Sub

    ''' <summary>
    ''' Every edit to the input recolours the box according to whether it parses, and then clears
    ''' any previous result. The user has to pick the conversion again to see a value for the new
    ''' input.
    ''' </summary>
    Private Sub TextBox_ValueIn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_ValueIn.TextChanged
        Try
            Try
                Dim dblTest As Double
                dblTest = ((Double.Parse(Me.TextBox_ValueIn.Text)))
                Me.TextBox_ValueIn.BackColor = MainForm.ColorElements_InputFieldsBack
            Catch ex As System.FormatException
                Me.TextBox_ValueIn.BackColor = MainForm.ColorElements_InputFieldsErrorBack
            Catch ex As System.OverflowException
                Me.TextBox_ValueIn.BackColor = MainForm.ColorElements_InputFieldsErrorBack
            End Try
            ' Resetting to index 0 raises the selection handler, which also writes "0" and "-".
            ' The outer Try swallows any error from this reset silently.
            Me.ComboBox_CalculationFunction.SelectedIndex() = 0
            Me.Label_ValueOut.Text = "0"
            Me.Label_FunctionQuick.Text = "-"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A parseable value outside −500 to 9999 is only marked by colour. CalculateAltitudes still
    ''' runs and uses it, and only text that does not parse stops the calculation.
    ''' </summary>
    Private Sub TextBox_Calculator_Elevation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Calculator_Elevation.TextChanged
        Try
            If (Integer.Parse(Me.TextBox_Calculator_Elevation.Text) > 9999 Or (Integer.Parse(Me.TextBox_Calculator_Elevation.Text) < -500)) Then
                Me.TextBox_Calculator_Elevation.BackColor = MainForm.ColorElements_InputFieldsErrorBack
            Else
                Me.TextBox_Calculator_Elevation.BackColor = MainForm.ColorElements_InputFieldsBack
            End If
        Catch ex As System.FormatException
            Me.TextBox_Calculator_Elevation.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        Catch ex As System.OverflowException
            Me.TextBox_Calculator_Elevation.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        End Try
        CalculateAltitudes()
    End Sub
    ''' <summary>
    ''' Accepted range is 950 to 1050. As with elevation, a value outside it is only coloured, and
    ''' the altitudes are still recalculated from it.
    ''' </summary>
    Private Sub TextBox_Calculator_QNH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Calculator_QNH.TextChanged
        Try
            If (Integer.Parse(Me.TextBox_Calculator_QNH.Text) > 1050 Or (Integer.Parse(Me.TextBox_Calculator_QNH.Text) < 950)) Then
                Me.TextBox_Calculator_QNH.BackColor = MainForm.ColorElements_InputFieldsErrorBack
            Else
                Me.TextBox_Calculator_QNH.BackColor = MainForm.ColorElements_InputFieldsBack
            End If
        Catch ex As System.FormatException
            Me.TextBox_Calculator_QNH.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        Catch ex As System.OverflowException
            Me.TextBox_Calculator_QNH.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        End Try
        CalculateAltitudes()
    End Sub
    ''' <summary>
    ''' Accepted range is −50 to 100. Only the colour reflects this range; CalculateAltitudes
    ''' receives the value either way.
    ''' </summary>
    Private Sub TextBox_Calculator_Temp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Calculator_Temp.TextChanged
        Try
            If (Integer.Parse(Me.TextBox_Calculator_Temp.Text) > 100 Or (Integer.Parse(Me.TextBox_Calculator_Temp.Text) < -50)) Then
                Me.TextBox_Calculator_Temp.BackColor = MainForm.ColorElements_InputFieldsErrorBack
            Else
                Me.TextBox_Calculator_Temp.BackColor = MainForm.ColorElements_InputFieldsBack
            End If
        Catch ex As System.FormatException
            Me.TextBox_Calculator_Temp.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        Catch ex As System.OverflowException
            Me.TextBox_Calculator_Temp.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        End Try
        CalculateAltitudes()
    End Sub
    ''' <summary>
    ''' Pressure altitude is elevation minus (QNH − 1013) × 28. Density altitude adds 120 for each
    ''' degree above the standard temperature, which is taken as 15 minus 2 per 1000 of pressure
    ''' altitude. Parse and overflow errors are ignored, so the labels keep their last values until
    ''' all three inputs parse.
    ''' </summary>
    Private Sub CalculateAltitudes()
        Try
            Dim intElev As Integer = Integer.Parse(Me.TextBox_Calculator_Elevation.Text)
            Dim intPressureAlt As Integer = 0
            ' Worked example: elevation 1000 and QNH 1003 give 1000 − (−10 × 28) = 1280.
            intPressureAlt = Math.Round((intElev - (Integer.Parse(Me.TextBox_Calculator_QNH.Text) - 1013) * 28), 0)
            Me.Label_Calculator_PressureAlt.Text = intPressureAlt
            ' The "/" operator here is floating-point division. Continuing the example at 20
            ' degrees: 15 − 2.56 = 12.44, 20 − 12.44 = 7.56, 7.56 × 120 = 907.2, and 1280 + 907.2
            ' rounds to 2187.
            Me.Label_Calculator_DensityAlt.Text = Math.Round((intPressureAlt + (120) * (Integer.Parse(Me.TextBox_Calculator_Temp.Text) - (15 - (intPressureAlt / 1000) * 2))), 0)
        Catch exfo As System.FormatException
        Catch exofl As System.OverflowException
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Accepted range is 0 to 500. A value outside it is only coloured, and CalculateTAS still uses
    ''' it.
    ''' </summary>
    Private Sub TextBox_Calculator_IAS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Calculator_IAS.TextChanged
        Try
            If (Integer.Parse(Me.TextBox_Calculator_IAS.Text) > 500 Or (Integer.Parse(Me.TextBox_Calculator_IAS.Text) < 0)) Then
                Me.TextBox_Calculator_IAS.BackColor = MainForm.ColorElements_InputFieldsErrorBack
            Else
                Me.TextBox_Calculator_IAS.BackColor = MainForm.ColorElements_InputFieldsBack
            End If
        Catch ex As System.FormatException
            Me.TextBox_Calculator_IAS.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        Catch ex As System.OverflowException
            Me.TextBox_Calculator_IAS.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        End Try
        CalculateTAS()
    End Sub
    ''' <summary>
    ''' Accepted range is −500 to 20000. The constructor's default of 5000 passes through this
    ''' handler once when the form is built.
    ''' </summary>
    Private Sub TextBox_Calculator_Alt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Calculator_Alt.TextChanged
        Try
            If (Integer.Parse(Me.TextBox_Calculator_Alt.Text) > 20000 Or (Integer.Parse(Me.TextBox_Calculator_Alt.Text) < -500)) Then
                Me.TextBox_Calculator_Alt.BackColor = MainForm.ColorElements_InputFieldsErrorBack
            Else
                Me.TextBox_Calculator_Alt.BackColor = MainForm.ColorElements_InputFieldsBack
            End If
        Catch ex As System.FormatException
            Me.TextBox_Calculator_Alt.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        Catch ex As System.OverflowException
            Me.TextBox_Calculator_Alt.BackColor = MainForm.ColorElements_InputFieldsErrorBack
        End Try
        CalculateTAS()
    End Sub
    ''' <summary>
    ''' Recomputes the TAS label only when both IAS and altitude parse as integers. Parse and
    ''' overflow errors leave the previous TAS value in place.
    ''' </summary>
    Private Sub CalculateTAS()
        Try
            Dim iAS As Integer = Integer.Parse(Me.TextBox_Calculator_IAS.Text)
            Dim Alt As Integer = Integer.Parse(Me.TextBox_Calculator_Alt.Text)
            ' Adds 2% of IAS for every 1000 of altitude. Worked example: IAS 100 at 5000 gives 100
            ' + 5 × 0.02 × 100 = 110. Math.Round on a Double rounds halves to the nearest even
            ' number, so 110.5 becomes 110.
            Dim TAS As Integer = Math.Round(((Alt / 1000) * 0.02 * iAS + iAS), 0)
            Me.Label_Calculator_TAS.Text = TAS
        Catch exfo As System.FormatException
        Catch exofl As System.OverflowException
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
