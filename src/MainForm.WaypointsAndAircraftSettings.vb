' Handles the form's waypoint and aircraft controls. It lets the user pick a waypoint or aircraft
' file through FileSelectorForm and parses a comma-separated waypoint file into a DataTable bound
' to DataGridWaypoint. It reads the current GPS position from an external mapping application
' found by window title, then fills each waypoint's DIST from that position and switches the order
' selection. The grid format buttons keep their display mode in their own caption text, which is
' both the state and the label. GetAircraftSetting resolves a slash-separated path, optionally
' ending in "@attribute", against an XmlDocument.
Imports System
Imports System.Data
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Globalization
Imports System.Security.Permissions
Imports System.Text
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form


	Private Sub Button_OpenWaypointFile_Click( _
		sender As System.Object, e As System.EventArgs) _
		Handles Button_OpenWaypointFile.Click

		Dim oWaypointSelector As FileSelectorForm
		Try
			oWaypointSelector = New FileSelectorForm
			oWaypointSelector.Button_Select.Text = "Load Waypoint File"
			oWaypointSelector.ComboBox_FileFilter.Items.Add("OziCE-Waypoints (*.wpt)")
			oWaypointSelector.showFoldersOnly = False
			' With no waypoint folder configured, the dialog starts in the directory of the
			' running assembly's first module.
			If WaypointFolder = ""
				oWaypointSelector.InitialFolder = System.IO.Path.GetDirectoryName(localAssembly.GetModules()(0).FullyQualifiedName)
			Else
				oWaypointSelector.InitialFolder = WaypointFolder
			End If

			If oWaypointSelector.ShowDialog() = DialogResult.OK Then
				LoadWaypointFile(oWaypointSelector.FileNameSelected)
			End If
			oWaypointSelector.Dispose()

		Catch ex As Exception
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try
	End Sub

	Private Sub LoadWaypointFile(ByVal waypointFileName As String)
		Dim oDataTable As DataTable
		Dim row As DataRow

		Dim strLigne As String
		Dim nbLigne As Integer

		Dim sr As StreamReader
		Dim tabChamps As String()

		Try
			Cursor.Current = Cursors.WaitCursor

			If Not File.Exists(waypointFileName) Then
				Microsoft.VisualBasic.MsgBox("File " & waypointFileName & " does not exist!")
				Cursor.Current = Cursors.Default
				Exit Sub
			End If

			' The trailing comments give the source field index in each file line; DIST has no
			' source field ("+") and stays 0 until Button_SortNextWaypoints_Click fills it.
			oDataTable = New DataTable("Waypoints")
			oDataTable.Columns.Add("ID", GetType(System.Int32))    ' 0
			oDataTable.Columns.Add("WP", GetType(System.String))    ' 1
			oDataTable.Columns.Add("DIST", GetType(System.Double))    ' +
			oDataTable.Columns.Add("LAT", GetType(System.String))    ' 2
			oDataTable.Columns.Add("LONG", GetType(System.String))    ' 3
			oDataTable.Columns.Add("ELEV", GetType(System.Int32))    ' 14
			oDataTable.Columns.Add("REMARK", GetType(System.String))    ' 10

			sr = New StreamReader(waypointFileName, System.Text.Encoding.Default)
			nbLigne = 1
			strLigne = sr.ReadLine
			Do
				strLigne = sr.ReadLine
				If Not strLigne Is Nothing Then
					If nbLigne > 3 Then
						tabChamps = strLigne.Split(",")
						' Lines whose first field is blank are skipped. A parsed line needs at
						' least 15 fields, because index 14 is read. A shorter line throws, and
						' the catch abandons the whole load, leaving the grid bound to its
						' previous table.
						If Trim(tabChamps(0)).Length > 0 Then
							row = oDataTable.NewRow
							' ID and ELEV are assigned as trimmed strings to Int32 columns, so the
							' DataRow converts them. Non-numeric text throws and aborts the load.
							row.Item("ID") = Trim(tabChamps(0))
							row.Item("WP") = Trim(tabChamps(1))
							row.Item("DIST") = 0
							' Coordinates are stored in decimal degrees and parsed with
							' cultureInfoUS, independent of the device's current culture. They are
							' kept in the table as ConvertGeoDecInGeoMin text, which the sort
							' button converts back with ConvertGeoMinInGeoDec.
							row.Item("LAT") = GeoFunctions.ConvertGeoDecInGeoMin(Double.Parse(Trim(tabChamps(2)), cultureInfoUS))
							row.Item("LONG") = GeoFunctions.ConvertGeoDecInGeoMin(Double.Parse(Trim(tabChamps(3)), cultureInfoUS))
							row.Item("ELEV") = Trim(tabChamps(14))
							row.Item("REMARK") = Trim(tabChamps(10))
							oDataTable.Rows.Add(row)

						End If
					End If
					nbLigne = nbLigne + 1
				End If
			Loop While Not strLigne Is Nothing
			sr.Close()

			' The caption is set to "Max" to match the format applied next, because
			' Button_WaypointFormatChange_Click reads the caption as the current mode.
			Button_WaypointFormatChange.Text = "Max"
			Formatting.FormatWaypointGrid(DataGridWaypoint, "Waypoints", "Max")
			DataGridWaypoint.DataSource = oDataTable
			ActualWaypointFileName = waypointFileName

			' An index that stays 0 raises no change event, so the new table is ordered here.
			If ComboBox_OrderBy.SelectedIndex = 0 Then ComboBox_OrderBy_SelectedIndexChanged(ComboBox_OrderBy, EventArgs.Empty)
			ComboBox_OrderBy.SelectedIndex = 0
			Cursor.Current = Cursors.Default
		Catch ex As Exception
			' sr is still Nothing if the exception came before the file was opened.
			If Not sr Is Nothing Then sr.Close()
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try
	End Sub


	Private Sub Button_GetPositionFromOzi_Click( _
		sender As System.Object, e As System.EventArgs) _
		  Handles Button_GetPositionFromOzi.Click

		Dim handle As System.IntPtr
		Dim rc As Long
		Dim sr As StreamReader = Nothing

		Try
			Cursor.Current = Cursors.WaitCursor

			' Without a configured folder the settings dialog is opened and the handler stops, so
			' the user has to press the button again afterwards.
			If OziFolder = "" Then
				Microsoft.VisualBasic.MsgBox("Please set OziCE-Folder first!")

				Dim oAppSettings As AppSettingsForm
				oAppSettings = New AppSettingsForm
				Cursor.Current = Cursors.Default
				oAppSettings.ShowDialog
				oAppSettings.Dispose
				Exit Sub
			End If

			' FindWindow matches the exact window title and returns IntPtr.Zero when no such
			' window exists.
			handle = FindWindow(Nothing, "OziExplorer")

			If handle <> System.IntPtr.Zero Then
				' A return value of 1 is taken as success. After that, the position is read from
				' the file apidata2.$$$ that the application leaves in OziFolder.
				rc = SendMessage(handle, WM_USER + 5, 0, &H78)
				If rc = 1 Then
					Dim strFileName As String
					strFileName = OziFolder & "\apidata2.$$$"
					If Not System.IO.File.Exists(strFileName) Then
						Microsoft.VisualBasic.MsgBox("OziCE-API is not working! File with actual position """ & strFileName & """ does not exist!")
						Cursor.Current = Cursors.Default
						Exit Sub
					End If
					Dim actLine As String
					Dim actDouble As Double
					Dim nbLigne As Integer
					sr = New StreamReader(strFileName, System.Text.Encoding.Default)
					nbLigne = 0
					actDouble = 0
					Do
						actDouble = 0
						actLine = sr.ReadLine
						If Not actLine Is Nothing Then
							nbLigne = nbLigne + 1
							actDouble = Double.Parse(Trim(actLine), cultureInfoUS)
							If actDouble = -777 Then
								Microsoft.VisualBasic.MsgBox("OziCE-GPS not activated!")
								Cursor.Current = Cursors.Default
								sr.Close()
								Exit Sub
							End If
							If nbLigne = 1 Then
								TextBox_ActPos_Lat.Text = GeoFunctions.ConvertGeoDecInGeoMin(actDouble)
							ElseIf nbLigne = 2 Then
								TextBox_ActPos_Long.Text = GeoFunctions.ConvertGeoDecInGeoMin(actDouble)
							End If
						End If
					Loop Until actLine Is Nothing
					sr.Close()
					Cursor.Current = Cursors.Default
				Else
					Cursor.Current = Cursors.Default
					Microsoft.VisualBasic.MsgBox("OziCE-API is not working or OziCE not found or not running!")
				End If
			Else
				Cursor.Current = Cursors.Default
				Microsoft.VisualBasic.MsgBox("OziCE not found or not running!")
			End If
		Catch ex As Exception
			If Not sr Is Nothing Then sr.Close()
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try
	End Sub

	Private Sub Button_SortNextWaypoints_Click( _
		sender As System.Object, e As System.EventArgs) _
		Handles Button_SortNextWaypoints.Click

		Dim oTableWaypoint As DataTable
		Try
			Cursor.Current = Cursors.WaitCursor

			' DataSource is Nothing until LoadWaypointFile has bound a table.
			oTableWaypoint = DataGridWaypoint.DataSource

			If oTableWaypoint Is Nothing Then
				Microsoft.VisualBasic.MsgBox("No Waypoints loaded!")
			ElseIf oTableWaypoint.Rows.Count = 0 Then
				Microsoft.VisualBasic.MsgBox("No correct Waypoints loaded!")
			Else
				If TextBox_ActPos_Lat.Text.Length < 1 Or TextBox_ActPos_Long.Text.Length < 1 Then
					Microsoft.VisualBasic.MsgBox("No correct actual position!")
					Cursor.Current = Cursors.Default
					Return
				End If

				Dim actPosLat As Double
				Dim actPosLong As Double
				actPosLat = GeoFunctions.ConvertGeoMinInGeoDec(TextBox_ActPos_Lat.Text)
				actPosLong = GeoFunctions.ConvertGeoMinInGeoDec(TextBox_ActPos_Long.Text)

				' A coordinate of exactly 0 is treated as "no position". A fix on the equator or
				' prime meridian therefore leaves DIST unchanged, but the order selection still
				' switches.
				If Not actPosLat = 0 And Not actPosLong = 0 Then
					Dim i As Integer
					Dim calcDistance As Double
					For i = 0 To oTableWaypoint.Rows.Count - 1
						' Both sides are converted from degree-minute text to decimal degrees
						' before the distance call. The result is rounded to one decimal, e.g.
						' 12.34 becomes 12.3.
						calcDistance = GeoFunctions.DistanceBetweenCoordinates(actPosLat, actPosLong, _
							GeoFunctions.ConvertGeoMinInGeoDec(oTableWaypoint.Rows(i).Item("Lat")),GeoFunctions.ConvertGeoMinInGeoDec(oTableWaypoint.Rows(i).Item("Long")))
						oTableWaypoint.Rows(i).Item("DIST") = System.Math.Round(calcDistance, 1)
					Next i
				End If
				' Assigning index 2 raises ComboBox_OrderBy's change event only if the index was
				' not already 2.
				ComboBox_OrderBy.SelectedIndex = 2
			End If
			Cursor.Current = Cursors.Default
		Catch ex As Exception
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try
	End Sub

	Private Sub Button_RouteFormatChange_Click( _
		sender As System.Object, e As System.EventArgs) _
		Handles Button_RouteFormatChange.Click

		Try
			' The caption holds the mode currently applied and cycles Min → Set → Max → Min. Any
			' other caption shows an error and leaves the grid as it is.
			If Button_RouteFormatChange.Text = "Min" Then
				Button_RouteFormatChange.Text = "Set"
				Formatting.FormatRouteGrid(DataGridRoute, "Route", "Set")
			ElseIf Button_RouteFormatChange.Text = "Set" Then
				Button_RouteFormatChange.Text = "Max"
				Formatting.FormatRouteGrid(DataGridRoute, "Route", "Max")
			ElseIf Button_RouteFormatChange.Text = "Max" Then
				Button_RouteFormatChange.Text = "Min"
				Formatting.FormatRouteGrid(DataGridRoute, "Route", "Min")
			Else
				Cursor.Current = Cursors.Default
				Microsoft.VisualBasic.MsgBox("Error in Min/Max/Set-Settings!")
			End If
		Catch ex As Exception
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try

	End Sub

	Private Sub Button_WaypointFormatChange_Click( _
		sender As System.Object, e As System.EventArgs) _
		Handles Button_WaypointFormatChange.Click

		Try
			' The waypoint grid has only two modes, toggling between Max and Min.
			If Button_WaypointFormatChange.Text = "Min" Then
				Button_WaypointFormatChange.Text = "Max"
				Formatting.FormatWaypointGrid(DataGridWaypoint, "Waypoints", "Max")
			ElseIf Button_WaypointFormatChange.Text = "Max" Then
				Button_WaypointFormatChange.Text = "Min"
				Formatting.FormatWaypointGrid(DataGridWaypoint, "Waypoints", "Min")
			Else
				Cursor.Current = Cursors.Default
				Microsoft.VisualBasic.MsgBox("Error in Min/Max-Settings!")
			End If
		Catch ex As Exception
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try

	End Sub

	Private Sub MenuItem_About_Click( _
		sender As System.Object, e As System.EventArgs) _
		Handles MenuItem_About.Click

		Try
			' The splash screen form is reused as the About dialog and shown modally.
			splashScreen.ShowDialog()
		Catch ex As Exception
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try
	End Sub

	Private Sub Button_LoadAircraft_Click( _
		sender As System.Object, e As System.EventArgs) _
		Handles Button_LoadAircraft.Click

		Dim oAircraftSelector As FileSelectorForm
		Try
			oAircraftSelector = New FileSelectorForm
			oAircraftSelector.Button_Select.Text = "Load Aircraft File"
			oAircraftSelector.ComboBox_FileFilter.Items.Add("Aircraft files (*.aft)")
			oAircraftSelector.showFoldersOnly = False
			' As with waypoints, an empty AircraftFolder falls back to the running assembly's
			' directory.
			If AircraftFolder = ""
				oAircraftSelector.InitialFolder = System.IO.Path.GetDirectoryName(localAssembly.GetModules()(0).FullyQualifiedName)
			Else
				oAircraftSelector.InitialFolder = AircraftFolder
			End If

			If oAircraftSelector.ShowDialog() = DialogResult.OK Then
				LoadAircraftFile(oAircraftSelector.FileNameSelected)
			End If
			oAircraftSelector.Dispose()

		Catch ex As Exception
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try
	End Sub

	''' <summary>
	''' The key "A/B/C" takes the first element named A anywhere in the document, then its child B,
	''' then B's child C, and returns that inner text trimmed. The key "A/B/C/D@u" returns the
	''' trimmed attribute u of D, or an empty string if D lacks it. A missing element yields Nothing
	''' from the indexer, and the resulting NullReferenceException returns "Error!". Other
	''' exceptions show a message and the function returns Nothing.
	''' </summary>
	Private Function GetAircraftSetting(ByRef inXmlNode As XmlDocument, key As String) As String
		Try
			Dim tabSetting As String()
			Dim nodeName As XmlNode
			Dim attName As String
			Dim bAtt As Boolean
			bAtt = False

			tabSetting = key.Split("/")
			' InStr's nonzero position counts as True. After splitting on "@", the last segment
			' loses its suffix and the text after the first "@" becomes the attribute name.
			If InStr(tabSetting(tabSetting.Length - 1), "@") Then
				Dim tabAtt As String() = Split(tabSetting(tabSetting.Length - 1), "@")
				tabSetting(tabSetting.Length - 1) = tabAtt(0)
				attName = tabAtt(1)
				bAtt = True
			End If

			nodeName = inXmlNode.GetElementsByTagName(tabSetting(0)).Item(0)

			' Only three or four segments are handled. With three segments an "@" suffix is parsed
			' but ignored, and inner text is returned.
			Select Case tabSetting.Length
				Case 3
					Return Trim(nodeName(tabSetting(1))(tabSetting(2)).InnerText)
				Case 4
					If bAtt Then
						Return Trim(nodeName(tabSetting(1))(tabSetting(2))(tabSetting(3)).GetAttribute(attName))
					Else
						Return Trim(nodeName(tabSetting(1))(tabSetting(2))(tabSetting(3)).InnerText)
					End If
				Case Else
					Cursor.Current = Cursors.Default
					Return "Error!"
			End Select


		Catch ex As NullReferenceException
			Cursor.Current = Cursors.Default
			Return "Error!"
		Catch ex As Exception
			Cursor.Current = Cursors.Default
			Microsoft.VisualBasic.MsgBox(ex.ToString)
		End Try
	End Function
End Class
