Imports System.IO
Imports System.Xml

''' <summary>
''' Named settings of the program, kept in SettingsPath\Settings.xml as
''' &lt;Setting Name="..." Value="..." /&gt; elements under &lt;Settings&gt;.
''' </summary>
''' <remarks></remarks>
Public Class Settings

    Private Shared Function FileName() As String
        Return Glob.SettingsPath & "\Settings.xml"
    End Function

    ''' <summary>
    ''' Finds the element of a setting
    ''' </summary>
    ''' <returns>the element, or Nothing when the name is missing</returns>
    Private Shared Function FindSetting(ByVal xmlDoc As XmlDocument, ByVal name As String) As XmlElement

        For Each node As XmlElement In xmlDoc.DocumentElement.SelectNodes("Setting")
            If node.GetAttribute("Name") = name Then Return node
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Reads a setting
    ''' </summary>
    ''' <param name="name">name of the setting</param>
    ''' <returns>its value, String.Empty when Settings.xml or the name is missing</returns>
    Public Shared Function GetSetting(ByVal name As String) As String

        If File.Exists(FileName()) = False Then Return String.Empty

        Dim xmlDoc As New XmlDocument
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(FileName())

        Dim node As XmlElement = FindSetting(xmlDoc, name)
        If node Is Nothing Then Return String.Empty

        Return node.GetAttribute("Value")

    End Function

    ''' <summary>
    ''' Writes a setting, creating Settings.xml when missing and keeping the other settings
    ''' </summary>
    ''' <param name="name">name of the setting</param>
    ''' <param name="value">value of the setting</param>
    Public Shared Sub SetSetting(ByVal name As String, ByVal value As String)

        Dim xmlDoc As New XmlDocument
        xmlDoc.XmlResolver = Nothing

        If File.Exists(FileName()) Then
            xmlDoc.Load(FileName())
        Else
            xmlDoc.AppendChild(xmlDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            xmlDoc.AppendChild(xmlDoc.CreateElement("Settings"))
        End If

        Dim node As XmlElement = FindSetting(xmlDoc, name)
        If node Is Nothing Then
            node = xmlDoc.CreateElement("Setting")
            node.SetAttribute("Name", name)
            xmlDoc.DocumentElement.AppendChild(node)
        End If
        node.SetAttribute("Value", value)

        xmlDoc.Save(FileName())

    End Sub

End Class
