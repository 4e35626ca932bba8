Option Strict Off
Option Explicit On 

Friend Module GeoFunctions

	' Calculate new coordinates from known coordinates (Lat/Long), true corse angle (TC) and distance (Distance)
	Public Function CoordinateFromTCandDistance(ByVal LatOld_deg As Double, ByVal LongOld_deg As Double, ByVal Distance As Double, ByVal TC As Double) As String
		Try
			Dim LatOld_radian, LongOld_radian, Distance_radian, TC_radian As Double
			Dim LatNew_radian, LongNew_radian As Double

			LatOld_radian = Degrees2Radian(LatOld_deg)
			LongOld_radian = Degrees2Radian(LongOld_deg)
			Distance_radian = Distance2Radian(Distance)
			TC_radian = Degrees2Radian(TC)

			LatNew_radian = System.Math.Asin(System.Math.Sin(LatOld_radian) * System.Math.Cos(Distance_radian) + System.Math.Cos(LatOld_radian) * System.Math.Sin(Distance_radian) * System.Math.Cos(TC_radian))

			If System.Math.Cos(LatOld_radian) = 0 Then
				LongNew_radian = LatOld_radian
			Else
				' ModLong wraps the sum into -pi..pi, so the longitude stays in -180..180 after
				' crossing the antimeridian.
				LongNew_radian = ModLong(LongOld_radian + ArcTan2(System.Math.Sin(TC_radian) * System.Math.Sin(Distance_radian) * System.Math.Cos(LatOld_radian), System.Math.Cos(Distance_radian) - System.Math.Sin(LatOld_radian) * System.Math.Sin(LatNew_radian)))
			End If

			' The decimal separator depends on the current culture, so callers that split on ";"
			' must parse both parts with the same culture.
			CoordinateFromTCandDistance = System.Math.Round(Radian2Degrees(LatNew_radian), 6) & ";" & System.Math.Round(Radian2Degrees(LongNew_radian), 6)
		Catch ex As Exception
			MsgBox(ex.ToString)
			CoordinateFromTCandDistance = ("0;0")
		End Try
	End Function

	' Calculate distance between two coordinates (LatN/LongN in degrees)
	Public Function DistanceBetweenCoordinates(ByVal Lat1_deg As Double, ByVal Long1_deg As Double, ByVal Lat2_deg As Double, ByVal Long2_deg As Double) As Double
		Try
			Dim Lat1_radian, Long1_radian, Lat2_radian, Long2_radian, Distance, a As Double

			Lat1_radian = Degrees2Radian(Lat1_deg)
			Long1_radian = Degrees2Radian(Long1_deg)
			Lat2_radian = Degrees2Radian(Lat2_deg)
			Long2_radian = Degrees2Radian(Long2_deg)

			' Calculate distance a between coordinates in radian
			a = 2 * System.Math.Asin(System.Math.Sqrt((System.Math.Pow(System.Math.Sin((Lat1_radian - Lat2_radian) / 2), 2)) + System.Math.Cos(Lat1_radian) * System.Math.Cos(Lat2_radian) * (System.Math.Pow(System.Math.Sin((Long1_radian - Long2_radian) / 2), 2))))

			' Convert result into distances
			Distance = Radian2Distance(a)
			DistanceBetweenCoordinates = Distance

		Catch ex As Exception
			MsgBox(ex.ToString)
			DistanceBetweenCoordinates = 0
		End Try
	End Function

	Public Function Radian2Degrees(ByVal radian As Double) As Double
		Radian2Degrees = radian / System.Math.PI * 180
	End Function

	Public Function Degrees2Radian(ByVal degrees As Double) As Double
		Degrees2Radian = degrees / 180 * System.Math.PI
	End Function

	Public Function Radian2Distance(ByVal radian As Double) As Double
		' 10800 / pi arc minutes per radian: one nautical mile is one arc minute, so results are
		' in nautical miles.
		Radian2Distance = radian * 3437.7467707849396
	End Function

	Public Function Distance2Radian(ByVal distance As Double) As Double
		' Inverse of Radian2Distance (pi / 10800): 60 NM gives 0.0174533 rad, which is 1 degree.
		Distance2Radian = 0.0002908882086657216 * distance
	End Function

	Public Function BackTrackCourse(ByVal TC As Double) As Double
		If TC >= 180 Then
			BackTrackCourse = TC - 180
		Else
			BackTrackCourse = TC + 180
		End If
	End Function

	Public Function Modulo(ByVal Y As Double, ByVal X As Double) As Double
		' Int floors toward minus infinity, so the result lies in 0..X for positive X, unlike Mod.
		' Example: Modulo(-1, 360) = 359.
		Modulo = Y - X * Int(Y / X)
	End Function

	Public Function ModLong(ByVal Lon As Double) As Double
		ModLong = Modulo(Lon + System.Math.PI, 2 * System.Math.PI) - System.Math.PI
	End Function

	Public Function ArcTan2(ByVal Y As Double, ByVal X As Double) As Double
		' Argument order (Y, X) matches Math.Atan2. Dividing by the larger magnitude keeps the
		' Atan argument within -1..1. When both are 0, X / Y is NaN.
		If System.Math.Abs(Y) >= System.Math.Abs(X) Then
			ArcTan2 = System.Math.Sign(Y) * (System.Math.PI / 2) - System.Math.Atan(X / Y)
		ElseIf X > 0 Then
			ArcTan2 = System.Math.Atan(Y / X)
		ElseIf Y >= 0 Then
			ArcTan2 = System.Math.PI + System.Math.Atan(Y / X)
		Else
			ArcTan2 = -System.Math.PI + System.Math.Atan(Y / X)
		End If
	End Function

	Public Function TrueCorseBetween2PointsOnEarth(ByVal Lat1_deg As Double, ByVal Long1_deg As Double, ByVal Lat2_deg As Double, ByVal Long2_deg As Double) As String
		Try
			Dim dLon, dLat As Double
			Dim Rad_deg As Double
			Dim lat, lonW, latW, q As Double
			Dim TC As Integer

			' 1 degree = 0.017453292519943 radians
			Rad_deg = 0.017453292519943295

			' Difference
			dLon = System.Math.Abs(Long1_deg - Long2_deg)
			dLat = System.Math.Abs(Lat1_deg - Lat2_deg)

			' Coordinates are im same point
			If (dLon = 0) And (dLat = 0) Then
				Return 0
			End If

			' Along lat-line
			If dLon = 0 Then
				If Lat1_deg > Lat2_deg Then
					TC = 180
				Else
					TC = 0
				End If
			End If

			' Along lon-line
			If dLat = 0 Then
				If Long1_deg < Long2_deg Then
					TC = 90
				Else
					TC = 270
				End If
			End If

			' East-west separation in radians, shortened by the cosine of the mean latitude (a
			' flat-earth approximation).
			lat = dLon * Rad_deg * System.Math.Cos((Lat1_deg + Lat2_deg) / 2 * Rad_deg)

			lonW = dLat * Rad_deg
			latW = System.Math.Atan(System.Math.Tan(lonW) / System.Math.Sin(lat))
			' q is the track's angle from the east-west line, in degrees. The branches below turn
			' it into a course from north. Example: going north-east gives 90 - q.
			q = latW / Rad_deg

			If (Long1_deg < Long2_deg) Then
				If (Lat1_deg < Lat2_deg) Then
					TC = 90 - q
				Else
					TC = 90 + q
				End If

			Else
				If (Lat1_deg < Lat2_deg) Then
					TC = 270 + q
				Else
					TC = 270 - q
				End If
			End If

			' TC is an Integer, so the course is rounded to whole degrees before it becomes a
			' String.
			TrueCorseBetween2PointsOnEarth = TC
		Catch ex As Exception

			MsgBox(ex.ToString)
			TrueCorseBetween2PointsOnEarth = 0
		End Try
	End Function

	' Calculate wind correction angle (WCA)
	Public Function WindCorrectionAngle(ByVal TC As Integer, ByVal TAS As Integer, ByVal WD As Integer, ByVal WV As Integer) As Integer
		Try
			If TAS > 0 Then
				Dim Rad_deg, phi, temp, root, wca_radian As Double   ' 1 degree = 0.017453292519943 radians
				Rad_deg = 0.017453292519943295

				' Angle between the course and the direction the wind blows toward (WD + 180).
				phi = (TC - WD - 180) * Rad_deg
				temp = System.Math.Sin(phi) * WV / TAS

				' Calculate WCA
				root = System.Math.Sqrt(1 - temp ^ 2)
				' atan(t / sqrt(1 - t^2)) equals asin(t), which is defined only for t from -1 to
				' 1, i.e. when the crosswind part is at most TAS.
				wca_radian = System.Math.Atan(temp / root)

				' Convert radian into degrees
				WindCorrectionAngle = System.Math.Round(wca_radian / Rad_deg, 0)
			Else
				' No value is assigned on this path, so the Integer default 0 is returned.
				MsgBox("Can't calculate WCA: TAS can't be 0!")
			End If
		Catch ex As Exception

			MsgBox(ex.ToString)
			WindCorrectionAngle = 0
		End Try
	End Function

	' Calculate ground speed (GS) of an aircraft
	Public Function GroundSpeed(ByVal TC As Integer, ByVal TAS As Integer, ByVal WD As Integer, ByVal WV As Integer, ByVal WCA As Integer) As Integer
		Try
			Dim Rad_deg As Double   ' 1 degree = 0.017453292519943 radians
			Rad_deg = 0.017453292519943295

			Dim phi As Double = (TC - WD - 180 + WCA) * Rad_deg
			' Law of cosines. Example: TAS 100, WV 20, WD = TC, WCA 0 gives cos = -1, so GS =
			' sqrt(10000 + 400 - 4000) = 80.
			GroundSpeed = System.Math.Sqrt(TAS * TAS + WV * WV + 2 * TAS * WV * System.Math.Cos(phi))
		Catch ex As Exception
			MsgBox(ex.ToString)
			GroundSpeed = 0
		End Try
	End Function

	' Create 3-digit string of an angle value
	Public Function FormatDegrees(ByVal Degrees As Integer) As String
		' Only one correction is made in each direction, so only inputs from -360 to 720 land in
		' 0..360. Example: -5 gives "355".
		Try

			' Check for value > 360
			If Degrees > 360 Then Degrees = Degrees - 360

			' Check for 'negative' value
			If Degrees < 0 Then Degrees = Degrees + 360

			' Create string out of angle in degrees
			If Degrees < 10 Then
				FormatDegrees = "00" & CStr(Degrees)
			ElseIf Degrees < 100 Then
				FormatDegrees = "0" & CStr(Degrees)
			Else
				FormatDegrees = CStr(Degrees)
			End If

		Catch ex As Exception
			MsgBox(ex.ToString)
			FormatDegrees = "0"
		End Try
	End Function

	' Convert coordinates from ..°xy.zk' into decimals x.y
	Public Function ConvertGeoMinInGeoDec(ByVal GeoMin As String) As Double
		Try
			Dim GeoMinArray() As String = GeoMin.Split(CChar("°"))
			' The leading "-" of the degree text carries the sign, also for "-000°". The minutes
			' are added in the same direction. Example: "-047°12.5" gives -47.2083.
			Dim GeoMinDeg As Double = Double.Parse(GeoMinArray(0), MainForm.cultureInfoDevice)
			' A string without "°" leaves only one element, and reading element 1 throws
			' IndexOutOfRangeException.
			Dim GeoMinFraction As Double = Double.Parse(GeoMinArray(1), MainForm.cultureInfoDevice) / 60

			' Add degrees and minutes
			If Not GeoMinArray(0).Trim().StartsWith("-") Then
				ConvertGeoMinInGeoDec = GeoMinDeg + GeoMinFraction
			Else
				ConvertGeoMinInGeoDec = GeoMinDeg - GeoMinFraction
			End If

		Catch ex1 As FormatException
			MsgBox("Coordinate '" & GeoMin & "' not valid!")
			Return 0

		Catch ex2 As IndexOutOfRangeException
			MsgBox("Coordinate '" & GeoMin & "' not valid!")
			Return 0

		Catch ex As Exception
			MsgBox(ex.ToString)
			ConvertGeoMinInGeoDec = 0
		End Try
	End Function

	' Convert coordinates from decimals x.y into ..°xy.zk'
	Public Function ConvertGeoDecInGeoMin(ByVal GeoDec As Double) As String
		Try
			Dim digits_before_point, fraction As Double
			Dim digits_before_point_str, fraction_str, sign As String
			Dim nr_zeros_fraction, i As Integer

			' Get 'vorzeichen' and remove for calculation if < 0
			If GeoDec >= 0 Then
				sign = ""
			Else
				sign = "-"
				GeoDec = -GeoDec
			End If

			' Get digits before point as degrees
			digits_before_point = System.Math.Floor(GeoDec)

			' Get fraction and generate minutes
			fraction = System.Math.Round((GeoDec - digits_before_point) * 60, 2)
			' Minutes that round up to 60 carry into the next degree.
			If fraction = 60 Then
				digits_before_point = digits_before_point + 1
				fraction = 0
			End If

			' Add leading 0 if fraction < 10
			If fraction < 10 Then
				fraction_str = "0" & CStr(fraction)
			Else
				fraction_str = CStr(fraction)
			End If

			' Set digits before point as degrees into string
			digits_before_point_str = FormatDegrees(CInt(digits_before_point))

			' Add leading 0s to get exactly 5 digits
			nr_zeros_fraction = 4 - fraction_str.Length
			' Pads the minutes to two decimals. "12" becomes "12.00" and "12.5" becomes "12.50".
			' Five or more characters skip the loop.
			For i = 0 To nr_zeros_fraction
				If nr_zeros_fraction = 2 And i = 0 Then
					' The separator added here comes from the device culture, but CStr above uses
					' the current culture.
					fraction_str = fraction_str & MainForm.cultureInfoDevice.NumberFormat.NumberDecimalSeparator
				Else
					fraction_str = fraction_str & "0"
				End If
			Next

			' Add degree and minute sign and combine everything
			ConvertGeoDecInGeoMin = sign & digits_before_point_str & "°" & fraction_str

		Catch ex As Exception
			MsgBox(ex.ToString)
			ConvertGeoDecInGeoMin = "0"
		End Try
	End Function

	' Calculates whether an XY coordinate is inside a polygon by counting the 
	' number of times the perimeter of the polygon can be walked around the point. 
	' If the total rotation is 360°, the point is inside the polygon, if 0°, 
	' it is outside the polygon (or on the edge).
	' Parameters: (X, Y): The XY coordinate to test.
	' PolygonXY: The points defining the polygon.
	' Returns: boolean true if inside, false if outside
	Public Function PointInPolygon(ByVal X As Double, ByVal Y As Double, ByVal PolygonXY(,) As Double) As Boolean
		Try
			Dim i As Integer
			' Length counts every element of the n-by-2 array, so this is the last row index. Rows 0
			' through this row are the corners.
			Dim NoOfCorners As Int16 = CShort((PolygonXY.Length / 2) - 1)

			' Get start angle for loop
			Dim Angle As Single = GetAngle(PolygonXY(NoOfCorners, 0), PolygonXY(NoOfCorners, 1), X, Y, PolygonXY(0, 0), PolygonXY(0, 1))

			' Loop through all polygons corners
			For i = 0 To NoOfCorners - 1

				' Add up angles
				Angle = Angle + GetAngle(PolygonXY(i, 0), PolygonXY(i, 1), X, Y, PolygonXY(i + 1, 0), PolygonXY(i + 1, 1))
			Next

			' Calculate if in polygon or not
			Return (System.Math.Abs(Angle) > 0.000001)

		Catch ex As Exception
			' Restores the cursor before the modal message. The function then returns False.
			Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			MsgBox(ex.ToString)
		End Try
	End Function

	' Return the cross product AB x BC. 
	' The cross product is a vector perpendicular to AB and BC having length
	' |AB| * |BC| * Sin(theta) and with direction given by the right-hand rule. 
	' For two vectors in the X-Y plane, the result is a vector with X and Y 
	' components 0 so the Z component gives the vector's length and direction.
	Public Function CrossProductLength(ByVal Ax As Double, ByVal Ay As Double, ByVal Bx As Double, ByVal By As Double, ByVal Cx As Double, ByVal Cy As Double) As Single
		Try
			Dim BAx As Double = Ax - Bx
			Dim BAy As Double = Ay - By
			Dim BCx As Double = Cx - Bx
			Dim BCy As Double = Cy - By
			CrossProductLength = CSng(BAx * BCy - BAy * BCx)

		Catch ex As Exception
			Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			MsgBox(ex.ToString)
		End Try
	End Function

	' Return the dot product AB · BC. 
	' Note that AB · BC = |AB| * |BC| * Cos(theta).
	Private Function DotProduct(ByVal Ax As Double, ByVal Ay As Double, ByVal Bx As Double, ByVal By As Double, ByVal Cx As Double, ByVal Cy As Double) As Single
		Try
			Dim BAx As Double = Ax - Bx
			Dim BAy As Double = Ay - By
			Dim BCx As Double = Cx - Bx
			Dim BCy As Double = Cy - By
			DotProduct = CSng(BAx * BCx + BAy * BCy)

		Catch ex As Exception
			Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			MsgBox(ex.ToString)
		End Try
	End Function

	' Find the angle between two vectors from an ABC. 
	' The angle is ABC, so the result is positive if the angle is counter-clockwise 
	' from AB around to BC and is negative if the angle is clockwise from AB 
	' around to BC.
	' Values are returned in the range -pi...pi radians.
	Public Function GetAngle(ByVal Ax As Double, ByVal Ay As Double, ByVal Bx As Double, ByVal By As Double, ByVal Cx As Double, ByVal Cy As Double) As Single
		Try
			' Get the dot product
			Dim dot_product As Single = DotProduct(Ax, Ay, Bx, By, Cx, Cy)

			' Get the cross product
			Dim cross_product As Single = CrossProductLength(Ax, Ay, Bx, By, Cx, Cy)

			' Calculate the angle.
			GetAngle = CSng(System.Math.Atan2(cross_product, dot_product))

		Catch ex As Exception
			Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			MsgBox(ex.ToString)
		End Try
	End Function

End Module
