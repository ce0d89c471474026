Imports System.Runtime.InteropServices

''' <summary>
''' Binding of the MediaInfo library: MediaInfo.dll on Windows, libmediainfo.so.0 under Mono through the
''' dllmap in App.config. The MediaInfoA_* entry points take and return char* strings (UTF-8 on Linux).
''' </summary>
Public Class MediaInfo

    <DllImport("MediaInfo.dll")> Private Shared Function MediaInfoA_New() As IntPtr
    End Function
    <DllImport("MediaInfo.dll")> Private Shared Function MediaInfoA_Open(ByVal Handle As IntPtr, ByVal FileName As String) As IntPtr
    End Function
    <DllImport("MediaInfo.dll")> Private Shared Function MediaInfoA_Inform(ByVal Handle As IntPtr, ByVal Reserved As IntPtr) As IntPtr
    End Function
    <DllImport("MediaInfo.dll")> Private Shared Function MediaInfoA_Option(ByVal Handle As IntPtr, ByVal OptionName As String, ByVal Value As String) As IntPtr
    End Function
    <DllImport("MediaInfo.dll")> Private Shared Sub MediaInfoA_Close(ByVal Handle As IntPtr)
    End Sub

    Private Handle As IntPtr

    ''' <summary>
    ''' GetMediaInfo splits the report on CR LF, the library's line separator on Windows; it is asked for
    ''' here so the report reads the same on every system.
    ''' </summary>
    Public Sub New()
        Handle = MediaInfoA_New()
        MediaInfoA_Option(Handle, "LineSeparator", vbCrLf)
    End Sub

    ''' <summary>
    ''' Returns 1 when the file was opened, 0 otherwise.
    ''' </summary>
    Public Function Open(ByVal FileName As String) As Integer
        Return MediaInfoA_Open(Handle, FileName).ToInt32
    End Function

    ''' <summary>
    ''' The text report of the opened file: one section a stream, "key : value" rows.
    ''' </summary>
    Public Function Inform() As String
        Return Marshal.PtrToStringAnsi(MediaInfoA_Inform(Handle, IntPtr.Zero))
    End Function

    Public Sub Close()
        MediaInfoA_Close(Handle)
    End Sub

End Class
