''' <summary>
''' Starts the mpc-hc.exe player on a single file, wrapping the path in quotes so that spaces
''' survive.
''' </summary>
Public Module modMPC

    Public Class MPC
        Inherits CommandLineTool

        Public Sub New()
            MyBase.New("mpc", "mpc-hc.exe")
        End Sub

        Public Sub Play(theFile As String)
            Me.Execute("""" & theFile & """", False, False)
        End Sub

    End Class

End Module
