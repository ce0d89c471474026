''' <summary>
''' Plays a file by starting ffplay with the path wrapped in double quotes, so spaces survive.
''' </summary>
Module modFFPlay

    Public Class FFPlay
        Inherits CommandLineTool

        Public Sub New()
            MyBase.New("ffplay", "ffplay.exe")
        End Sub

        Public Sub Play(ByVal theFile As String)
            Call Execute(Chr(34) & theFile & Chr(34), False, False)
        End Sub
    End Class

End Module
