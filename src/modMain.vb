' Holds the application's shared state and helpers: one instance field per external tool, the
' selected encoder roles, the format and codec tables, and the folder paths that createFolders
' fills in from the install location. createFolders must run before the path fields, TempFolder or
' the Avisynth helpers are used, because those fields start as empty strings. Avisynth jobs are
' built by AVS_Headers and AVS_OpenSource, and AVS_WriteScripts then writes the text into the
' job's project folder behind a GScript wrapper. Sessions are saved and loaded through frmMain
' preset methods, with problems collected in MsgLog, and AppExit runs the shutdown sequence before
' ending the process.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Threading
Imports Microsoft.Win32


Public Module modMain

    'GENERIC CONSTANTS
    Public Const STR_MYCOMPUTER_CLSID As String = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
    ''' <summary>
    ''' Fixed en-US culture, whose number format uses '.' as the decimal separator whatever the
    ''' user's locale settings are.
    ''' </summary>
    Public CULTURE_EN_US As New System.Globalization.CultureInfo("en-US")


    'PUBLIC SHARED VARIABLES

    'Various vars
    Public InfoForm As frmInfo

    'Tools
    Public AllEncoders() As String = {"ffmpeg", "mplayer", "mencoder", "ffmpeg2theora", "x264", "xvid_encraw", "lame", "faac", "neroAacEnc", "oggenc2", "avs2avi", "wavpack", "mkvmerge", "mp4box", "flac", "mac", "mpcenc", "ttaenc", "ofr", "ttaenc", "shorten", "speexenc", "wavi", "avs2yuv"}
    ''' <summary>
    ''' Shared wrapper instances, one field per tool. Each is Nothing until assigned, so AppExit,
    ''' which calls MPlay.QuitMPlayer, depends on MPlay having been created first.
    ''' </summary>
    Public FFmpegEncoder As modFFmpeg.FFmpeg
    Public MPlay As modMPlayer.MPlayer
    Public MEnc As modMEncoder.MEncoder
    Public FF2TheoraEnc As modFF2Theora.FFmpeg2Theora
    Public FFIndexTool As modFFIndex.FFIndex
    Public DGIndexTool As modDGIndex.DGIndex
    Public X264Enc As modX264.X264
    Public XvidEnc As modXvidEncRaw.XvidEncRaw
    Public LameEnc As modLAME.LAME
    Public FaacEnc As modFAAC.FAAC
    Public NeroAACEnc As modNeroAAC.NeroAAC
    Public OggEncoder As modOggEnc.OggEnc
    Public Avs2AviEnc As modAVS2AVI.AVS2AVI
    Public WavPackEnc As modWavPack.WavPack
    Public AutoEnc As modAutomatic.Automatic
    Public MKVMergeEnc As modMKVMerge.MKVMerge
    Public MP4BoxEnc As modMP4Box.MP4Box
    Public FLACEnc As modFLAC.FLAC
    Public MPCEnc As modMusePack.MusePack
    Public APEEnc As modAPE.APE
    Public SpeexEnc As modSpeex.Speex
    Public TTAEnc As modTTA.TTA
    Public ShortenEnc As modShorten.Shorten
    Public OFREnc As modOptimFROG.OptimFROG
    Public Avs2YuvEnc As modAvs2Yuv.Avs2Yuv
    Public WaviEnc As modWavi.Wavi
    Public IvfEncoder As modIVFEnc.IVFEnc
    Public VpxEncoder As modVPXEnc.VPXEnc

    Public DefaultSettings As Dictionary(Of String, System.Xml.XmlElement)
    Public NirCMDTool As modNirCMD.NirCMD
    Public ProcManagerTool As modProcManager.ProcManager
    Public MPUI As modMPUI.MPUIPlayer

    ''' <summary>
    ''' Reported by GetSystemInformation; nothing in this module sets it.
    ''' </summary>
    Public AvisynthIsInstalled As Boolean

    ''' <summary>
    ''' These roles are typed as the IEncoder interface, so any wrapper above that implements it can
    ''' fill them.
    ''' </summary>
    Public SelectedEncoder As modClasses.IEncoder
    Public AudioEncoder As modClasses.IEncoder
    Public VideoEncoder As modClasses.IEncoder
    Public Muxer As modClasses.IEncoder

    Public PerfTimer As Stopwatch

    Public Delegate Sub UpdateProgressDelegate()
    Private Delegate Sub frmWaitDelegate(ByVal msg As String)

    ''' <summary>
    ''' waitWindowMessage carries the text to the new UI thread, because that thread is started
    ''' without an argument.
    ''' </summary>
    Private waitWindowMessage As String
    Private waitWindow As frmWait

    ''' <summary>
    ''' Shows frmWait on its own thread so a modal dialog can run while the calling thread keeps
    ''' working. The message is passed through waitWindowMessage rather than as a thread argument.
    ''' </summary>
    Sub WaitWindow_Open(ByVal message As String)
        waitWindowMessage = message
        Dim t As New Threading.Thread(AddressOf ShowWindowThread)
        t.Start()
    End Sub
    ''' <summary>
    ''' Started through a Thread with no Start argument, so message receives Nothing. ShowDialog
    ''' runs a message loop on this thread and blocks it until the form closes.
    ''' </summary>
    Sub ShowWindowThread(ByVal message As String)
        waitWindow = New frmWait
        waitWindow.ShowDialog()
    End Sub
    Sub WaitWindow_Close()
    End Sub

    'SUBS AND FUNCTIONS
    Public Sub SelectMediaInfoDLL()
        ' Swaps the 32-bit and 64-bit MediaInfo.dll copies to match the current process;
        ' IntPtr.Size is 8 only in a 64-bit process. Example on 64-bit with MediaInfo64.dll
        ' present: the current MediaInfo.dll is saved as MediaInfo32.dll, the 64-bit copy replaces
        ' it, and MediaInfo64.dll is deleted. Only the 32-bit backup then remains, so a later
        ' 64-bit start finds nothing to swap.
        Dim path_mediainfo_x86 As String
        path_mediainfo_x86 = Path.Combine(My.Application.Info.DirectoryPath, "MediaInfo.dll")
        Dim file_backup_x86, file_backup_x64 As String
        file_backup_x86 = Path.Combine(My.Application.Info.DirectoryPath, "MediaInfo32.dll")
        file_backup_x64 = Path.Combine(My.Application.Info.DirectoryPath, "MediaInfo64.dll")
        Dim os_x64, x64_dll_backup As Boolean
        Dim osVersion As Integer = System.Environment.OSVersion.Version.Major
        os_x64 = False
        x64_dll_backup = False

        'Check the type of OS
        If IntPtr.Size = 8 Then
            os_x64 = True
        End If

        'Check for installed dll files
        If My.Computer.FileSystem.FileExists(file_backup_x86) Or My.Computer.FileSystem.FileExists(file_backup_x64) Then
            x64_dll_backup = True
        End If

        ' The outer check only shows that some backup exists. The inner checks pick the backup
        ' that matches the process, so a 64-bit run with only MediaInfo32.dll present leaves the
        ' files unchanged.
        If x64_dll_backup Then
            If os_x64 Then
                If My.Computer.FileSystem.FileExists(file_backup_x64) Then
                    ' The active DLL is copied aside before it is overwritten, and the source
                    ' backup is deleted last, so no copy is lost partway.
                    My.Computer.FileSystem.CopyFile(path_mediainfo_x86, file_backup_x86, True)
                    My.Computer.FileSystem.CopyFile(file_backup_x64, path_mediainfo_x86, True)
                    My.Computer.FileSystem.DeleteFile(file_backup_x64)
                End If
            Else
                If My.Computer.FileSystem.FileExists(file_backup_x86) Then
                    My.Computer.FileSystem.CopyFile(path_mediainfo_x86, file_backup_x64, True)
                    My.Computer.FileSystem.CopyFile(file_backup_x86, path_mediainfo_x86, True)
                    My.Computer.FileSystem.DeleteFile(file_backup_x86)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns a 9-digit stamp of 12-hour hours, minutes, seconds and milliseconds; for example
    ''' 14:05:09.123 gives "020509123". The 10 ms sleep makes back-to-back calls on one thread
    ''' return different values, although the values recur every 12 hours.
    ''' </summary>
    Public Function GenerateUID() As String
        Threading.Thread.Sleep(10)
        Return (Now.ToString("hhmmssfff"))
    End Function

    'CREATE FOLDERS
    Public folder_app_config As String = "", file_config_xml As String = "", file_last_session_xml As String = "", file_avs_scripts_default As String = "", file_avisynth_xml As String = ""
    Public folder_app As String = "", folder_temp As String = "", folder_temp_default As String = "", folder_bin As String = ""
    Public folder_plugins As String = "", folder_matrices As String = "", folder_presets As String = "", folder_presets_global As String = "", folder_presets_codec As String = "", folder_presets_codec_libxvid As String = "", folder_presets_codec_libx264 As String = "", folder_presets_codec_libavcodec As String = "", folder_presets_codec_libvpx As String = "", folder_presets_codec_vfw As String = ""

    Public Sub createFolders()

        folder_app = My.Application.Info.DirectoryPath

        If My.Application.Info.DirectoryPath.Contains(My.Computer.FileSystem.SpecialDirectories.ProgramFiles) Then
            folder_app_config = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
            folder_app_config = folder_app_config.Replace(My.Application.Info.Version.ToString, "1.1.0.0")
        Else
            folder_app_config = folder_app
        End If

        folder_temp_default = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "ffcoder_temp")
        folder_temp = folder_temp_default
        ' Assigning through the property creates the folder if needed and writes the path into
        ' frmOptions.txtTempFolder, so the options form is touched here.
        TempFolder = folder_temp
        folder_bin = Path.Combine(My.Application.Info.DirectoryPath, "bin")

        folder_plugins = Path.Combine(My.Application.Info.DirectoryPath, "plugins")
        folder_matrices = Path.Combine(My.Application.Info.DirectoryPath, "matrices")
        folder_presets = Path.Combine(folder_app_config, "Presets")

        folder_presets_codec = Path.Combine(folder_presets, "codec")
        folder_presets_global = Path.Combine(folder_presets, "global")

        folder_presets_codec_libxvid = Path.Combine(folder_presets_codec, "libxvid")
        folder_presets_codec_libx264 = Path.Combine(folder_presets_codec, "libx264")
        folder_presets_codec_libavcodec = Path.Combine(folder_presets_codec, "libavcodec")
        folder_presets_codec_libvpx = Path.Combine(folder_presets_codec, "libvpx")
        folder_presets_codec_vfw = Path.Combine(folder_presets_codec, "vfw")

        file_config_xml = Path.Combine(folder_app_config, "Config.xml")
        file_last_session_xml = Path.Combine(folder_app_config, "LastSession.xml")
        file_avisynth_xml = Path.Combine(folder_app_config, "Avisynth.xml")
        file_avs_scripts_default = Path.Combine(folder_app, "DefaultScripts.xml")

        'Copy the Avisynth xml file to the new application settings folder
        If My.Application.Info.DirectoryPath.Contains(My.Computer.FileSystem.SpecialDirectories.ProgramFiles) Then
            If Not My.Computer.FileSystem.FileExists(file_avisynth_xml) Then
                Dim CurrentAvisynthXml As String = Path.Combine(folder_app, Path.GetFileName(file_avisynth_xml))
                My.Computer.FileSystem.CopyFile(CurrentAvisynthXml, file_avisynth_xml)
            End If
        End If

        'Create all directories
        createDirectory(folder_app_config)
        createDirectory(folder_temp)
        createDirectory(folder_bin)

        createDirectory(folder_presets)
        createDirectory(folder_presets_global)
        createDirectory(folder_presets_codec)

        createDirectory(folder_presets_codec_libavcodec)
        createDirectory(folder_presets_codec_libx264)
        createDirectory(folder_presets_codec_libxvid)
        createDirectory(folder_presets_codec_libvpx)
        createDirectory(folder_presets_codec_vfw)
    End Sub

    Public Sub SaveSession()
        ' MsgLog is cleared first so the log window shows only text produced during this save. The
        ' window opens only when non-blank text remains.
        MsgLog = ""
        'Save last session
        If Not frmMain.SavePreset_XMLFile_Global(file_last_session_xml) Then
            MsgLog &= "Current session was not saved correctly!" & vbNewLine & MsgLog
        End If

        If Not MsgLog.Trim = "" Then
            frmStatusLog.ShowLog(MsgLog)
        End If
    End Sub

    Public Sub LoadSession()
        ' With no session file, loading is skipped silently and MsgLog keeps its previous
        ' contents.
        If Not My.Computer.FileSystem.FileExists(file_last_session_xml) Then Exit Sub
        MsgLog = ""
        'Load last session
        If Not frmMain.LoadPreset_XMLFile_Global(file_last_session_xml) Then
            MsgLog &= "Last session was not loaded correctly!" & vbNewLine & "Use the 'Restore Defaults' button on the main window." & vbNewLine & MsgLog
        End If

        If Not MsgLog.Trim = "" Then
            frmStatusLog.ShowLog(MsgLog)
        End If
    End Sub

    ''' <summary>
    ''' Reading returns folder_temp. Writing tries to create the folder, swallows any error, and
    ''' falls back to folder_temp_default if the folder still doesn't exist; a path on a missing
    ''' drive, for example, leaves the default in place. Either way, the chosen folder is mirrored
    ''' into the options text box.
    ''' </summary>
    Public Property TempFolder As String
        Get
            Return folder_temp
        End Get
        Set(ByVal value As String)
            Try
                If Not My.Computer.FileSystem.DirectoryExists(value) Then
                    My.Computer.FileSystem.CreateDirectory(value)
                End If
            Catch ex As Exception

            End Try

            If My.Computer.FileSystem.DirectoryExists(value) Then
                folder_temp = value
            Else
                folder_temp = folder_temp_default
            End If
            frmOptions.txtTempFolder.Text = folder_temp
        End Set
    End Property


    'APPLICATION EXIT
    Public Sub AppExit()
        'Save the last session
        SaveSession()

        'Save the list of scripts
        frmAvisynth.SaveMasterList()

        'Save global settings
        frmOptions.SaveConfigFile()

        'Quit MPlayer
        MPlay.QuitMPlayer()

        'Delete the temp folder
        If frmOptions.DeleteTempFolderOnExit Then
            DeleteWorkingDirectory()
        End If

        'Delete all created index files
        If frmOptions.chkDeleteFFIndexFiles.Checked Then
            ' Recorded index files are deleted only if they still exist, and ListOfIndexFiles must
            ' have been created for the loop to run. The End statement that follows stops the
            ' process at once, so no further code or form-closing handlers run after it.
            For Each f As String In ListOfIndexFiles
                If My.Computer.FileSystem.FileExists(f) Then
                    My.Computer.FileSystem.DeleteFile(f)
                End If
            Next
        End If

        'Close the application
        End
    End Sub

    ''' <summary>
    ''' Empties TempFolder in three passes: subdirectories, then top-level files, then the folder
    ''' itself. Each pass has its own Try, so an error such as a locked file stops the rest of that
    ''' pass while the later passes still run. When it succeeds, the temp folder no longer exists.
    ''' </summary>
    Public Sub DeleteWorkingDirectory()
        Try
            For Each _Directory As String In My.Computer.FileSystem.GetDirectories(TempFolder, FileIO.SearchOption.SearchTopLevelOnly, New String() {})
                My.Computer.FileSystem.DeleteDirectory(_Directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Next
        Catch ex As Exception

        End Try
        Try
            For Each _File As String In My.Computer.FileSystem.GetFiles(TempFolder, FileIO.SearchOption.SearchTopLevelOnly, New String() {})
                My.Computer.FileSystem.DeleteFile(_File)
            Next
        Catch ex As Exception

        End Try
        Try
            If My.Computer.FileSystem.DirectoryExists(TempFolder) Then
                My.Computer.FileSystem.DeleteDirectory(TempFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the common script header: plugin loads from folder_plugins, a global plugins path and
    ''' two helper functions. Banner comments are padded with '=' to 80 characters; "#Import plugins
    ''' and scripts " is 28 characters, so 52 '=' follow it.
    ''' </summary>
    Public Function AVS_Headers() As String
        Dim script As New StringBuilder

        script.AppendLine("#Import plugins and scripts ".PadRight(80, "="))
        script.AppendLine()
        script.AppendLine("LoadPlugin(""" & Path.Combine(folder_plugins, "DGDecode.dll") & """)")
        script.AppendLine("LoadCPlugin(""" & Path.Combine(folder_plugins, "yadif.dll") & """)")
        script.AppendLine("LoadPlugin(""" & Path.Combine(folder_plugins, "AutoCrop.dll") & """)")
        script.AppendLine("LoadPlugin(""" & Path.Combine(folder_plugins, "BassAudio.dll") & """)")
        script.AppendLine("LoadPlugin(""" & Path.Combine(folder_plugins, "ffms2.dll") & """)")
        script.AppendLine("Import(""" & Path.Combine(folder_plugins, "ffms2.avsi") & """)")
        script.AppendLine("LoadPlugin(""" & Path.Combine(folder_plugins, "avss.dll") & """)")
        script.AppendLine("Import(""" & Path.Combine(folder_plugins, "ZoomBox.avsi") & """)")
        script.AppendLine()
        script.AppendLine("#Define project variables and functions ".PadRight(80, "="))
        script.AppendLine()
        ' The trailing backslash lets scripts append a file name directly to plugins.
        script.AppendLine("global plugins = """ & folder_plugins & "\""")
        script.AppendLine()
        ' AutoYV12 and AutoRGB32 convert only when the clip isn't already in that format, so a
        ' clip that already matches is returned unchanged.
        script.AppendLine("function AutoYV12(clip c)")
        script.AppendLine("{")
        script.AppendLine("    c = (c.IsYV12 == false) ? c.ConvertToYV12() : c")
        script.AppendLine("    return c")
        script.AppendLine("}")
        script.AppendLine()
        script.AppendLine("function AutoRGB32(clip c)")
        script.AppendLine("{")
        script.AppendLine("    c = (c.IsRGB32 == false) ? c.ConvertToRGB32() : c")
        script.AppendLine("    return c")
        script.AppendLine("}")
        script.AppendLine()

        Return script.ToString
    End Function

    ''' <summary>
    ''' Reads media information for the path and passes the result to the MediaFile overload.
    ''' </summary>
    Public Function AVS_OpenSource(ByVal sourceFile As String) As String
        Dim script As New StringBuilder
        Dim sourceMediaFile As New modMediaInfo.MediaFile(sourceFile, True)

        Return AVS_OpenSource(sourceMediaFile)
    End Function

    ''' <summary>
    ''' Emits Avisynth variable assignments that describe the source, followed by the generic source
    ''' filter text from resources. Only the first video stream supplies frame rate and interlacing;
    ''' with no video, the values default to 25 fps and not interlaced. Booleans are written with
    ''' .NET ToString, giving True or False.
    ''' </summary>
    Public Function AVS_OpenSource(ByVal sourceFile As modMediaInfo.MediaFile) As String
        Dim script As New StringBuilder

        With sourceFile

            'Define Avisynth-specific variables for use in scripts
            script.AppendLine("sourceFile = """ & .FullPath & """")
            ' The extension loses its dot, so ".mkv" becomes "mkv"; Replace removes every dot in
            ' it.
            script.AppendLine("sourceExt = """ & .Extension.Replace(".", "") & """")
            If .Video.Count > 0 Then
                script.AppendLine("sourceFPS = " & .Video(0).FrameRate.ToString)
                script.AppendLine("sourceIsInterlaced = " & .Video(0).IsInterlaced.ToString)
            Else
                script.AppendLine("sourceFPS = 25")
                script.AppendLine("sourceIsInterlaced = False")
            End If

            ' Example: one audio and no video streams gives sourceHasOnlyAudio = True and
            ' sourceHasOnlyVideo = False, while a file with both gives False for each.
            script.AppendLine("sourceHasOnlyAudio = " & (.Audio.Count > 0 And .Video.Count = 0).ToString)
            script.AppendLine("sourceHasOnlyVideo = " & (.Audio.Count = 0 And .Video.Count > 0).ToString)
            script.AppendLine("sourceAudioTracks = " & .Audio.Count.ToString)
            script.AppendLine("sourceVideoTracks = " & .Video.Count.ToString)
            'Open source file
            script.AppendLine(My.Resources.AVS_GenericSourceFilter)
        End With

        script.AppendLine()

        Return script.ToString

    End Function

    ''' <summary>
    ''' The source script keeps the job name as it is, while the output variant adds "_output", so
    ''' both pairs of files can sit together in one project folder.
    ''' </summary>
    Public Function AVS_WriteScripts_Source(ByRef refJob As Job, ByVal script As String) As String
        Return AVS_WriteScripts(refJob, script, "")
    End Function

    Public Function AVS_WriteScripts_Output(ByRef refJob As Job, ByVal script As String) As String
        Return AVS_WriteScripts(refJob, script, "_output")
    End Function

    ''' <summary>
    ''' Writes the user script to JobName+suffix.avsi and a small wrapper to JobName+suffix.avs in
    ''' the job's project folder, then returns the .avs path. For example, JobName "job1" with
    ''' suffix "_output" gives job1_output.avs and job1_output.avsi. The wrapper loads GScript and
    ''' imports the .avsi by file name only inside try/catch, so a script error yields a YV12
    ''' MessageClip with the error text.
    ''' </summary>
    Public Function AVS_WriteScripts(ByRef refJob As Job, ByVal script As String, ByVal suffix As String) As String
        Dim avisynthFileContent As New StringBuilder
        Dim avisynthFile, gscriptFile As String

        avisynthFile = Path.Combine(refJob.ProjectFolder, refJob.JobName & suffix & ".avs")
        gscriptFile = Path.ChangeExtension(avisynthFile, ".avsi")

        ' Encoding.Default writes the script in the system ANSI code page.
        My.Computer.FileSystem.WriteAllText(gscriptFile, script, False, Encoding.Default)

        Dim gscript As String = ""
        gscript &= "LoadPlugin(""" & Path.Combine(folder_plugins, "GScript.dll") & """)" & vbNewLine
        gscript &= "try {" & vbNewLine
        gscript &= "    c = GImport(""" & Path.GetFileName(gscriptFile) & """)" & vbNewLine
        gscript &= "    Return c" & vbNewLine
        gscript &= "}" & vbNewLine
        gscript &= "catch(err_msg) {" & vbNewLine
        gscript &= "    Return MessageClip(err_msg).ConvertToYV12()" & vbNewLine
        gscript &= "}" & vbNewLine

        ' Both files are overwritten on each call, since the append argument is False.
        My.Computer.FileSystem.WriteAllText(avisynthFile, gscript.ToString, False, Encoding.ASCII)

        Return avisynthFile

    End Function

    ''' <summary>
    ''' Family names are compared exactly, so the match is case-sensitive. The font collection is
    ''' disposed whether the loop returns early or runs to the end.
    ''' </summary>
    Public Function IsFontInstalled(ByVal FontName As String) As Boolean
        Using installedFonts As New System.Drawing.Text.InstalledFontCollection
            Dim fontFamilies As System.Drawing.FontFamily() = installedFonts.Families
            Dim font As System.Drawing.FontFamily

            For Each font In fontFamilies
                If font.Name = FontName Then
                    Return True
                End If
            Next
        End Using

        Return False
    End Function

    ''' <summary>
    ''' Treats the source as an error result only when all of these hold: the first video stream is
    ''' raw video in bgra pixel format and the duration is exactly 10000 ms. AndAlso stops at the
    ''' first false test, so Video(0) is read only when a video stream exists.
    ''' </summary>
    Public Function AvsScriptHasErrors(ByVal sourceMediaFile As modMediaInfo.MediaFile) As Boolean
        If sourceMediaFile.Video.Count > 0 AndAlso sourceMediaFile.Video(0).CodecID = "rawvideo" AndAlso sourceMediaFile.Video(0).PixelFormat = "bgra" AndAlso sourceMediaFile.General.DurationMillis = 10000 Then
            Return True
        End If

        Return False
    End Function

    Sub SendMailOneAttachment(ByVal From As String, ByVal sendTo As String, ByVal Subject As String, ByVal Body As String, Optional ByVal AttachmentFile As String = "", Optional ByVal CC As String = "", Optional ByVal BCC As String = "")
    End Sub

    ''' <summary>
    ''' Wraps Body in a minimal HTML page with the style resource inlined in the head. Body is
    ''' inserted as it is, so it may carry its own markup.
    ''' </summary>
    Function makeHTMLPage(ByVal Body As String) As String
        Dim text As New StringBuilder
        Dim Style As String = My.Resources.style
        text.Append("<HTML><HEAD><STYLE Type='text/css'>")
        text.Append(Style)
        text.Append("</STYLE></HEAD>")
        text.Append("<BODY>" & Body & "</BODY></HTML>")
        Return text.ToString
    End Function

    ''' <summary>
    ''' Walks the control tree recursively. Text boxes, combo boxes, list boxes and numeric up-downs
    ''' get a font one unit larger in the same family and style, so 8.25 becomes 9.25. Other
    ''' controls with children are searched further, but the children of enlarged controls are not
    ''' visited.
    ''' </summary>
    Public Sub setFonts_EnlargeInputFields(ByVal parent As Control)
        For Each ctlCurrent As Control In parent.Controls
            If TypeOf ctlCurrent Is TextBox Or TypeOf ctlCurrent Is ComboBox Or TypeOf ctlCurrent Is ListBox Or TypeOf ctlCurrent Is NumericUpDown Then
                ctlCurrent.Font = New Font(ctlCurrent.Font.FontFamily, ctlCurrent.Font.Size + 1, ctlCurrent.Font.Style)
            ElseIf ctlCurrent.HasChildren Then
                'A container control like a GroupBox
                setFonts_EnlargeInputFields(ctlCurrent)
            End If
        Next ctlCurrent
    End Sub

    ''' <summary>
    ''' Maps a gain to a volume where 256 means unchanged. Negative gains scale linearly toward
    ''' zero: -50 gives (200-50)/200*256 = 192, -200 gives 0, and anything below -200 gives a
    ''' negative value. Positive gains add 256*9/60, about 38.4, per unit, so 6 gives 25.6*9+256 =
    ''' 486.4. Rounding happens when the Decimal is stored in the Integer gVolume, so 486.4 becomes
    ''' 486 and Math.Floor leaves it unchanged.
    ''' </summary>
    Public Function getVolumeLevel(ByVal Gain As Decimal) As Integer
        Dim gVolume As Integer = 256
        If Gain < 0 Then
            Gain = Gain * -1
            Dim t1 As Decimal = (((2 * 100) - Gain) / (2 * 100))
            gVolume = t1 * 256
        Else
            Dim t1 As Decimal = Gain / 60
            t1 = t1 * 256
            Dim t2 As Decimal = t1 * 9
            gVolume = t2 + 256
        End If

        Return Math.Floor(gVolume)
    End Function

    ''' <summary>
    ''' Carried in a menu item's Tag: the folder or preset file the item stands for, plus the click
    ''' handler passed down to every generated file item.
    ''' </summary>
    Public Class PresetMenuItem
        Sub New(ByVal item_path As String, ByRef click_handler As EventHandler)
            Path = item_path
            ClickHandler = click_handler
        End Sub
        Public Path As String
        Public ClickHandler As EventHandler
    End Class

    ''' <summary>
    ''' Rebuilds a preset menu each time it opens, so the folder contents are read fresh.
    ''' </summary>
    Public Sub PresetMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As String
        Dim menu As ToolStripMenuItem = sender
        Dim data As PresetMenuItem = menu.Tag
        Dim newItem As ToolStripMenuItem
        Dim itemCount As Integer

        menu.DropDownItems.Clear()
        itemCount = 1

        ' A subfolder appears only if it holds at least one file somewhere below it. Each gets
        ' this same handler and a blank placeholder child so the submenu arrow shows; Clear
        ' replaces the placeholder when that submenu opens.
        For Each preset_folder As String In My.Computer.FileSystem.GetDirectories(data.Path)
            'If no files exist then don't list folder
            If My.Computer.FileSystem.GetFiles(preset_folder, FileIO.SearchOption.SearchAllSubDirectories, New String() {}).Count > 0 Then
                newItem = New ToolStripMenuItem()
                newItem.Text = Path.GetFileNameWithoutExtension(preset_folder)
                newItem.Tag = New PresetMenuItem(preset_folder, data.ClickHandler)
                menu.DropDownItems.Add(newItem)
                AddHandler newItem.DropDownOpening, AddressOf PresetMenuItem_DropDownOpening

                'Add sub item so folder displays - will be overwritten on Drop down opening
                itemCount += 1
                newItem.DropDownItems.Add(New ToolStripMenuItem())

                'Limited functionality to display no more than 30
                If itemCount Mod 30 = 0 Then
                    ' itemCount starts at 1 and counts every entry, so the 29th entry brings it to
                    ' 30. A separator and a "More" item follow, and later entries go into More, 30
                    ' per level. The file loop below shares this count.
                    menu.DropDownItems.Add(New ToolStripSeparator())
                    newItem = New ToolStripMenuItem()
                    newItem.Text = "More"
                    menu.DropDownItems.Add(newItem)
                    menu = newItem
                End If
            End If
        Next

        ' Only files whose extension is exactly ".xml" become items, so ".XML" is skipped. Each
        ' item gets the handler from data and its own PresetMenuItem in Tag, which lets the
        ' handler find the file path.
        For Each item In My.Computer.FileSystem.GetFiles(data.Path)
            If Path.GetExtension(item) = ".xml" Then
                newItem = New ToolStripMenuItem
                newItem.Text = Path.GetFileNameWithoutExtension(item)
                newItem.Tag = New PresetMenuItem(item, data.ClickHandler)
                menu.DropDownItems.Add(newItem)
                AddHandler newItem.Click, data.ClickHandler
                itemCount += 1

                'Limited functionality to display no more than 30
                If itemCount Mod 30 = 0 Then
                    menu.DropDownItems.Add(New ToolStripSeparator())
                    newItem = New ToolStripMenuItem()
                    newItem.Text = "More"
                    menu.DropDownItems.Add(newItem)
                    menu = newItem
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects a plain-text report: app version, Windows name derived from the major and minor
    ''' version numbers, process bitness, the first CPU from the registry, and install checks. For
    ''' example, version 6.1 gives Windows 7 and 5.1 gives Windows XP.
    ''' </summary>
    Function GetSystemInformation() As String
        Dim SysInfo As String = ""
        SysInfo &= "AppVersion      : " & My.Application.Info.Version.ToString & vbNewLine
        SysInfo &= "WindowsVersion  :" & System.Environment.OSVersion.ToString & vbNewLine

        Select Case System.Environment.OSVersion.Version.Major
            Case 4
                SysInfo &= "WindowsVersion  : Windows NT 4.0" & vbNewLine
            Case 5
                Select Case System.Environment.OSVersion.Version.Minor
                    Case 0
                        SysInfo &= "WindowsVersion  : Windows 2000" & vbNewLine
                    Case 1
                        SysInfo &= "WindowsVersion  : Windows XP" & vbNewLine
                    Case 2
                        SysInfo &= "WindowsVersion  : Windows 2003" & vbNewLine
                    Case Else
                        SysInfo &= "WindowsVersion  : Windows NT/XP/2003" & vbNewLine
                End Select
            Case 6
                Select Case System.Environment.OSVersion.Version.Minor
                    Case 0
                        SysInfo &= "WindowsVersion  : Windows Vista/Windows Server 2008" & vbNewLine
                    Case 1
                        SysInfo &= "WindowsVersion  : Windows 7" & vbNewLine
                    Case Else
                        SysInfo &= "WindowsVersion  : Win7/Vista/Windows Server 2008" & vbNewLine
                End Select
            Case Else
                SysInfo &= "WindowsVersion  : Unknown" & vbNewLine
        End Select

        'Is it 32-bit or 64-bit?
        SysInfo &= "OS-Type         : "
        ' IntPtr.Size is 8 only in a 64-bit process, so this reports the bitness of the process.
        If IntPtr.Size = 8 Then
            SysInfo &= "64-bit" & vbNewLine
        Else
            SysInfo &= "32-bit" & vbNewLine
        End If

        'the local machine will do for us
        Dim registryA As RegistryKey = Registry.LocalMachine
        ' Opens HKLM\HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0 one level at a time. Each
        ' result is used directly, so every key on the path must exist. The keys are closed
        ' innermost first.
        Dim subregistryA As RegistryKey = registryA.OpenSubKey("HARDWARE")
        Dim subregistryB As RegistryKey = subregistryA.OpenSubKey("DESCRIPTION")
        Dim subregistryC As RegistryKey = subregistryB.OpenSubKey("SYSTEM")
        Dim subregistryD As RegistryKey = subregistryC.OpenSubKey("CentralProcessor")
        Dim subregistryE As RegistryKey = subregistryD.OpenSubKey("0")
        Console.WriteLine(subregistryE.GetValue("VendorIdentifier"))
        Console.WriteLine(subregistryE.GetValue("ProcessorNameString"))
        Console.WriteLine(subregistryE.GetValue("Identifier"))
        Console.WriteLine(subregistryE.GetValue("~Mhz") & "MHz")
        ' The CPU name and ~Mhz values are also echoed to the console above; calling ToString on
        ' either requires the value to be present.
        SysInfo &= "CPU             : " & subregistryE.GetValue("ProcessorNameString").ToString & " (" & subregistryE.GetValue("~Mhz").ToString & "MHz)" & vbNewLine
        subregistryE.Close()
        subregistryD.Close()
        subregistryC.Close()
        subregistryB.Close()
        subregistryA.Close()

        SysInfo &= "Avisynth        : " & AvisynthIsInstalled.ToString & vbNewLine
        SysInfo &= "FFDShow         : " & frmMain.CheckIfFFShowIsInstalled.ToString & vbNewLine
        SysInfo &= "Haali           : " & frmMain.CheckIfHaaliIsInstalled.ToString & vbNewLine

        Return SysInfo
    End Function

    ''' <summary>
    ''' MsgLog collects messages for frmStatusLog; SaveSession and LoadSession clear it before each
    ''' run.
    ''' </summary>
    Public MsgLog As String
    Public SelectedStream As modMediaInfo.MediaInfo_Stream
    Public JobList As List(Of Job)
    Public BatchEncodingIsInProgress As Boolean
    Public DirectoryWatchMode As Boolean
    Public ShowInfoFile As modMediaInfo.MediaFile

    ''' <summary>
    ''' These selections start as empty strings rather than Nothing, so string methods can be called
    ''' on them before anything is selected.
    ''' </summary>
    Public SelectedFileFormat As String = ""
    Public SelectedVideoCodec As String = ""
    Public SelectedAudioCodec As String = ""
    Public SelectedSubtitles As String = ""

    ''' <summary>
    ''' Pairs an internal codec name with its display text. ToString returns the display text, so
    ''' list controls show it directly.
    ''' </summary>
    Public Class Codec

        Sub New(ByVal CodecName As String, ByVal DisplayName As String)
            Me.CodecName = CodecName
            Me.DisplayName = DisplayName
        End Sub

        Public CodecName As String = ""
        Public DisplayName As String = ""

        Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    ''' <summary>
    ''' Describes an output format by internal name, container, display text and extension. The
    ''' supported codec lists start empty for the caller to fill, and ToString gives the display
    ''' text.
    ''' </summary>
    Public Class FileFormat
        Sub New(ByVal FormatName As String, ByVal ContainerName As String, ByVal DisplayName As String, ByVal Extension As String)
            Me.FormatName = FormatName
            Me.DisplayName = DisplayName
            Me.ContainerName = ContainerName
            Me.Extension = Extension
            SupportedAudioCodecs = New List(Of String)
            SupportedVideoCodecs = New List(Of String)
        End Sub
        Public FormatName As String = ""
        Public DisplayName As String = ""
        Public ContainerName As String = ""
        Public Extension As String = ""

        Public SupportedAudioCodecs As List(Of String)
        Public SupportedVideoCodecs As List(Of String)

        Overrides Function ToString() As String
            Return DisplayName
        End Function

    End Class


    ''' <summary>
    ''' Lookup tables keyed by string; they are Nothing until assigned.
    ''' </summary>
    Public FileFormats As Dictionary(Of String, FileFormat)
    Public AudioCodecs As Dictionary(Of String, Codec)
    Public VideoCodecs As Dictionary(Of String, Codec)
    Public LanguageCodes As Dictionary(Of String, String)
    Public FFmpegPixelFormats As List(Of String)
    Public MEncoderPixelFormats As List(Of String)

    Public Class TranscodingInfo


        ''' <summary>
        ''' Exact, case-sensitive match against a fixed list of format names: "mp3" or "flac" return
        ''' True, while "MP3" or "mkv" return False.
        ''' </summary>
        Public Shared Function isAudioOnlyFormat(ByVal Format As String) As Boolean
            Select Case Format
                Case "ac3", "aiff", "au", "pcm", "wav", "voc", "rtp", "amr", "flac", "m4a", "adts", "mp3", "mp2", "mmf", "oga", "wma", "rawaudio"
                    Return True
                Case Else
                    Return False
            End Select
        End Function
    End Class

    ''' <summary>
    ''' No backing field: the value lives in frmMain's folder dialog, so reading it returns whatever
    ''' that dialog last held.
    ''' </summary>
    Public Property OutputFolder As String
        Get
            Return frmMain.dlgOutputFolder.SelectedPath
        End Get
        Set(ByVal value As String)
            frmMain.dlgOutputFolder.SelectedPath = value
        End Set
    End Property
    ''' <summary>
    ''' Stored in frmMain's font dialog. Setting it applies the font to every form in AllForms and
    ''' to each form's top-level menu strips, which don't take their font from the form. Other
    ''' controls pick up the font through their form unless they set their own.
    ''' </summary>
    Public Property GUIFont As Font
        Get
            Return frmMain.dlgGUIFont.Font
        End Get
        Set(ByVal value As Font)
            frmMain.dlgGUIFont.Font = value

            For Each frm As Form In AllForms
                frm.Font = value
                For Each ctl As Control In frm.Controls
                    If TypeOf ctl Is MenuStrip Then
                        ctl.Font = value
                    ElseIf TypeOf ctl Is ContextMenuStrip Then
                        ctl.Font = value
                    End If
                Next
            Next
        End Set
    End Property

    ''' <summary>
    ''' Index file paths that AppExit deletes when the delete option is checked.
    ''' </summary>
    Public ListOfIndexFiles As ArrayList

    ''' <summary>
    ''' Forms that GUIFont updates; a form missing from this list keeps its old font.
    ''' </summary>
    Public AllForms As List(Of Form)
End Module
