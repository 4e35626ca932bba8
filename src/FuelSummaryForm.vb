''' <summary>
''' Dialog that keeps a list of fuel entries, one line per route, together with a running fuel
''' total. Both values live on MainForm. The constructor fills the list box from
''' MainForm.FuelSummaryListView and shows MainForm.FuelSummary. The add and delete buttons change
''' the list box and the total at once. The list box contents are written back to the array only
''' when the close button is clicked, so list changes are lost if the form closes any other way,
''' while changes to the total are not.
''' </summary>
Public Class FuelSummaryForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.BackColor = MainForm.ColorElements_TextNormalBack
        Button_Close.BackColor = MainForm.ColorElements_ActionButtonsBack

        Label_FuelSummary_Remark.Text = "Fuel summary (all routes): " & MainForm.FuelSummary.ToString() & " " & MainForm.Units_Fuel
        ListBox_FuelSummary.BackColor = MainForm.ColorElements_TextNormalBack
        ListBox_FuelSummary.SelectedItem = MainForm.ColorElements_MarkerLinesBack

        'List the string array
        Try

            ' The array is Nothing when no entries were saved, so it is checked before its Length
            ' is read.
            If Not IsNothing(MainForm.FuelSummaryListView) Then
                If MainForm.FuelSummaryListView.Length > 0 Then
                    Dim i As Integer
                    For i = 0 To MainForm.FuelSummaryListView.Length - 1
                        ListBox_FuelSummary.Items.Add(MainForm.FuelSummaryListView(i))
                    Next
                End If
            End If

        Catch exc As Exception
            ' Each handler in this form resets the cursor and shows the full exception text
            ' instead of letting the error propagate.
            System.Windows.Forms.Cursor.Current() = System.Windows.Forms.Cursors.Default
            MsgBox(exc.ToString)
        End Try

    End Sub

    Private Sub Button_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Close.Click

        'Loop through listview; save the items to a string array
        Try

            If ListBox_FuelSummary.Items.Count > 0 Then
                ' ReDim takes the upper bound, so three list items give an array with indices 0 to
                ' 2.
                ReDim MainForm.FuelSummaryListView(ListBox_FuelSummary.Items.Count - 1)
                Dim i As Integer
                For i = 0 To ListBox_FuelSummary.Items.Count - 1
                    MainForm.FuelSummaryListView(i) = CStr(ListBox_FuelSummary.Items(i))
                Next
            ElseIf ListBox_FuelSummary.Items.Count = 0 Then
                ' An empty list is stored as Nothing, which the constructor's null check then
                ' skips.
                MainForm.FuelSummaryListView = Nothing
            End If

        Catch exc As Exception
            System.Windows.Forms.Cursor.Current() = System.Windows.Forms.Cursors.Default
            MsgBox(exc.ToString)
        End Try

        Me.Close()

    End Sub


    Private Sub Button_FuelSummary_AddActualRoute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_FuelSummary_AddActualRoute.Click

        Try
            ' The entry starts with the fuel amount and a space, for example "35 L (14:05, Alps)".
            ' The delete handler reads the amount back from that first token.
            ListBox_FuelSummary.Items.Add(CStr(MainForm.FuelUsed) & " " & MainForm.Units_Fuel & " (" & DateTime.Now.ToString("HH:mm") & ", " & System.IO.Path.GetFileNameWithoutExtension(MainForm.ActualRouteFileName) & ")")
            ' The total changes together with the list, so it stays equal to the sum of the listed
            ' amounts as long as entries are only added and deleted here.
            MainForm.FuelSummary += MainForm.FuelUsed
            Label_FuelSummary_Remark.Text = "Fuel summary (all routes): " & MainForm.FuelSummary.ToString() & " " & MainForm.Units_Fuel
        Catch exc As Exception
            System.Windows.Forms.Cursor.Current() = System.Windows.Forms.Cursors.Default
            MsgBox(exc.ToString)
        End Try

    End Sub

    Private Sub Button_FuelSummary_DeleteSelectedRoute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_FuelSummary_DeleteSelectedRoute.Click

        Try

            ' SelectedIndex is -1 when nothing is selected, and then nothing happens.
            If ListBox_FuelSummary.SelectedIndex >= 0 Then
                Dim lbItem As String
                Dim arrLbItem() As String
                Dim FuelUsed As Integer

                lbItem = CStr(ListBox_FuelSummary.Items(ListBox_FuelSummary.SelectedIndex))
                arrLbItem = lbItem.Split(CChar(" "))

                ' The amount is parsed before the item is removed. If the first token is not a
                ' number, CInt throws, and both the list and the total stay unchanged.
                FuelUsed = CInt(arrLbItem(0))

                ListBox_FuelSummary.Items.RemoveAt(ListBox_FuelSummary.SelectedIndex)
                MainForm.FuelSummary -= FuelUsed
                Label_FuelSummary_Remark.Text = "Fuel summary (all routes): " & MainForm.FuelSummary.ToString() & " " & MainForm.Units_Fuel
            End If

        Catch exc As Exception
            System.Windows.Forms.Cursor.Current() = System.Windows.Forms.Cursors.Default
            MsgBox(exc.ToString)
        End Try

    End Sub

End Class
