''' <summary>
''' Checks reading the current position from the position API file, and opening the help page. Each
''' start rewrites that file in the ozi data folder, so the position button sees only the lines
''' given.
''' </summary>
Public Class PositionAndHelpTests

    Private Function StartWithOziFile(ByVal ParamArray apiLines As String()) As MainForm
        Dim oziFolder As String = Ui.Data("ozi")
        Directory.CreateDirectory(oziFolder)
        ' The old file is deleted first, so a call with no lines leaves it absent.
        File.Delete(Path.Combine(oziFolder, "apidata2.$$$"))
        If apiLines.Length > 0 Then File.WriteAllLines(Path.Combine(oziFolder, "apidata2.$$$"), apiLines)
        Return Ui.StartProgram("OziFolder", oziFolder)
    End Function

    <Fact>
    Public Sub PositionFromOziExplorerFillsLatitudeAndLongitude()
        Ui.Run(Sub()
                   Dim program As MainForm = StartWithOziFile("48.5", "8.25")
                   Ui.Press(program.Button_GetPositionFromOzi)
                   Dim separator As String = MainForm.cultureInfoDevice.NumberFormat.NumberDecimalSeparator
                   ' Decimal degrees become degrees and minutes: 48.5 is 048°30.00 and 8.25 is
                   ' 008°15.00.
                   Assert.Equal("048°30" & separator & "00", program.TextBox_ActPos_Lat.Text)
                   Assert.Equal("008°15" & separator & "00", program.TextBox_ActPos_Long.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub PositionIsNotTakenWhenTheGpsIsOffOrTheFileIsMissing()
        Ui.Run(Sub()
                   ' The value -777 in both lines means the GPS is off. A second start with no
                   ' file must then give the missing-file message and leave the latitude empty.
                   Dim program As MainForm = StartWithOziFile("-777", "-777")
                   Ui.Press(program.Button_GetPositionFromOzi)
                   program.Dispose()
                   program = StartWithOziFile()
                   Ui.Press(program.Button_GetPositionFromOzi)
                   Assert.Equal({"OziCE-GPS not activated!", "OziCE-API is not working! File with actual position """ & Ui.Data("ozi") & "\apidata2.$$$"" does not exist!"}, Ui.Messages)
                   Assert.Equal("", program.TextBox_ActPos_Lat.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensThePageBesideTheProgramOrSaysItIsNotInstalled()
        Ui.Run(Sub()
                   Dim program As MainForm = Ui.StartProgram()
                   program.MenuItem_Help.PerformClick()
                   Assert.Empty(Ui.Messages)
                   File.Move(Ui.Data("GAviatorHelp.html"), Ui.Data("GAviatorHelp.html.away"))
                   Try
                       program.MenuItem_Help.PerformClick()
                   Finally
                       ' The help file is moved back in Finally, so later tests find it even when
                       ' the click throws.
                       File.Move(Ui.Data("GAviatorHelp.html.away"), Ui.Data("GAviatorHelp.html"))
                   End Try
                   Assert.StartsWith("GAviator Help is not installed!", Assert.Single(Ui.Messages))
               End Sub)
    End Sub

End Class
