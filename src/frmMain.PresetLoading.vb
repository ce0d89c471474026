' Reads an XML preset file and pushes its settings into the main form and into the muxer, codec,
' subtitle, filter and Avisynth windows. Both loaders check that the file exists, parse it,
' require a FFCoder-Preset root with a Preset-General child, and apply the general settings before
' any other section. The first sub-loader that returns False ends the load with False, but windows
' already filled keep their new values. Problems are appended to the shared MsgLog string instead
' of being thrown. LoadPreset_XMLFile reads at most one element per section, while
' LoadPreset_XMLFile_Global walks every matching element in the document.
Imports System.ComponentModel.ListSortDirection
Imports System.IO
Imports System.Globalization.CultureInfo
Imports System.Management
Imports System.Xml
Imports FFCoder.SharedModule
Imports FFCoder.modMain
Imports Puzzle.SyntaxBox.Library

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Preset Loaders"

    ''' <summary>
    ''' Returns True only when every section present and recognised loads. A missing file returns
    ''' False without writing anything to MsgLog. The subtitle window is chosen from VideoEncoder as
    ''' it stands after the general settings have been applied.
    ''' </summary>
    Public Function LoadPreset_XMLFile(ByVal XMLFile As String) As Boolean

        Dim xmlDoc As New XmlDocument
        Dim xmlRoot As XmlElement
        Dim xmlTarget As XmlElement

        ' Read xml file
        If My.Computer.FileSystem.FileExists(XMLFile) = False Then Return False

        ' XmlDocument.Load throws on malformed XML or I/O failure. The exception text is kept in
        ' MsgLog so the caller can show why the preset was rejected.
        Try
            xmlDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        ' On an XmlDocument the string indexer returns the first child element with that name, or
        ' Nothing. In practice this means the document element must be FFCoder-Preset.
        xmlRoot = xmlDoc("FFCoder-Preset")
        If xmlRoot Is Nothing Then
            MsgLog &= "This preset file is not valid!" & vbNewLine
            MsgLog &= "<FFCoder-Preset> element is missing!" & vbNewLine
            Return False
        End If

        ' Read general settings first...
        xmlTarget = xmlRoot("Preset-General")
        ' Preset-General is the only required section. It goes to frmMain's own element loader and
        ' runs before any codec window is touched.
        If xmlTarget IsNot Nothing Then
            If LoadPreset_XMLElement(xmlTarget) = False Then Return False
        Else
            MsgLog = MsgLog & "This preset file is not valid!" & vbNewLine
            MsgLog = MsgLog & "<FFCoder-General> element is missing!" & vbNewLine
            Return False
        End If

        ' Only the first direct Preset-Muxer child is read, and mpeg_menc is the only muxer name
        ' acted on. Here, unlike the global loader, the muxer window is not passed through
        ' LoadSafeDefaults first.
        xmlTarget = xmlRoot("Preset-Muxer")
        If xmlTarget IsNot Nothing Then
            ' A missing Muxer attribute reads as "" and, like any other name, is skipped.
            Select Case xmlTarget.GetAttribute("Muxer")
                Case "mpeg_menc"
                    If frmMPEGMuxer.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End Select
        End If

        ' Each recognised audio codec window gets LoadSafeDefaults and then reads the element, so
        ' those defaults are in place before the element's values are applied. Both "libmp3lame"
        ' and "mp3" map to the same window.
        xmlTarget = xmlRoot("Preset-Codec-Audio")
        If xmlTarget IsNot Nothing Then
            Select Case xmlTarget.GetAttribute("Codec")
                Case "libmp3lame", "mp3"
                    frmLibmp3lame.LoadSafeDefaults()
                    If frmLibmp3lame.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libvorbis"
                    frmLibvorbis.LoadSafeDefaults()
                    If frmLibvorbis.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libfaac"
                    frmLibfaac.LoadSafeDefaults()
                    If frmLibfaac.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "nero_aac"
                    frmNeroAAC.LoadSafeDefaults()
                    If frmNeroAAC.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libavcodec"
                    frmLibavcAudio.LoadSafeDefaults()
                    If frmLibavcAudio.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                ' VB Select Case never falls through. "alac" and "sonicls" therefore match their
                ' own empty cases and load nothing. They do not reach the flac branch below, and
                ' the effect is the same as for an unlisted codec.
                Case "alac"
                Case "sonicls"
                Case "flac"
                    frmFLAC.LoadSafeDefaults()
                    If frmFLAC.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "amr"
                    frmAMR.LoadSafeDefaults()
                    If frmAMR.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "pcm"
                    frmPCM.LoadSafeDefaults()
                    If frmPCM.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "wv"
                    frmWavPack.LoadSafeDefaults()
                    If frmWavPack.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End Select
        End If

        ' Works like the audio section, but libx264 and libxvid read through
        ' LoadPreset_XMLElement_FFCoder instead of LoadPreset_XMLElement. Note that "libavcodec"
        ' here opens the video window, not the audio one.
        xmlTarget = xmlRoot("Preset-Codec-Video")
        If xmlTarget IsNot Nothing Then
            Select Case xmlTarget.GetAttribute("Codec")
                Case "libx264"
                    frmLibx264.LoadSafeDefaults()
                    If frmLibx264.LoadPreset_XMLElement_FFCoder(xmlTarget) = False Then Return False
                Case "libxvid"
                    frmLibxvid.LoadSafeDefaults()
                    If frmLibxvid.LoadPreset_XMLElement_FFCoder(xmlTarget) = False Then Return False
                Case "libavcodec"
                    frmLibavcVideo.LoadSafeDefaults()
                    If frmLibavcVideo.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "snow"
                    frmSnow.LoadSafeDefaults()
                    If frmSnow.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "ffv1"
                    frmFFv1.LoadSafeDefaults()
                    If frmFFv1.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "ffvhuff"
                    frmFFvHuff.LoadSafeDefaults()
                    If frmFFvHuff.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "huffyuv"
                    frmHuffYUV.LoadSafeDefaults()
                    If frmHuffYUV.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "ljpeg", "jpegls"
                    frmLJPEG.LoadSafeDefaults()
                    If frmLJPEG.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "dnxhd"
                    frmDNxHD.LoadSafeDefaults()
                    If frmDNxHD.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "dirac"
                    frmDirac.LoadSafeDefaults()
                    If frmDirac.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "dv"
                    frmDV.LoadSafeDefaults()
                    If frmDV.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "vfw"
                    frmVFW.LoadSafeDefaults()
                    If frmVFW.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libtheora"
                    frmTheora.LoadSafeDefaults()
                    If frmTheora.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libvpx"
                    frmLibVpx.LoadSafeDefaults()
                    If frmLibVpx.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "vp8"
                    frmVP8.LoadSafeDefaults()
                    If frmVP8.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End Select
        End If

        xmlTarget = xmlRoot("Preset-Subtitles")
        If xmlTarget IsNot Nothing Then
            ' The encoders are compared by Name. If VideoEncoder is neither FF2TheoraEnc nor MEnc,
            ' a Preset-Subtitles element is silently ignored and the load continues.
            If VideoEncoder.Name = FF2TheoraEnc.Name Then
                If frmSubEmbed.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            ElseIf VideoEncoder.Name = MEnc.Name Then
                If frmSubRender.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End If
        End If

        ' The filter and Avisynth sections are optional. When one is present, its window's loader
        ' decides success, and False ends the whole load.
        xmlTarget = xmlRoot("Preset-Filters-Audio")
        If xmlTarget IsNot Nothing Then
            If frmAF.LoadPreset_XMLElement(xmlTarget) = False Then Return False
        End If

        xmlTarget = xmlRoot("Preset-Filters-Video")
        If xmlTarget IsNot Nothing Then
            If frmVF.LoadPreset_XMLElement(xmlTarget) = False Then Return False
        End If

        xmlTarget = xmlRoot("Avisynth")
        If xmlTarget IsNot Nothing Then
            If frmAvisynth.LoadPreset_XMLElement(xmlTarget) = False Then Return False
        End If

        ' Unrecognised muxer or codec names never cause failure; they are skipped. So True means
        ' only that nothing recognised was rejected.
        Return True

    End Function

    ''' <summary>
    ''' Performs the same file, root and Preset-General checks as LoadPreset_XMLFile. Muxer, codec
    ''' and subtitle sections are then found with GetElementsByTagName, which matches elements at
    ''' any depth and returns them in document order. If two Preset-Codec-Audio elements both name
    ''' libvorbis, the window is reset and filled twice, and the second element's values are the
    ''' ones that remain.
    ''' </summary>
    Public Function LoadPreset_XMLFile_Global(ByVal XMLFile As String) As Boolean

        Dim xmlDoc As New XmlDocument
        Dim xmlRoot As XmlElement
        Dim xmlTarget As XmlElement

        ' Read xml file
        If My.Computer.FileSystem.FileExists(XMLFile) = False Then Return False

        Try
            xmlDoc.Load(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        xmlRoot = xmlDoc("FFCoder-Preset")
        If xmlRoot Is Nothing Then
            MsgLog &= "This preset file is not valid!" & vbNewLine
            MsgLog &= "<FFCoder-Preset> element is missing!" & vbNewLine
            Return False
        End If

        ' Read general settings first...
        xmlTarget = xmlRoot("Preset-General")
        If xmlTarget IsNot Nothing Then
            If LoadPreset_XMLElement(xmlTarget) = False Then Return False
        Else
            MsgLog = MsgLog & "This preset file is not valid!" & vbNewLine
            MsgLog = MsgLog & "<FFCoder-General> element is missing!" & vbNewLine
            Return False
        End If

        ' xmlTarget doubles as the loop variable. Each XmlNode from the list is converted to
        ' XmlElement, which always succeeds because a tag-name search returns only elements.
        For Each xmlTarget In xmlRoot.GetElementsByTagName("Preset-Muxer")
            Select Case xmlTarget.GetAttribute("Muxer")
                Case "mpeg_menc"
                    ' In this loader the muxer window is reset before it reads. A second mpeg_menc
                    ' element therefore starts again from defaults instead of adding to the first.
                    frmMPEGMuxer.LoadSafeDefaults()
                    If frmMPEGMuxer.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End Select
        Next

        ' Matches the audio dispatch in LoadPreset_XMLFile case for case. Here, though, every
        ' element with this tag is processed, not just the first child.
        For Each xmlTarget In xmlRoot.GetElementsByTagName("Preset-Codec-Audio")
            Select Case xmlTarget.GetAttribute("Codec")
                Case "libmp3lame", "mp3"
                    frmLibmp3lame.LoadSafeDefaults()
                    If frmLibmp3lame.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libvorbis"
                    frmLibvorbis.LoadSafeDefaults()
                    If frmLibvorbis.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libfaac"
                    frmLibfaac.LoadSafeDefaults()
                    If frmLibfaac.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "nero_aac"
                    frmNeroAAC.LoadSafeDefaults()
                    If frmNeroAAC.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libavcodec"
                    frmLibavcAudio.LoadSafeDefaults()
                    If frmLibavcAudio.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "alac"
                Case "sonicls"
                Case "flac"
                    frmFLAC.LoadSafeDefaults()
                    If frmFLAC.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "amr"
                    frmAMR.LoadSafeDefaults()
                    If frmAMR.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "pcm"
                    frmPCM.LoadSafeDefaults()
                    If frmPCM.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "wv"
                    frmWavPack.LoadSafeDefaults()
                    If frmWavPack.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End Select
        Next

        ' In this video loop only libvpx and vp8 are passed through LoadSafeDefaults. Every other
        ' codec window reads the element on top of whatever values it already holds.
        For Each xmlTarget In xmlRoot.GetElementsByTagName("Preset-Codec-Video")
            Select Case xmlTarget.GetAttribute("Codec")
                Case "libx264"
                    If frmLibx264.LoadPreset_XMLElement_FFCoder(xmlTarget) = False Then Return False
                Case "libxvid"
                    If frmLibxvid.LoadPreset_XMLElement_FFCoder(xmlTarget) = False Then Return False
                Case "libavcodec"
                    If frmLibavcVideo.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "snow"
                    If frmSnow.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "ffv1"
                    If frmFFv1.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "ffvhuff"
                    If frmFFvHuff.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "huffyuv"
                    If frmHuffYUV.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "ljpeg", "jpegls"
                    If frmLJPEG.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "dnxhd"
                    If frmDNxHD.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "dirac"
                    If frmDirac.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "dv"
                    If frmDV.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "vfw"
                    If frmVFW.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libtheora"
                    If frmTheora.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "libvpx"
                    frmLibVpx.LoadSafeDefaults()
                    If frmLibVpx.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "vp8"
                    frmVP8.LoadSafeDefaults()
                    If frmVP8.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End Select
        Next

        For Each xmlTarget In xmlRoot.GetElementsByTagName("Preset-Subtitles")
            ' The subtitle window is chosen by the element's Mode attribute rather than by the
            ' current encoder. disable, any unlisted mode and a missing attribute load nothing.
            Select Case xmlTarget.GetAttribute("Mode")
                Case "disable"
                Case "embed"
                    If frmSubEmbed.LoadPreset_XMLElement(xmlTarget) = False Then Return False
                Case "render"
                    If frmSubRender.LoadPreset_XMLElement(xmlTarget) = False Then Return False
            End Select
        Next

        ' The filter and Avisynth sections still use the indexer. Only the first direct child of
        ' the root is read, even where several exist or the element sits deeper in the document.
        xmlTarget = xmlRoot("Preset-Filters-Audio")
        If xmlTarget IsNot Nothing Then
            If frmAF.LoadPreset_XMLElement(xmlTarget) = False Then Return False
        End If

        xmlTarget = xmlRoot("Preset-Filters-Video")
        If xmlTarget IsNot Nothing Then
            If frmVF.LoadPreset_XMLElement(xmlTarget) = False Then Return False
        End If

        xmlTarget = xmlRoot("Avisynth")
        If xmlTarget IsNot Nothing Then
            If frmAvisynth.LoadPreset_XMLElement(xmlTarget) = False Then Return False
        End If

        ' True follows the same rule as the single-section loader. Everything recognised loaded,
        ' and anything unrecognised was skipped.
        Return True

    End Function

#End Region

End Class
