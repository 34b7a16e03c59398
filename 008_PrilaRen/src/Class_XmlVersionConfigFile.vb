Imports System.Xml

''' <summary>
''' The version.xml of the update folder: the program's version and the updater's version.
''' </summary>
Public Class Class_XmlVersionConfigFile
    Public MainVersion As Version
    Public UpdaterVersion As Version

    Public Sub New(ByVal XmlText As String)
        Dim doc As New XmlDocument
        doc.LoadXml(XmlText)
        MainVersion = New Version(doc.SelectSingleNode("//MainVersion").InnerText.Trim())
        UpdaterVersion = New Version(doc.SelectSingleNode("//UpdaterVersion").InnerText.Trim())
    End Sub
End Class
