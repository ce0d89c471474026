' Builds and reads XML preset files for the main form's encoding settings. SavePreset_XMLFile
' writes a root element with a Version attribute, then the main options, then only the codec
' sections that match the current container, audio codec and video codec, and finally the filter
' sections. SavePreset_XMLFile_Global writes the same root but appends every section whatever is
' selected. LoadPreset_XMLElement reads the main options back from such a root: it selects and
' initializes the encoder before it selects the container and codecs. Both save and load report
' failure by appending to MsgLog and returning False rather than throwing.
Imports System.Threading
Imports System.Text
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether a subtitle section is saved: the selective save only writes one when this
    ''' box is both checked and enabled. The loader sets its state from the "Subtitles" child.
    ''' </summary>
    Friend WithEvents chkKeepSubs As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Returns True once the file is written and False if saving throws. Children are appended in a
    ''' fixed order: main options, muxer, audio, video, subtitles, then audio, video and Avisynth
    ''' filters. Codec sections depend on the current selections, so the file holds only the panels
    ''' that apply to them.
    ''' </summary>
    Public Function SavePreset_XMLFile(ByVal XMLFile As String) As Boolean

        Dim xmlDoc As New XML.XmlDocument
        Dim xmlDec As XML.XmlDeclaration
        Dim xmlRoot As XML.XmlElement

        '--- Create the declaration
        xmlDec = xmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)
        '--- Add the declaration
        xmlDoc.AppendChild(xmlDec)
        '--- Create the Root 
        xmlRoot = xmlDoc.CreateElement("FFCoder-Preset")
        '--- Add the Root to the document
        xmlDoc.AppendChild(xmlRoot)
        '--- Add Version attribute to Root
        XML_AppendAttribute(xmlDoc, xmlRoot, "Version", "1.1")

        '--- Add Preset Values
        xmlRoot.AppendChild(GetPreset_XMLElement(xmlDoc))

        '--- Muxer ---
        If SelectedFileFormat = "mpeg_menc" Then xmlRoot.AppendChild(frmMPEGMuxer.GetPreset_XMLElement(xmlDoc))

        '--- Audio ---
        Select Case SelectedAudioCodec
            ' "mp3" and "libmp3lame" are saved from the same panel.
            Case "libmp3lame", "mp3" : xmlRoot.AppendChild(frmLibmp3lame.GetPreset_XMLElement(xmlDoc))
            Case "libvorbis" : xmlRoot.AppendChild(frmLibvorbis.GetPreset_XMLElement(xmlDoc))
            Case "libfaac" : xmlRoot.AppendChild(frmLibfaac.GetPreset_XMLElement(xmlDoc))
            Case "nero_aac" : xmlRoot.AppendChild(frmNeroAAC.GetPreset_XMLElement(xmlDoc))
            ' These built-in audio codecs share one settings panel, so they all produce the same
            ' section layout.
            Case "aac", "mp2", "vorbis", "wmav1", "wmav2", "ac3", "sonic", "g726", "libgsm", "libgsm_ms" : xmlRoot.AppendChild(frmLibavcAudio.GetPreset_XMLElement(xmlDoc))
            ' The FLAC section is written only when the encoder is "auto" or "flac"; with any
            ' other encoder a flac selection adds no audio section.
            Case "flac" : If SelectedEncoder.Name = "auto" OrElse SelectedEncoder.Name = "flac" Then xmlRoot.AppendChild(frmFLAC.GetPreset_XMLElement(xmlDoc))
            ' "alac" and "sonicls" match here but append nothing, so presets using them carry no
            ' audio codec section.
            Case "alac"
            Case "sonicls"
            Case "pcm" : xmlRoot.AppendChild(frmPCM.GetPreset_XMLElement(xmlDoc))
            Case "amr" : xmlRoot.AppendChild(frmAMR.GetPreset_XMLElement(xmlDoc))
            Case "wv" : xmlRoot.AppendChild(frmWavPack.GetPreset_XMLElement(xmlDoc))
        End Select

        '--- Video ---
        Select Case SelectedVideoCodec
            ' libx264 and libxvid use their _FFCoder element builders rather than
            ' GetPreset_XMLElement.
            Case "libx264" : xmlRoot.AppendChild(frmLibx264.GetPreset_XMLElement_FFCoder(xmlDoc))
            Case "libxvid" : xmlRoot.AppendChild(frmLibxvid.GetPreset_XMLElement_FFCoder(xmlDoc))
            ' This list of built-in video codecs shares one panel, the same way the audio list
            ' above does.
            Case "h261", "h263", "h263p", "mpeg1video", "mpeg2video", "mpeg4", "msmpeg4", "msmpeg4v1", "msmpeg4v2", "rv10", "rv20", "wmv1", "wmv2", "flv" : xmlRoot.AppendChild(frmLibavcVideo.GetPreset_XMLElement(xmlDoc))
            Case "snow" : xmlRoot.AppendChild(frmSnow.GetPreset_XMLElement(xmlDoc))
            Case "ffv1" : xmlRoot.AppendChild(frmFFv1.GetPreset_XMLElement(xmlDoc))
            Case "ffvhuff" : xmlRoot.AppendChild(frmFFvHuff.GetPreset_XMLElement(xmlDoc))
            Case "huffyuv" : xmlRoot.AppendChild(frmHuffYUV.GetPreset_XMLElement(xmlDoc))
            Case "ljpeg", "jpegls" : xmlRoot.AppendChild(frmLJPEG.GetPreset_XMLElement(xmlDoc))
            Case "dnxhd" : xmlRoot.AppendChild(frmDNxHD.GetPreset_XMLElement(xmlDoc))
            Case "dirac" : xmlRoot.AppendChild(frmDirac.GetPreset_XMLElement(xmlDoc))
            Case "dvvideo" : xmlRoot.AppendChild(frmDV.GetPreset_XMLElement(xmlDoc))
            Case "vfw" : xmlRoot.AppendChild(frmVFW.GetPreset_XMLElement(xmlDoc))
            Case "libtheora" : xmlRoot.AppendChild(frmTheora.GetPreset_XMLElement(xmlDoc))
            Case "vp8" : xmlRoot.AppendChild(frmVP8.GetPreset_XMLElement(xmlDoc))
        End Select

        '--- Subtitles Embed ---
        If chkKeepSubs.Checked And chkKeepSubs.Enabled Then
            ' The subtitle section depends on the encoder. FF2TheoraEnc saves the embed panel and
            ' MEnc saves the render panel. With any other encoder nothing is written, even when
            ' the box is checked.
            If VideoEncoder.Name = FF2TheoraEnc.Name Then
                xmlRoot.AppendChild(frmSubEmbed.GetPreset_XMLElement(xmlDoc))
            ElseIf VideoEncoder.Name = MEnc.Name Then
                xmlRoot.AppendChild(frmSubRender.GetPreset_XMLElement(xmlDoc))
            End If
        End If

        '--- Audio Filters ---
        xmlRoot.AppendChild(frmAF.GetPreset_XMLElement(xmlDoc))

        '--- Video Filters ---
        xmlRoot.AppendChild(frmVF.GetPreset_XMLElement(xmlDoc))

        '--- Avisynth Filters ---
        xmlRoot.AppendChild(frmAvisynth.GetPreset_XMLElement(xmlDoc))

        ' If the path cannot be written, only the exception message goes to MsgLog and False is
        ' returned. The document built in memory is discarded.
        Try
            xmlDoc.Save(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Appends every panel's section unconditionally, so one file can restore all panels. Unlike
    ''' the selective save, it also writes frmLibVpx and both subtitle panels.
    ''' </summary>
    Public Function SavePreset_XMLFile_Global(ByVal XMLFile As String) As Boolean

        Dim xmlDoc As New XML.XmlDocument
        Dim xmlDec As XML.XmlDeclaration
        Dim xmlRoot As XML.XmlElement

        '--- Create the declaration
        xmlDec = xmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)
        '--- Add the declaration
        xmlDoc.AppendChild(xmlDec)
        '--- Create the Root 
        xmlRoot = xmlDoc.CreateElement("FFCoder-Preset")
        '--- Add the Root to the document
        xmlDoc.AppendChild(xmlRoot)
        '--- Add Version attribute to Root
        XML_AppendAttribute(xmlDoc, xmlRoot, "Version", "1.1")

        '--- Add Preset Values
        '--- Main Options
        xmlRoot.AppendChild(GetPreset_XMLElement(xmlDoc))

        '--- Muxer ---
        xmlRoot.AppendChild(frmMPEGMuxer.GetPreset_XMLElement(xmlDoc))

        '--- Audio ---
        xmlRoot.AppendChild(frmLibmp3lame.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmLibvorbis.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmLibfaac.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmNeroAAC.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmLibavcAudio.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmAMR.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmPCM.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmWavPack.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmFLAC.GetPreset_XMLElement(xmlDoc))

        '--- Video ---
        xmlRoot.AppendChild(frmLibx264.GetPreset_XMLElement_FFCoder(xmlDoc))
        xmlRoot.AppendChild(frmLibxvid.GetPreset_XMLElement_FFCoder(xmlDoc))
        xmlRoot.AppendChild(frmLibavcVideo.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmSnow.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmFFv1.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmFFvHuff.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmHuffYUV.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmLJPEG.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmDNxHD.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmDirac.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmDV.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmVFW.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmTheora.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmVP8.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmLibVpx.GetPreset_XMLElement(xmlDoc))

        '--- Subtitles Embed ---
        xmlRoot.AppendChild(frmSubEmbed.GetPreset_XMLElement(xmlDoc))
        xmlRoot.AppendChild(frmSubRender.GetPreset_XMLElement(xmlDoc))

        '--- Audio Filters ---
        xmlRoot.AppendChild(frmAF.GetPreset_XMLElement(xmlDoc))
        '--- Video Filters ---
        xmlRoot.AppendChild(frmVF.GetPreset_XMLElement(xmlDoc))
        '--- Avisynth Filters ---
        xmlRoot.AppendChild(frmAvisynth.GetPreset_XMLElement(xmlDoc))

        Try
            xmlDoc.Save(XMLFile)
        Catch ex As Exception
            MsgLog &= ex.Message & vbNewLine
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Returns True for Version "1.0" or "1.1". It returns False for any other version or on any
    ''' exception. A root with no Version attribute makes the indexer return Nothing, and the
    ''' resulting exception is caught, so that case also returns False.
    ''' </summary>
    Public Function LoadPreset_XMLElement(ByVal root As XML.XmlElement) As Boolean

        ' Preset to False so that an unrecognised version falls through both Select blocks and
        ' reports failure.
        LoadPreset_XMLElement = False

        Try

            '--- Load Preset, according to Version ---
            Select Case root.Attributes("Version").Value
                ' Each missing child falls back to the default given in its call. For example, a
                ' preset with no Container element selects mkv and one with no VideoCodec selects
                ' libx264. The encoder is chosen and initialized before the container and codecs
                ' are selected against it.
                Case "1.0", "1.1" '--- v1.0 and v1.1 are the same here

                    '-- Set Encoder
                    SelectEncoder(XML_GetChildValue(root, "Encoder", "auto"))
                    '-- Initialize Encoder
                    InitializeEncoder()

                    select_FileFormat(XML_GetChildValue(root, "Container", "mkv"))
                    select_AudioCodec(XML_GetChildValue(root, "AudioCodec", "aac"))
                    select_VideoCodec(XML_GetChildValue(root, "VideoCodec", "libx264"))


                    XML_LoadOption(root, "Subtitles", chkKeepSubs, False)
                    UseAVS = Boolean.Parse(XML_GetChildValue(root, "UseAvisynth", "false"))
                    TargetSizeEnabled = Boolean.Parse(XML_GetChildValue(root, "TargetSizeEnabled", "false"))
                    ' TargetSize is parsed as Decimal and then rounded to Int32, so "700.6"
                    ' becomes 701. A non-numeric value throws and the method returns False, but
                    ' the settings applied above stay in effect.
                    TargetSize = Convert.ToInt32(Decimal.Parse(XML_GetChildValue(root, "TargetSize", "700")))
                    Thread.Sleep(200)

                    LoadPreset_XMLElement = True

            End Select

            ' Runs only for version 1.0 and overrides what the first block set. In 1.0 files
            ' "Subtitles" is a mode string: "embed" or "render" checks the box, while "disable" or
            ' any other value clears it. Avisynth and target size are reset to their defaults
            ' whatever the file holds, e.g. TargetSize becomes 700.
            Select Case root.Attributes("Version").Value
                Case "1.0"
                    Select Case XML_GetChildValue(root, "Subtitles", "disable")
                        Case "embed", "render"
                            chkKeepSubs.Checked = True
                        Case Else
                            chkKeepSubs.Checked = False
                    End Select

                    UseAVS = False
                    TargetSizeEnabled = False
                    TargetSize = 700
                    Thread.Sleep(200)

                    Return True
            End Select

        Catch ex As Exception
            ' Unlike the save methods, the full exception text, including the stack trace, is
            ' logged after a blank line.
            MsgLog &= vbNewLine
            MsgLog &= ex.ToString & vbNewLine
            Return False
        End Try

    End Function

End Class
