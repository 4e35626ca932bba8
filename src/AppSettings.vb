Imports System.Xml

''' <summary>
''' Stored settings of the program, kept as elements of one XML file beside the program. The file
''' is made on the first save, and every save writes it at once.
''' </summary>
Public Class AppSettings

    Private ReadOnly settingsFileName As String = IO.Path.GetDirectoryName(MainForm.localAssembly.GetModules()(0).FullyQualifiedName) & "\GAviatorSettings.xml"
    Private ReadOnly settingsDocument As New XmlDocument

    Public Sub New()
        If IO.File.Exists(settingsFileName) Then
            settingsDocument.Load(settingsFileName)
        Else
            settingsDocument.AppendChild(settingsDocument.CreateElement("Settings"))
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for a key that was never stored.
    ''' </summary>
    Public Function GetSetting(ByVal key As String) As String
        Dim settingNode As XmlElement = settingsDocument.DocumentElement(key)
        If settingNode Is Nothing Then
            Return ""
        End If
        Return settingNode.InnerText
    End Function

    Public Sub SaveSetting(ByVal key As String, ByVal value As String)
        Dim settingNode As XmlElement = settingsDocument.DocumentElement(key)
        If settingNode Is Nothing Then
            settingNode = settingsDocument.CreateElement(key)
            settingsDocument.DocumentElement.AppendChild(settingNode)
        End If
        settingNode.InnerText = value
        settingsDocument.Save(settingsFileName)
    End Sub

End Class
