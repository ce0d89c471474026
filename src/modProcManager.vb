''' <summary>
''' Drives an external process-manager executable by turning each request into a one-letter switch
''' followed by the process name. Every call passes the same two flags to the inherited Execute. The
''' class keeps no state of its own, so each call is a separate run of the tool.
''' </summary>
Public Module modProcManager
    ' ///////////////////////////////////////////////////////////////////////
    Public Class ProcManager
        Inherits CommandLineTool

        ' ///////////////////////////////////////////////////////////////////////
        Public Sub New()
            MyBase.New("ProcessManager", "proc_manager.exe")
        End Sub

        ' ///////////////////////////////////////////////////////////////////////
        Public Sub SuspendProcess(ByVal ProcName As String)
            Execute("-s " & ProcName, True, True)
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub ResumeProcess(ByVal ProcName As String)
            Execute("-r " & ProcName, True, True)
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub KillProcess(ByVal ProcName As String)
            Execute("-k " & ProcName, True, True)
        End Sub
        Public Sub CloseProcess(ByVal ProcName As String)
            Execute("-q " & ProcName, True, True)
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
        Public Sub SetPriority(ByVal ProcName As String, ByVal Priority As String)
            ' The priority is lowercased before it is sent, so priority "High" for process "app"
            ' gives "-p app high". The process name is appended as-is, with no quoting.
            Execute("-p " & ProcName & " " & Priority.ToLower, True, True)
        End Sub
        ' ///////////////////////////////////////////////////////////////////////
    End Class

End Module
