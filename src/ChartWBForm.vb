''' <summary>
''' Draws a weight and balance chart in which the envelope rows form a white filled polygon with
''' marked corners and the rows of points are plotted over it as ringed dots labelled with their
''' coordinates. The caller must fill envelope and points before the form paints. The Paint handler
''' scales both arrays together so that every plotted row fits the plot area, and draws through the
''' Graphics object in chart. Any exception raised while painting, including one caused by points
''' being Nothing, is caught and shown in a message box.
''' </summary>
Public Class ChartWBForm

    Private chart As Graphics = Me.CreateGraphics
    ''' <summary>
    ''' Each row is one corner of the envelope, with column 0 across and column 1 up, taken in row
    ''' order as polygon vertices.
    ''' </summary>
    Public envelope As Double(,)
    ''' <summary>
    ''' Columns 0 and 1 are coordinates on the same axes as envelope, and column 2 selects the dot
    ''' colour. The first two rows carry the STARTING and LANDING labels, and the last row is never
    ''' read.
    ''' </summary>
    Public points As Double(,)
    Public labelX As String = "Weight (kg)"
    Public labelY As String = "Arm (m)"
    Private Const posX As Integer = 1 ' Left pane
    Private Const posY As Integer = 1 ' Clear the screen
    Private Const widthX As Integer = 248
    ''' <summary>
    ''' With the 22-pixel margin in the Paint handler, these give originX = originY = 23, Width = 1
    ''' + 248 - 44 = 205 and Height = 1 + 205 - 44 = 162.
    ''' </summary>
    Private Const widthY As Integer = 205

    Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.BackColor = MainForm.ColorElements_TextNormalBack
        Button_Close.BackColor = MainForm.ColorElements_ActionButtonsBack

    End Sub

    ''' <summary>
    ''' Both arrays share one scale. Bounds come from envelope and from every row of points except
    ''' the last, and each is padded by a tenth of its span so no plotted value sits on the edge. A
    ''' value v is placed at originX + (v - beginX) * stepX across and originY + Height - (v -
    ''' beginY) * stepY down.
    ''' </summary>
    Private Sub ChartWBForm_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim i As Integer
        Dim minX, minY, maxX, maxY As Double
        Dim arrow As Double

        Try

            ' As in a plain min/max search, a maximum here can't fall below 0 and a minimum can't
            ' exceed 1000000000.
            minX = 1000000000
            minY = 1000000000

            maxX = 0
            maxY = 0
            arrow = 22

            Dim originX As Double = posX + arrow
            Dim originY As Double = posY + arrow

            Dim Width As Double = posX + widthX - (2 * arrow)
            Dim Height As Double = posY + widthY - (2 * arrow)

            ' If no aircraft is loaded, just exit. The form closes before the message, so that
            ' no repaint while the message is shown asks again.
            If envelope Is Nothing Then
                Me.Close()
                MsgBox("No Aircraft loaded!")
                Exit Sub
            End If

            chart.FillRectangle(New SolidBrush(Color.Gray), New Rectangle(originX, originY, Width, Height))

            ' draw axis
            ' y-axis
            chart.DrawLine(New Pen(Color.Black), CSng(originX), CSng(originY + (Height)), CSng(originX), CSng(originY))
            chart.DrawLine(New Pen(Color.Black), CSng(originX - 1), CSng(originY + (Height)), CSng(originX - 1), CSng(originY))

            ' y-axis label
            chart.DrawString(labelY, New Font("TAHOMA", 8.25, FontStyle.Bold), New SolidBrush(Color.Black), originX - arrow / 2 - 6, originY - arrow / 1.5)

            ' x-axis
            chart.DrawLine(New Pen(Color.Black), CSng(originX), CSng(originY + Height), CSng(originX + Width), CSng(originY + Height))
            chart.DrawLine(New Pen(Color.Black), CSng(originX), CSng(originY + Height + 1), CSng(originX + Width), CSng(originY + Height + 1))

            chart.DrawString(labelX, New Font("TAHOMA", 8.25, FontStyle.Bold), New SolidBrush(Color.Black), originX + Width / 2 - 20, originY + Height + arrow / 2)

            ' search min and max-values of x and y axis
            For i = 0 To envelope.GetLength(0) - 1

                If envelope(i, 0) > maxX Then
                    maxX = envelope(i, 0)
                End If
                If envelope(i, 0) < minX Then
                    minX = envelope(i, 0)
                End If
                If envelope(i, 1) > maxY Then
                    maxY = envelope(i, 1)
                End If
                If envelope(i, 1) < minY Then
                    minY = envelope(i, 1)
                End If
            Next
            ' Stopping at GetLength(0) - 2 leaves the last row of points out of the bounds,
            ' matching the drawing loop further down.
            For i = 0 To points.GetLength(0) - 2

                If points(i, 0) > maxX Then
                    maxX = points(i, 0)
                End If
                If points(i, 0) < minX Then
                    minX = points(i, 0)
                End If
                If points(i, 1) > maxY Then
                    maxY = points(i, 1)
                End If
                If points(i, 1) < minY Then
                    minY = points(i, 1)
                End If
            Next

            ' display-area on screen

            Dim diffX As Double
            Dim offsetX As Double
            Dim beginX As Double
            Dim endX As Double
            Dim stepX As Double

            diffX = maxX - minX

            offsetX = diffX / 10

            beginX = minX - offsetX
            endX = maxX + offsetX

            ' For example, if x runs from 500 to 1000, the padding is 50, beginX is 450 and endX
            ' is 1050. That gives stepX = 205 / 600, about 0.34 pixels per unit, so 500 lands at
            ' 23 + 50 * 0.34, about 40.
            stepX = Width / (endX - beginX)

            Dim diffY As Double
            Dim offsetY As Double
            Dim beginY As Double
            Dim endY As Double
            Dim stepY As Double

            diffY = maxY - minY

            offsetY = diffY / 10

            beginY = minY - offsetY
            endY = maxY + offsetY

            stepY = Height / (endY - beginY)

            Dim polygonPoints() As Point

            ReDim polygonPoints(envelope.GetLength(0) - 1)

            For i = 0 To envelope.GetLength(0) - 1

                polygonPoints(i) = New Point(originX + ((envelope(i, 0) - beginX) * stepX), originY + ((Height) - ((envelope(i, 1) - beginY) * stepY)))

                ' draw labels and lines for X-axis
                chart.DrawString(CStr(envelope(i, 0)), New Font("TAHOMA", 7, FontStyle.Regular), New SolidBrush(Color.Black), originX + 2 + ((envelope(i, 0) - beginX) * stepX), originY + Height + arrow / 10)
                ' Vertical grid lines are drawn only at envelope values, each from just below the
                ' x-axis up to the top of the plot area.
                chart.DrawLine(New Pen(Color.Black), CSng(originX + ((envelope(i, 0) - beginX) * stepX)), CSng(originY + Height + arrow / 2), CSng(originX + ((envelope(i, 0) - beginX) * stepX)), CSng(originY))

                ' draw labels and lines for Y-axis
                chart.DrawString(CStr(envelope(i, 1)), New Font("TAHOMA", 7, FontStyle.Regular), New SolidBrush(Color.Black), originX - arrow / 2 - 8, originY + ((Height) - ((envelope(i, 1) - beginY) * stepY)))
                chart.DrawLine(New Pen(Color.Black), CSng(originX - arrow / 2 - 8), CSng(originY + ((Height) - ((envelope(i, 1) - beginY) * stepY))), CSng(originX + Width), CSng(originY + ((Height) - ((envelope(i, 1) - beginY) * stepY))))

            Next

            ' Filling the polygon after the grid covers the grid lines inside the envelope,
            ' leaving them visible only outside it; the corner dots below are then drawn on top.
            chart.FillPolygon(New SolidBrush(Color.White), polygonPoints)

            ' draw points of the envelope in format
            Dim pointSize As Integer = 8
            For i = 0 To envelope.GetLength(0) - 1
                ' fill point
                chart.FillEllipse(New SolidBrush(Color.Black), CSng(originX + ((envelope(i, 0) - beginX) * stepX) - (pointSize / 2)), CSng(originY + (Height - ((envelope(i, 1) - beginY) * stepY)) - (pointSize / 2)), pointSize, pointSize)
            Next

            ' draw points of the load points in format
            pointSize = 8
            Dim pointColor As SolidBrush
            Dim pointText As String

            ' Load points are drawn last so they sit over the envelope and its corner dots.
            For i = 0 To points.GetLength(0) - 2

                ' A fresh brush is made for each point because its colour is changed below and the
                ' same brush also draws that point's text.
                pointColor = New SolidBrush(Color.Yellow)
                pointText = ""
                If i = 0 Then
                    pointText = "STARTING"
                ElseIf i = 1 Then
                    pointText = "LANDING"
                End If
                ' A column 2 value of 0 gives blue and 1 gives firebrick; any other value keeps
                ' yellow.
                If points(i, 2) = 0 Then
                    pointColor.Color = Color.Blue
                ElseIf points(i, 2) = 1 Then
                    pointColor.Color = Color.Firebrick
                End If
                ' fill point
                chart.FillEllipse(pointColor, CSng(originX + ((points(i, 0) - beginX) * stepX) - (pointSize / 2)), CSng(originY + (Height - ((points(i, 1) - beginY) * stepY)) - (pointSize / 2)), pointSize, pointSize)
                chart.DrawEllipse(New Pen(Color.Black), CSng(originX + ((points(i, 0) - beginX) * stepX) - (pointSize / 2)), CSng(originY + (Height - ((points(i, 1) - beginY) * stepY)) - (pointSize / 2)), pointSize, pointSize)
                ' The outline is drawn a second time, 2 pixels wider, which gives a thick black
                ' ring around the coloured dot.
                chart.DrawEllipse(New Pen(Color.Black), CSng(originX + ((points(i, 0) - beginX) * stepX) - ((pointSize + 2) / 2)), CSng(originY + (Height - ((points(i, 1) - beginY) * stepY)) - ((pointSize + 2) / 2)), pointSize + 2, pointSize + 2)
                ' write label of the point
                Dim labelSize As SizeF = chart.MeasureString(pointText, New Font("TAHOMA", 8.25, FontStyle.Bold))
                ' The name is centred above the dot and raised by its own height plus a quarter;
                ' rows after the first two have empty text, so nothing shows.
                chart.DrawString(pointText, New Font("TAHOMA", 8.25, FontStyle.Bold), pointColor, originX + ((points(i, 0) - beginX) * stepX) - (labelSize.Width) / 2, originY + (Height - ((points(i, 1) - beginY) * stepY)) - labelSize.Height - labelSize.Height / 4)
                Dim pointSize2 As SizeF = chart.MeasureString("(" & CStr(points(i, 0)) & "/" & CStr(points(i, 1)) & ")", New Font("TAHOMA", 7, FontStyle.Bold))
                ' The coordinates are written as (x / y), centred horizontally by a measured width
                ' and placed half a text line below the dot's centre.
                chart.DrawString("(" & CStr(points(i, 0)) & " / " & CStr(points(i, 1)) & ")", New Font("TAHOMA", 7, FontStyle.Bold), pointColor, originX + ((points(i, 0) - beginX) * stepX) - (pointSize2.Width) / 2, originY + (Height - ((points(i, 1) - beginY) * stepY)) + pointSize2.Height / 2)
            Next

        Catch ex As Exception

            MsgBox(ex)

        End Try

    End Sub

    Private Sub Button_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

End Class
