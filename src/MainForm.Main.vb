Option Strict On

' Class to show the main GUI of the GPS Aviator application
' This is the Visual Basic source file
'
'
'
Imports System.IO
Imports System.Drawing
Imports System.Math

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Application.Run shows the form and blocks until it closes, so any code placed after this
    ''' call runs only at shutdown.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New MainForm())
    End Sub

	''' <summary>
	''' The disposing flag is passed straight to the base Form, so the form's window handle and its
	''' child controls are still released there.
	''' </summary>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub

#Region " FIELD - Declarations "

    '
    ' Only Color declarations that are possible to change during runtime are here reflected in variables :
    ' Common colors are declared global here
    '
    ' primary options:
    Public Shared localAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

    ''' <summary>
    ''' These colours are Shared, so one setting applies to every form and dialog in the process.
    ''' Color is a structure, so controls that already copied a colour keep it until it is assigned
    ''' to them again.
    ''' </summary>
    Public Shared ColorElements_TextNormalBack As Color = Color.LightSteelBlue
    Public Shared ColorElements_InputFieldsBack As Color = Color.White
    Public Shared ColorElements_InputFieldsErrorBack As Color = Color.Red
    Public Shared ColorElements_InputFieldsOkBack As Color = Color.Green
    Public Shared ColorElements_ActionButtonsBack As Color = Color.SteelBlue
    Public Shared ColorElements_MarkerLinesBack As Color = Color.SteelBlue


    ''' <summary>
    ''' Shared Doubles start at zero and keep one value for the whole run. They are not cleared
    ''' between calculations unless code assigns them, so a later plan can see totals left by an
    ''' earlier one.
    ''' </summary>
    Public Shared FuelUsed As Double = 0
    Public Shared FuelSummary As Double = 0

#End Region

End Class
