' Launches a front-end player with one quoted file. Before each launch it rewrites the Params line
' of the first MPUI.ini found under the tool folder so that the line names a video output matching
' the major OS version.
Imports System.Text
Imports System.IO
Imports FFCoder.modMain
Imports FFCoder.modClasses
Imports System
Public Module modMPUI
    Class MPUIPlayer : Inherits CommandLineTool

        Public Sub New()
            MyBase.New("mpui", "mpui.exe")
        End Sub
        Public Sub Play(ByVal theFile As String)
            Me.SetVideoOutputModule()
            Me.Execute("""" & theFile & """", False, False)
        End Sub

        Public Sub SetVideoOutputModule()
            ' Installs under Program Files are left untouched.
            If My.Application.Info.DirectoryPath.Contains(My.Computer.FileSystem.SpecialDirectories.ProgramFiles) Then Exit Sub
            If My.Computer.FileSystem.GetFiles(Me.ParentFolder, FileIO.SearchOption.SearchAllSubDirectories, "MPUI.ini").Count > 0 Then
                Dim ini_file As String = My.Computer.FileSystem.GetFiles(Me.ParentFolder, FileIO.SearchOption.SearchAllSubDirectories, "MPUI.ini")(0)
                Dim ini_text As String = My.Computer.FileSystem.ReadAllText(ini_file)
                Dim new_ini_text As String = ""
                Dim changed As Boolean = False
                Dim video_output_module As String = ""
                Select Case System.Environment.OSVersion.Version.Major
                    Case 5 ' XP
                        video_output_module = "-vo directx:noaccel"
                    Case 6 ' Vista/W7
                        video_output_module = "-vo direct3d"
                End Select
                ' Any line that contains "params" in any case but lacks the chosen option is
                ' replaced whole by "Params=" plus that option. On other OS versions the option is
                ' empty, every line already contains it, and nothing changes. The file is written
                ' only if a line changed.
                For Each line As String In Split(ini_text, vbCrLf)
                	If line.ToLower.Contains("params") AndAlso Not line.Contains(video_output_module) Then
                		line = "Params=" & video_output_module
                		changed = True
                	End If
                	new_ini_text += line & vbCrLf
                Next
                If changed Then My.Computer.FileSystem.WriteAllText(ini_file, new_ini_text, False, System.Text.Encoding.ASCII)
            End If
        End Sub
    End Class
End Module
