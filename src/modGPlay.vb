''' <summary>
''' Plays a file by starting gplay with the quoted path, passing True where FFPlay passes False.
''' </summary>
Module modGPlay

    Public Class GPlay
        Inherits CommandLineTool

        Public Sub New()
            MyBase.New("gplay", "gplay.exe")
        End Sub

        Public Sub Play(ByVal theFile As String)
            Call Execute(Chr(34) & theFile & Chr(34), True, False)
        End Sub
    End Class

End Module
