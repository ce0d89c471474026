' Launches an external player on a media file. AviSynth scripts are first wrapped in a temporary
' loader, so a script that fails to load plays its error message as a clip instead of failing
' inside the player.
Imports System.IO

Public Module modRulesPlayer
    ' ///////////////////////////////////////////////////////////////////////
    Public Class RulesPlayer
        Inherits CommandLineTool

        ' ///////////////////////////////////////////////////////////////////////
        Public Sub New()
            MyBase.New("player", "player.exe")
        End Sub

        ' ///////////////////////////////////////////////////////////////////////
        Public Sub Play(ByVal theFile As String)
            Dim theFile_Loader As String = theFile
            ' The extension test is case-insensitive, so "Clip.AVS" is wrapped too. The wrapper
            ' always goes to Preview.avs in folder_temp and overwrites any earlier one.
            If Path.GetExtension(theFile).ToLower.Equals(".avs") Then
                theFile_Loader = Path.Combine(folder_temp, "Preview.avs")
                Dim theContent As String = ""
                theContent &= "try {" & vbNewLine
                theContent &= "    c = Import(""" & theFile & """)" & vbNewLine
                theContent &= "    Return c" & vbNewLine
                theContent &= "}" & vbNewLine
                theContent &= "catch(err_msg) {" & vbNewLine
                theContent &= "    Return MessageClip(err_msg).ConvertToYV12()" & vbNewLine
                theContent &= "}" & vbNewLine
                My.Computer.FileSystem.WriteAllText(theFile_Loader, theContent, False, System.Text.Encoding.ASCII)
            End If

            ' The path is quoted so that a name with spaces reaches the player as one argument.
            MyBase.Execute("""" & theFile_Loader & """", True, False)
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
    End Class

End Module
