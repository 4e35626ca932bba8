Option Strict Off
Option Explicit On

''' <summary>
''' Sunrise and sunset from the standard solar equations. Latitude and longitude are decimal
''' degrees, north and east positive. The result is the time of day as a fraction of a day (0 to
''' 1, so far east a sunrise can be of the day before), in UTC shifted by timezone hours and one
''' more hour when dlstime is 1.
''' </summary>
Friend Module SunriseSunsetFunctions

    Public Function sunrise(ByVal latitude As Double, ByVal longitude As Double, ByVal year As Integer, ByVal month As Integer, ByVal day As Integer, ByVal timezone As Double, ByVal dlstime As Integer) As Double
        Return GeoFunctions.Modulo(SunEventTime(True, latitude, longitude, year, month, day) + (timezone + dlstime) / 24, 1)
    End Function

    Public Function sunset(ByVal latitude As Double, ByVal longitude As Double, ByVal year As Integer, ByVal month As Integer, ByVal day As Integer, ByVal timezone As Double, ByVal dlstime As Integer) As Double
        Return GeoFunctions.Modulo(SunEventTime(False, latitude, longitude, year, month, day) + (timezone + dlstime) / 24, 1)
    End Function

    ' UTC time of the event as a fraction of a day. The sun's position is taken at solar noon
    ' first, then again at the time found, for a result within a minute.
    Private Function SunEventTime(ByVal rising As Boolean, ByVal latitude As Double, ByVal longitude As Double, ByVal year As Integer, ByVal month As Integer, ByVal day As Integer) As Double
        Dim minutesUTC As Double = 720 - 4 * longitude
        Dim pass As Integer
        For pass = 1 To 2
            ' Julian century of the moment, from the Julian day at 0h UTC of the date
            Dim T As Double = (JulianDay(year, month, day) + minutesUTC / 1440 - 2451545.0) / 36525

            Dim meanLongitude As Double = GeoFunctions.Modulo(280.46646 + T * (36000.76983 + T * 0.0003032), 360)
            Dim meanAnomaly As Double = 357.52911 + T * (35999.05029 - 0.0001537 * T)
            Dim eccentricity As Double = 0.016708634 - T * (0.000042037 + 0.0000001267 * T)
            Dim M As Double = GeoFunctions.Degrees2Radian(meanAnomaly)
            Dim center As Double = Math.Sin(M) * (1.914602 - T * (0.004817 + 0.000014 * T)) + Math.Sin(2 * M) * (0.019993 - 0.000101 * T) + Math.Sin(3 * M) * 0.000289
            Dim omega As Double = GeoFunctions.Degrees2Radian(125.04 - 1934.136 * T)
            Dim apparentLongitude As Double = GeoFunctions.Degrees2Radian(meanLongitude + center - 0.00569 - 0.00478 * Math.Sin(omega))
            Dim obliquity As Double = GeoFunctions.Degrees2Radian(23 + (26 + (21.448 - T * (46.815 + T * (0.00059 - T * 0.001813))) / 60) / 60 + 0.00256 * Math.Cos(omega))

            Dim declination As Double = Math.Asin(Math.Sin(obliquity) * Math.Sin(apparentLongitude))

            ' Equation of time in minutes
            Dim y As Double = Math.Tan(obliquity / 2) ^ 2
            Dim L0 As Double = GeoFunctions.Degrees2Radian(meanLongitude)
            Dim equationOfTime As Double = 4 * GeoFunctions.Radian2Degrees(y * Math.Sin(2 * L0) - 2 * eccentricity * Math.Sin(M) + 4 * eccentricity * y * Math.Sin(M) * Math.Cos(2 * L0) - 0.5 * y * y * Math.Sin(4 * L0) - 1.25 * eccentricity * eccentricity * Math.Sin(2 * M))

            ' Hour angle of the sun's upper limb at the horizon, with refraction: zenith 90.833
            Dim lat As Double = GeoFunctions.Degrees2Radian(latitude)
            Dim hourAngle As Double = GeoFunctions.Radian2Degrees(Math.Acos(Math.Cos(GeoFunctions.Degrees2Radian(90.833)) / (Math.Cos(lat) * Math.Cos(declination)) - Math.Tan(lat) * Math.Tan(declination)))
            If Not rising Then
                hourAngle = -hourAngle
            End If

            minutesUTC = 720 - 4 * (longitude + hourAngle) - equationOfTime
        Next
        Return minutesUTC / 1440
    End Function

    ' Julian day at 0h UTC of a Gregorian date
    Private Function JulianDay(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer) As Double
        If month <= 2 Then
            year = year - 1
            month = month + 12
        End If
        Dim century As Integer = year \ 100
        Return Math.Floor(365.25 * (year + 4716)) + Math.Floor(30.6001 * (month + 1)) + day + 2 - century + century \ 4 - 1524.5
    End Function

End Module
