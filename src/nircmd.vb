' Wraps a command-line utility for system actions. Each method passes one fixed command, plus a
' quoted connection name or a process name where needed, to the same Execute call with both flags
' set to true.
Imports FFCoder.modMain
Imports FFCoder.modClasses
Imports System
Imports System.collections.Generic
Imports System.Threading

Public Module modNirCMD
	Class NirCMD : Inherits CommandLineTool

        '*********** Contructor
        Public Sub New()
        	MyBase.New("NirCMD", "nircmd.exe")
        End Sub

        Public Sub MonitorOFF()
            ' cmdwait delays the command by the given milliseconds: 2000 before turning the
            ' monitor off, and 500 before turning it on.
            Me.Execute("cmdwait 2000 monitor off", True, True)
        End Sub

        Public Sub MonitorON()
            Me.Execute("cmdwait 500 monitor on", True, True)
        End Sub
        Public Sub Connect(ByVal ConnectionName As String)
            ' The name is quoted, so a name with spaces reaches nircmd as one
            ' argument.
            Me.Execute("rasdial """ & ConnectionName & """", True, True)
        End Sub
        Public Sub DisConnect(ByVal ConnectionName As String)
            Me.Execute("rashangup """ & ConnectionName & """", True, True)
        End Sub

        Public Sub LogOff()
            Me.Execute("logoff forceifhung", True, True)
        End Sub

        Public Sub Reboot()
            Me.Execute("reboot forceifhung", True, True)
        End Sub

        Public Sub Shutdown()
            Me.Execute("shutdown forceifhung", True, True)
        End Sub

        Public Sub PowerOff()
            Me.Execute("poweroff forceifhung", True, True)
        End Sub

        Public Sub StandBy()
            Me.Execute("standby", True, True)
        End Sub

        Public Sub Hibernate()
            Me.Execute("hibernate", True, True)
        End Sub
        Public Sub KillProcess(ByVal ProcessName As String)
            ' The process name is appended unquoted, unlike the connection names.
            Me.Execute("killprocess " & ProcessName, True, True)
        End Sub
        Public Sub CloseProcess(ByVal ProcessName As String)
            Me.Execute("closeprocess " & ProcessName, True, True)
        End Sub
        
        
    End Class
End Module
