Option Strict Off
Option Explicit On 

Imports System
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form-Code"

#End Region

End Class
