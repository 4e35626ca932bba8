' Holds part of the main form's logic: colour checks on the wind direction and wind velocity
' fields, applying a fuel summary to the fuel track bar, and opening the calculator dialog. The
' Use button's caption is the only record of whether the fuel summary is applied. Its handler
' switches between the two captions, and the Organize handler reuses it after the summary dialog
' closes.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging

Partial Public Class MainForm
        Inherits System.Windows.Forms.Form

    
#Region "Declarations"

    ''' <summary>
    ''' A plain holder with four Integer fields, of which only hProcess can be reached from outside
    ''' the class.
    ''' </summary>
    Public Class LPPROCESS_INFORMATION
        Public hProcess As Integer
        Private hThread As Integer
        Private dwProcessId As Integer
        Private dwThreadId As Integer
    End Class



        '****MISC*****

    '****************************

#End Region 'Declarations

#Region "TrueAirSpeed_WindForm"
    Private Sub TextBox_WD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WD.TextChanged
        ' A lone minus sign is left with the normal colour, so the user can start typing without
        ' the field flagging an error.
        If TextBox_WD.Text = "-" Then
            TextBox_WD.BackColor = ColorElements_InputFieldsBack
            Exit Sub
        End If
        Try
            ' Accepts 0 to 360 inclusive, so "370" is flagged. An empty or non-numeric entry
            ' throws FormatException, and too many digits throws OverflowException; both are
            ' caught and flagged.
            If Integer.Parse(TextBox_WD.Text) > 360 Or Integer.Parse(TextBox_WD.Text) < 0 Then
                TextBox_WD.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_WD.BackColor = ColorElements_InputFieldsBack
            End If
        Catch err As System.FormatException
            'Eatup non numeric entries.
            TextBox_WD.BackColor = ColorElements_InputFieldsErrorBack
        Catch err As System.OverflowException
            TextBox_WD.BackColor = ColorElements_InputFieldsErrorBack
        End Try
    End Sub

    Private Sub TextBox_WV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WV.TextChanged
        If TextBox_WV.Text = "-" Then
            TextBox_WV.BackColor = ColorElements_InputFieldsBack
            Exit Sub
        End If
        Try
            ' Same check as for wind direction, but the valid range is 0 to 60 inclusive.
            If Integer.Parse(TextBox_WV.Text) > 60 Or Integer.Parse(TextBox_WV.Text) < 0 Then
                TextBox_WV.BackColor = ColorElements_InputFieldsErrorBack
            Else
                TextBox_WV.BackColor = ColorElements_InputFieldsBack
            End If
        Catch err As System.FormatException
            'Eatup non numeric entries.
            TextBox_WV.BackColor = ColorElements_InputFieldsErrorBack
        Catch err As System.OverflowException
            TextBox_WV.BackColor = ColorElements_InputFieldsErrorBack
        End Try
    End Sub
#End Region 'TrueAirSpeed_WindForm



#Region "FuelSummary"

    Private Sub Button_Fuel_FuelSummary_Organize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fuel_FuelSummary_Organize.Click
        Try
            Dim f As FuelSummaryForm = New FuelSummaryForm

            f.ShowDialog()
            f.Dispose()

            ' The two calls keep the button's state while picking up the edited summary. From
            ' "Use", the first call applies the summary and the second undoes it. From "Do not
            ' use", the first resets the bar and the second applies the new value.
            Button_Fuel_FuelSummary_Use_Click(Nothing, Nothing)
            Button_Fuel_FuelSummary_Use_Click(Nothing, Nothing)

        Catch ex As System.Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_Fuel_FuelSummary_Use_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fuel_FuelSummary_Use.Click
        Try
            'Use
            If Button_Fuel_FuelSummary_Use.Text = "Use" Then
                'check fuel level, if too high then stop.
                If FuelSummary > TrackBar_Fuel.Maximum - TrackBar_Fuel.Minimum Then
                    MsgBox("Fuel from 'Fuel summary' is bigger than the complete Tank-Fill!" & vbCrLf & "Fuel summary is not used!")
                    Button_Fuel_FuelSummary_Use.Text = "Use"
                    Exit Sub
                End If
                TrackBar_Fuel.Value = CInt(TrackBar_Fuel.Maximum - FuelSummary)

                Button_Fuel_FuelSummary_Use.Text = "Do not use"
                Exit Sub
            End If

            'Do not use
            If Button_Fuel_FuelSummary_Use.Text = "Do not use" Then
                Button_Fuel_FuelSummary_Use.Text = "Use"
                ' Undoing the summary means a full tank, so the bar goes back to Maximum.
                TrackBar_Fuel.Value = TrackBar_Fuel.Maximum
            End If

        Catch ex As System.Exception
            ' Puts the cursor back to the default before showing the full exception text.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try
    End Sub

#End Region ' FuelSummary

#Region "Menu"

    Private Sub MenuItem_Calculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Calculator.Click
        Try
            Dim f As New CalculatorForm
            f.ShowDialog()
            f.Dispose()
        Catch ex As System.Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(ex.ToString)
        End Try

    End Sub

#End Region ' Menu


End Class
