Imports FFCoder

''' <summary>
''' Runs the program's own start-up (frmMain.tmrLoad_Tick without its windows) once for all tests:
''' folders, preferences, encoders and presets, as the program does before its window shows.
''' </summary>
Public Module Program
    Private started As Boolean = False

    Public ReadOnly Property Main As frmMain
        Get
            Return Global.FFCoder.My.MyProject.Forms.frmMain
        End Get
    End Property

    Public Sub Start()
        If started Then Exit Sub
        started = True
        Main.Initialize()
        Global.FFCoder.My.MyProject.Forms.frmOptions.LoadConfigFile()
        Main.InitializeEncoder()
        Main.InitializeAllPresets()
    End Sub

    ''' <summary>Makes a short clip with the Debian ffmpeg, once per name.</summary>
    Public Function Clip(ByVal name As String, Optional ByVal args As String = "-f lavfi -i testsrc=duration=3:size=320x240:rate=25 -f lavfi -i sine=duration=3 -shortest") As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "ffcoder-tests", name)
        If System.IO.File.Exists(file) Then Return file
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Dim p = Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y " & args & " """ & file & """") With {.UseShellExecute = False})
        p.WaitForExit()
        Return file
    End Function
End Module
