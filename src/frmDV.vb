Imports System.Xml

''' <summary>
''' ffmpeg's DV encoder takes no settings of its own; the dialog tells the frame sizes and rates
''' that it accepts, and its preset element carries no values.
''' </summary>
Public Class frmDV

    Public Sub Initialize()
        System.Threading.Thread.CurrentThread.CurrentCulture = CULTURE_EN_US
    End Sub

    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim XMLElem As XmlElement = ParentDoc.CreateElement("Preset-Codec-Video")
        XML_AppendAttribute(ParentDoc, XMLElem, "Codec", "dv")
        XML_AppendAttribute(ParentDoc, XMLElem, "Version", "1.0")
        Return XMLElem
    End Function

    Public Function LoadPreset_XMLElement(ByVal root As XmlElement) As Boolean
        Try
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    Return True
            End Select
        Catch ex As Exception
            MsgLog &= ex.StackTrace & vbCrLf
        End Try
        Return False
    End Function

    Public Sub LoadSafeDefaults()
        LoadPreset_XMLElement(DefaultSettings("dv"))
    End Sub

End Class
