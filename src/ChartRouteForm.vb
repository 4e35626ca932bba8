''' <summary>
''' Draws a route profile chart in which each waypoint row is plotted with one of two numeric
''' columns across and column 2 up, joined in row order and labelled by name. The constructor fills
''' waypoints with seven sample rows. Each time the Paint handler runs, it rescales and redraws
''' everything from that array through the Graphics object held in chart rather than the one passed
''' with the event. The switch button changes which column feeds the horizontal axis, clears the
''' form and calls the Paint handler directly, which works because that handler never reads its
''' sender or event arguments.
''' </summary>
Public Class ChartRouteForm

    Private chart As Graphics = Me.CreateGraphics
    ''' <summary>
    ''' Each row is one waypoint: column 0 is the name, columns 1 and 3 are numeric strings for the
    ''' horizontal axis, and column 2 is the numeric string plotted vertically. Cells are converted
    ''' to numbers wherever they are compared or used in arithmetic.
    ''' </summary>
    Public waypoints As String(,)
    ''' <summary>
    ''' Column of waypoints that feeds the horizontal axis; the switch button sets it to either 1 or
    ''' 3.
    ''' </summary>
    Private usedIndexX As Integer = 1
    Private labelY As String = "Elevation / Altitude (ft)"
    Private Const posX As Integer = 1 ' Left pane
    Private Const posY As Integer = 1 ' Clear the screen
    ''' <summary>
    ''' Together with posX, posY and the arrow margin in the Paint handler, these give the plot
    ''' area: Width = 1 + 248 - 2 * 15 = 219 and Height = 1 + 205 - 30 = 176 pixels.
    ''' </summary>
    Private Const widthX As Integer = 248
    Private Const widthY As Integer = 205

    Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.BackColor = MainForm.ColorElements_TextNormalBack
        Button_Close.BackColor = MainForm.ColorElements_ActionButtonsBack
        Button_SwitchTimeDistance.BackColor = MainForm.ColorElements_ActionButtonsBack

        'only for test
        waypoints = New String(6, 3) {}
        waypoints(0, 0) = "EDSB"
        waypoints(0, 1) = "0"
        waypoints(0, 2) = "407"
        waypoints(0, 3) = "0"
        waypoints(1, 0) = "TOC"
        waypoints(1, 1) = "3"
        waypoints(1, 2) = "2400"
        waypoints(1, 3) = "4"
        waypoints(2, 0) = "EDSBN"
        waypoints(2, 1) = "5"
        waypoints(2, 2) = "2400"
        waypoints(2, 3) = "10"
        waypoints(3, 0) = "TOC"
        waypoints(3, 1) = "9"
        waypoints(3, 2) = "3500"
        waypoints(3, 3) = "15"
        waypoints(4, 0) = "PAMINA"
        waypoints(4, 1) = "10"
        waypoints(4, 2) = "3500"
        waypoints(4, 3) = "30"
        waypoints(5, 0) = "TOD"
        waypoints(5, 1) = "26"
        waypoints(5, 2) = "3500"
        waypoints(5, 3) = "50"
        waypoints(6, 0) = "EDRZ"
        waypoints(6, 1) = "30"
        waypoints(6, 2) = "1027"
        waypoints(6, 3) = "70"

    End Sub


    ''' <summary>
    ''' Redraws the whole chart on every call. It first finds the bounds of the chosen x column and
    ''' of column 2, pads each by one fifteenth of its span and turns them into pixels per unit. A
    ''' value v then lands at originX + (v - beginX) * stepX across and originY + Height - (v -
    ''' beginY) * stepY down, so larger values sit higher.
    ''' </summary>
    Private Sub ChartRouteForm_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim i As Integer
        Dim minX As Double
        Dim minY As Double
        Dim maxX As Double
        Dim maxY As Double
        Dim arrow As Double

        ' Minimums start very high and maximums start at 0, so a column of only negative values
        ' leaves its maximum at 0, and a value above 1000000000 never becomes the minimum.
        minX = 1000000000
        minY = 1000000000

        maxX = 0
        maxY = 0
        arrow = 15

        Dim originX As Double = posX + arrow
        Dim originY As Double = posY + arrow

        Dim Width As Double = posX + widthX - (2 * arrow)
        Dim Height As Double = posY + widthY - (2 * arrow)

        ' If no route is loaded, just exit. The form closes before the message, so that no
        ' repaint while the message is shown asks again.
        If waypoints Is Nothing Then
            Me.Close()
            MsgBox("No Route loaded!")
            Return
        End If
        ' Rectangle takes Integer arguments, so the Double coordinates are converted here; with
        ' the constants this fills a 219 by 176 area at 16, 16.
        chart.FillRectangle(New SolidBrush(Color.Gray), New Rectangle(originX, originY, Width, Height))

        ' draw axis
        ' y-axis
        chart.DrawLine(New Pen(Color.Black), CSng(originX), CSng(originY + (Height)), CSng(originX), CSng(originY))
        ' Each axis is drawn twice, one pixel apart, which makes it two pixels thick.
        chart.DrawLine(New Pen(Color.Black), CSng(originX - 1), CSng(originY + (Height)), CSng(originX - 1), CSng(originY))

        ' y-axis label
        chart.DrawString(labelY, New Font("TAHOMA", 8.25, FontStyle.Bold), New SolidBrush(Color.Black), originX - arrow / 2 - 6, originY - arrow / 1.5 - 5)

        ' x-axis
        chart.DrawLine(New Pen(Color.Black), CSng(originX), CSng(originY + Height), CSng(originX + Width), CSng(originY + Height))
        chart.DrawLine(New Pen(Color.Black), CSng(originX), CSng(originY + Height + 1), CSng(originX + Width), CSng(originY + Height + 1))


        ' search min and max-values of x and y axis
        For i = 0 To waypoints.GetLength(0) - 1

            ' Comparing a string cell with a Double converts the cell to a number, so a
            ' non-numeric cell raises an exception here.
            If waypoints(i, usedIndexX) > maxX Then
                maxX = waypoints(i, usedIndexX)
            End If
            If waypoints(i, usedIndexX) < minX Then
                minX = waypoints(i, usedIndexX)
            End If
            If waypoints(i, 2) > maxY Then
                maxY = waypoints(i, 2)
            End If
            If waypoints(i, 2) < minY Then
                minY = waypoints(i, 2)
            End If
        Next

        ' display-area on screen

        Dim diffX As Double
        Dim offsetX As Double
        Dim beginX As Double
        Dim endX As Double
        Dim stepX As Double

        diffX = maxX - minX

        offsetX = diffX / 15
        ' If every row has the same x value, the span is zero, so it is padded by 1 on each side
        ' to keep stepX finite.
        If diffX = 0 Then offsetX = 1

        beginX = minX - offsetX
        endX = maxX + offsetX

        ' With the sample distance column, min 0 and max 30 give a span of 30 and padding 2, so
        ' beginX = -2, endX = 32 and stepX = 219 / 34, about 6.44 pixels per unit. Elevation runs
        ' 407 to 3500 with padding 206.2, so stepY = 176 / 3505.4, about 0.05.
        stepX = Width / (endX - beginX)

        Dim diffY As Double
        Dim offsetY As Double
        Dim beginY As Double
        Dim endY As Double
        Dim stepY As Double

        diffY = maxY - minY

        offsetY = diffY / 15
        If diffY = 0 Then offsetY = 1

        beginY = minY - offsetY
        endY = maxY + offsetY

        stepY = Height / (endY - beginY)

        Dim points() As Point

        ReDim points(waypoints.GetLength(0) - 1)

        For i = 0 To waypoints.GetLength(0) - 1

            points(i) = New Point(originX + ((waypoints(i, usedIndexX) - beginX) * stepX), originY + ((Height) - ((waypoints(i, usedIndexX) - beginY) * stepY)))

            ' draw labels and lines for X-axis
            chart.DrawString(waypoints(i, usedIndexX), New Font("TAHOMA", 7, FontStyle.Regular), New SolidBrush(Color.Black), originX + 2 + ((waypoints(i, usedIndexX) - beginX) * stepX), originY + Height + arrow / 10)
            ' Each row gets a vertical grid line from just below the x-axis to the top of the plot
            ' area, so grid lines appear only at waypoint values, not at regular intervals.
            chart.DrawLine(New Pen(Color.DimGray), CSng(originX + ((waypoints(i, usedIndexX) - beginX) * stepX)), CSng(originY + Height + arrow / 2), CSng(originX + ((waypoints(i, usedIndexX) - beginX) * stepX)), CSng(originY))

            ' draw labels and lines for Y-axis
            chart.DrawString(waypoints(i, 2), New Font("TAHOMA", 7, FontStyle.Regular), New SolidBrush(Color.Black), originX - arrow / 2 - 8, originY + ((Height) - ((waypoints(i, 2) - beginY) * stepY)))
            ' Horizontal grid line at the row's column 2 value, starting left of the y-axis under
            ' its label and running to the right edge.
            chart.DrawLine(New Pen(Color.DimGray), CSng(originX - arrow / 2 - 8), CSng(originY + ((Height) - ((waypoints(i, 2) - beginY) * stepY))), CSng(originX + Width), CSng(originY + ((Height) - ((waypoints(i, 2) - beginY) * stepY))))

        Next

        ' draw point in format
        Dim pointSize As Integer = 6
        ' Points are joined in array order, not sorted by x, so rows must already be in route
        ' order for the profile to read left to right.
        For i = 0 To waypoints.GetLength(0) - 1
            If i > 0 Then
                ' From the second row on, a white segment runs from the previous point to this
                ' one, and the point is then filled over the segment's end.
                chart.DrawLine(New Pen(Color.White), CSng(originX + ((waypoints(i - 1, usedIndexX) - beginX) * stepX)), CSng(originY + (Height - ((waypoints(i - 1, 2) - beginY) * stepY))), CSng(originX + ((waypoints(i, usedIndexX) - beginX) * stepX)), CSng(originY + (Height - ((waypoints(i, 2) - beginY) * stepY))))
            End If
            ' fill point
            chart.FillEllipse(New SolidBrush(Color.White), CSng(originX + ((waypoints(i, usedIndexX) - beginX) * stepX) - (pointSize / 2)), CSng(originY + (Height - ((waypoints(i, 2) - beginY) * stepY)) - (pointSize / 2)), pointSize, pointSize)
            ' write label of the point
            Dim labelSize As SizeF = chart.MeasureString(waypoints(i, 0), New Font("TAHOMA", 7, FontStyle.Bold))
            ' A name containing TOC is labelled up and to the left of its point, and one
            ' containing TOD up and to the right. TOC is tested first, so a name with both is
            ' treated as TOC. Only names with neither fall through to the first, last and middle
            ' rules.
            If InStr(waypoints(i, 0), "TOC") <> 0 Then
                chart.DrawString(waypoints(i, 0), New Font("TAHOMA", 7, FontStyle.Bold), New SolidBrush(Color.White), originX + ((waypoints(i, usedIndexX) - beginX) * stepX) - labelSize.Width, originY + (Height - ((waypoints(i, 2) - beginY) * stepY)) - labelSize.Height)
            ElseIf InStr(waypoints(i, 0), "TOD") <> 0 Then
                chart.DrawString(waypoints(i, 0), New Font("TAHOMA", 7, FontStyle.Bold), New SolidBrush(Color.White), originX + ((waypoints(i, usedIndexX) - beginX) * stepX), originY + (Height - ((waypoints(i, 2) - beginY) * stepY)) - labelSize.Height)
            Else
                ' The first row is labelled in blue below and right of the point, the last in
                ' firebrick to its left, and every other row in yellow to the right.
                If i = 0 Then
                    chart.DrawString(waypoints(i, 0), New Font("TAHOMA", 7, FontStyle.Bold), New SolidBrush(Color.Blue), originX + ((waypoints(i, usedIndexX) - beginX) * stepX), originY + (Height - ((waypoints(i, 2) - beginY) * stepY)))
                ElseIf i = waypoints.GetLength(0) - 1 Then
                    chart.DrawString(waypoints(i, 0), New Font("TAHOMA", 7, FontStyle.Bold), New SolidBrush(Color.Firebrick), originX + ((waypoints(i, usedIndexX) - beginX) * stepX) - labelSize.Width, originY + (Height - ((waypoints(i, 2) - beginY) * stepY)))
                Else
                    chart.DrawString(waypoints(i, 0), New Font("TAHOMA", 7, FontStyle.Bold), New SolidBrush(Color.Yellow), originX + ((waypoints(i, usedIndexX) - beginX) * stepX), originY + (Height - ((waypoints(i, 2) - beginY) * stepY)))
                End If

            End If
        Next

    End Sub

    Private Sub Button_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub Button_SwitchTimeDistance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SwitchTimeDistance.Click

        ' The button text must be one of two exact strings and is swapped on each click along with
        ' the column index; any other text leaves the chart unchanged and shows an error message.
        If Button_SwitchTimeDistance.Text = "Distance (NM)" Then
            usedIndexX = 3
            Button_SwitchTimeDistance.Text = "Time (min)"
            ' Clearing first is needed because the Paint handler only draws over what is already
            ' there, so labels and grid lines from the previous scale would otherwise stay
            ' visible.
            chart.Clear(Me.BackColor)
            ChartRouteForm_Paint(Nothing, Nothing)
        ElseIf Button_SwitchTimeDistance.Text = "Time (min)" Then
            usedIndexX = 1
            Button_SwitchTimeDistance.Text = "Distance (NM)"
            chart.Clear(Me.BackColor)
            ChartRouteForm_Paint(Nothing, Nothing)
        Else
            MsgBox("Application-Error!")
        End If

    End Sub
End Class
