Imports System.Xml
Imports System.Runtime.InteropServices

Module modCommon

  Private Const STILL_ACTIVE As Short = 259
  Private Const PROCESS_QUERY_INFORMATION As Short = 1024
  Private Const KEYEVENTF_KEYUP As Integer = 2
  Private Const VK_LWIN As Integer = 91

  Private Declare Function GetExitCodeProcess Lib "kernel32" (ByVal hProcess As Integer, ByRef lpExitCode As Integer) As Integer
  Private Declare Function timeGetTime Lib "winmm.dll" () As Integer
  Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
  Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
  Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)

#Region "Public Declarations"

  Public Sub setWindowSize(ByVal frm As Form, ByVal pForm As Panel)
    Dim WindowBorder As Integer, WindowBorderTop As Integer


    'set the main form's size according to the resizing form
    WindowBorder = (frm.Width - frm.ClientRectangle.Width) / 2
    ' Outer minus client width covers both side frames, so half is one side: width 816 with client
    ' 800 gives 8. Height difference minus one bottom frame leaves title bar plus top frame:
    ' height 639 with client 600 gives 39 - 8 = 31. The / result is a Double, rounded on
    ' assignment.
    WindowBorderTop = (frm.Height - frm.ClientRectangle.Height) - WindowBorder
    frm.Height = pForm.Location.Y + pForm.Height + WindowBorderTop + WindowBorder
    frm.Width = pForm.Location.X + pForm.Width + WindowBorder + WindowBorder
  End Sub

  Public Sub getWindowBorders(ByRef WindowBorder As Integer, ByRef WindowBorderTop As Integer, ByVal frm As Form)
    WindowBorder = (frm.Width - frm.ClientRectangle.Width) / 2
    WindowBorderTop = (frm.Height - frm.ClientRectangle.Height) - WindowBorder
  End Sub

#End Region

#Region "Platform"
  ''' <summary>
  ''' returns x86 for 32-bit and x64 for 64 bit OS
  ''' </summary>
  ''' <returns>returns x86 for 32-bit and x64 for 64 bit OS</returns>
  Public Function Platform() As String
    ' IntPtr.Size reports the bitness of this process, so a 32-bit build on 64-bit Windows returns
    ' x86.
    If IntPtr.Size = 8 Then
      Return "x64"
    Else
      Return "x86"
    End If
  End Function
#End Region

#Region "Shell and User Interface"
  ''' <summary>
  '''  Toggles the visibility of all windows, including those that don't respond to hide on win key
  ''' </summary>
  Public Sub ShowDesktop()
    ' Pressing the Windows key, then M, then releasing the Windows key sends the Win+M shortcut.
    ' Asc("M") is 77, which is also the virtual-key code of the M key.
    keybd_event(VK_LWIN, 0, 0, IntPtr.Zero)
    keybd_event(Asc("M"), 0, 0, IntPtr.Zero)
    keybd_event(VK_LWIN, 0, KEYEVENTF_KEYUP, IntPtr.Zero)
  End Sub

#End Region

#Region "Working with Framerate"
  ''' <summary>
  ''' Converts a framerate to the values expected by ffmpeg
  ''' </summary>
  Public Sub FramerateRatio(ByVal fps As Double, ByRef fpsNum As Integer, ByRef fpsDenom As Integer)
    'if fps is in range 23.959..23.981 then NTSC 23.976
    If Math.Abs(fps - 23.97) <= 0.011 Then
      ' The match windows do not overlap, so the order of the tests does not matter.
      fpsNum = 24000
      fpsDenom = 1001
      ' Else if fps is in range 23.989.. 24.011 then Film 24
    ElseIf Math.Abs(fps - 24) <= 0.011 Then
      fpsNum = 24
      fpsDenom = 1
      ' else if 24.989.. 25.011 then PAL 25
    ElseIf Math.Abs(fps - 25) <= 0.011 Then
      fpsNum = 25
      fpsDenom = 1
      ' else if 29.959.. 29.981 then NTSC 29.970
    ElseIf Math.Abs(fps - 29.97) <= 0.011 Then
      fpsNum = 30000
      fpsDenom = 1001
      ' else if 29.989.. 30.011 then Web Video 30
    ElseIf Math.Abs(fps - 30) <= 0.011 Then
      fpsNum = 30
      fpsDenom = 1
    Else
      'use the numbers given by the settings
      fpsNum = fps * 1000
      ' Any other rate becomes a fraction over 1000, rounded on assignment: 59.94 gives
      ' 59940/1000, 12.3456 gives 12346/1000.
      fpsDenom = 1000
    End If
  End Sub
#End Region

#Region "Text Output Formatting"

  ''' <summary>
  ''' Pads a variable length line while maintaining the left and right alignment
  ''' </summary>
  ''' <param name="text">String to be padded</param>
  ''' <returns>Padded line</returns>
  Public Function PadHeader(ByVal text As String) As String
    ' Make the header output
    Return "".PadRight(80, "=") + vbCrLf + text + vbCrLf + "".PadRight(80, "=")
  End Function

#End Region

#Region "GUI"
  ''' <summary>
  '''   Changes the font of the control and all child controls to the same font family and size
  ''' </summary>
  ''' <param name="Parent">Parent control to modify the font</param>
  ''' <param name="newFont">Font property of the Parent font to cycle through to the children.</param>
  ''' <remarks>This is a recursive routine that will work for all nested control parents.</remarks>
  Public Sub SetFonts(ByVal Parent As Control, ByVal newFont As Font)
    ' Only family and size are kept, so bold, italic or underline in newFont is dropped. Controls
    ' without children are not set directly; they take the font through Font inheritance unless
    ' they set their own.
    Parent.Font = New Font(newFont.FontFamily, newFont.SizeInPoints)
    For Each c As Control In Parent.Controls
      If c.HasChildren Then
        SetFonts(c, newFont)
      End If
    Next

  End Sub

  ''' <summary>
  '''   Shows which item is selected from the tag value of the parent and its menu items
  ''' </summary>
  ''' <param name="parent">Parent menuitem.</param>
  Public Sub SelectMenuItemFromTag(ByRef parent As ToolStripMenuItem, ByVal TagValue As String)
    ' The loop variable is typed ToolStripMenuItem, so a separator in DropDownItems throws
    ' InvalidCastException. Items without a Tag keep their checked state.
    For Each mnu As ToolStripMenuItem In parent.DropDownItems
      If Not mnu.Tag Is Nothing Then
        If mnu.Tag.ToString = TagValue Then
          mnu.Checked = True
        Else
          mnu.Checked = False
        End If
      End If
    Next
  End Sub


  ''' <summary>
  ''' Makes a file/directory/urlsafe timestamp
  ''' </summary>
  ''' <param name="Time">DateTime object byref</param>
  Public Function getTimeStampString(ByRef Time As DateTime, Optional ByVal ShowDate As Boolean = True, Optional ByVal ShowMillis As Boolean = True, Optional ByVal AddBrackets As Boolean = True, Optional ByVal PathSafe As Boolean = True) As String
    Dim fmtline As String = ""
    If ShowDate Then
      If ShowMillis Then
        ' HH is the 24-hour clock, so 13:05 and 01:05 print 13 and 01.
        fmtline = "yyyy-MM-dd HH:mm:ss.fff"
      Else
        fmtline = "yyyy-MM-dd HH:mm:ss"
      End If
    Else
      If ShowMillis Then
        fmtline = "HH:mm:ss.fff"
      Else
        fmtline = "HH:mm:ss"
      End If
    End If
    If PathSafe Then
      ' The separators are swapped in the format itself, and custom formats copy '-' literally:
      ' "HH-mm-ss-fff" gives 03-07-09-250.
      fmtline = fmtline.Replace(":", "-").Replace(".", "-")
    End If
    If AddBrackets Then
      Return Time.ToString("[" & fmtline & "]")
    Else
      Return Time.ToString(fmtline)
    End If
  End Function


  ''' <summary>
  ''' Returns the Tag value of any checked radio button in the FlowLayoutPanel
  ''' </summary>
  ''' <param name="ParentContainer">FlowLayoutPanel control to be checked</param>
  ''' <returns>Tag Value of checked radiobutton</returns>
  Public Function GetSelectedRadioButtonTag(ByVal ParentContainer As FlowLayoutPanel) As String
    Dim rdb As RadioButton = Nothing

    For Each c As Control In ParentContainer.Controls
      If TypeOf c Is RadioButton Then
        rdb = CType(c, RadioButton)
        ' The first checked RadioButton wins. An unchecked one is cleared again, so with none
        ' checked the result is "". Only direct children are searched.
        If rdb.Checked Then
          Exit For
        Else
          rdb = Nothing
        End If
      End If
    Next
    If Not rdb Is Nothing AndAlso Not rdb.Tag Is Nothing Then
      Return rdb.Tag.ToString.ToLower
    Else
      Return ""
    End If


  End Function

  Public Sub SelectRadioButton(ByRef ParentContainer As Control, ByVal Tag As String)
    Dim rdb As RadioButton = Nothing
    For Each c As Control In ParentContainer.Controls
      If TypeOf c Is RadioButton Then
        rdb = CType(c, RadioButton)
        ' Only the first match is checked; checking it clears the other auto-check RadioButtons in
        ' the same container.
        If rdb.Tag = Tag Then
          rdb.Checked = True
          Exit Sub
        End If
      End If
    Next

  End Sub
#End Region

#Region "Time Formatting and Manipulation Functions"
  ''' <summary>
  ''' Converts the millisecond integer into a timespan string
  ''' </summary>
  ''' <param name="Milliseconds">long integer</param>
  ''' <param name="Accurate">Show trailing millisecond values in string</param>
  ''' <returns>Timespan string e.g. 00:00:00.000</returns>
  Public Function getStringFromMillis(ByVal Milliseconds As Long, Optional ByVal Accurate As Boolean = True) As String
    If Accurate Then
      ' Whole seconds go through TimeSpan and the remainder is appended: 3723456 gives
      ' "01:02:03.456". From one day up, TimeSpan adds a day part such as "1.00:00:00".
      Return TimeSpan.FromSeconds(Math.Floor(Milliseconds / 1000)).ToString & "." & (Milliseconds Mod 1000).ToString("000")
    Else
      Return TimeSpan.FromSeconds(Math.Floor(Milliseconds / 1000)).ToString
    End If
  End Function

  ''' <summary>
  ''' Converts an integer into a timespan string
  ''' </summary>
  ''' <param name="Seconds">Integer value</param>
  ''' <param name="Accurate">Show trailing millisecond values in string</param>
  ''' <returns>Timespan string e.g. 00:00:00.000</returns>
  Public Function getStringFromSeconds(ByVal Seconds As Integer, Optional ByVal Accurate As Boolean = False) As String
    If Accurate Then
      Return TimeSpan.FromSeconds(Seconds).ToString & ".000"
    Else
      Return TimeSpan.FromSeconds(Seconds).ToString
    End If
  End Function

  ''' <summary>
  ''' Takes a Time Format string into a long milliseconds value
  ''' </summary>
  ''' <param name="TimeString">String in format: 00:00:00.000 or in seconds 0 to 86400.0</param>
  ''' <returns>Value in Milliseconds</returns>
  Public Function getMillisFromString(ByVal TimeString As String) As Long
    getMillisFromString = 0
    Dim d As Double
    ' Text with ':' is read as a TimeSpan, where "1:30" means one hour thirty minutes:
    ' "00:01:30.5" gives 90500. Otherwise the text is seconds, so "90.5" gives 90500, using the
    ' current culture's decimal separator. Unparseable text gives 0.
    If TimeString.Contains(":") Then
      Dim ts As New TimeSpan
      If TimeSpan.TryParse(TimeString, ts) Then
        getMillisFromString = Math.Floor(ts.TotalMilliseconds)
      End If
    Else
      If Double.TryParse(TimeString, d) Then
        Dim lng As Long = Math.Floor(d * 1000)
        getMillisFromString = Math.Floor(d * 1000)
      End If
    End If
  End Function

  ''' <summary>
  ''' Returns a length of time in milliseconds given a start and end times
  ''' </summary>
  ''' <param name="StartTime">Starting time as a string</param>
  ''' <param name="EndTime">Ending time as a string</param>
  ''' <returns>Length of time in milliseconds as a long</returns>
  Public Function getMillisFromString(ByVal StartTime As String, ByVal EndTime As String) As Long
    ' Negative when EndTime is before StartTime; an unparseable side counts as 0.
    Return getMillisFromString(EndTime) - getMillisFromString(StartTime)
  End Function

#End Region

#Region "File System Functions"
  Public Function deleteFile(ByVal file As String) As Boolean
    Try
      If My.Computer.FileSystem.FileExists(file) Then
        My.Computer.FileSystem.DeleteFile(file)
      End If
      ' True also when there was no file to delete; False only when deletion threw.
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function
  Public Function createDirectory(ByVal directory As String) As Boolean
    Try
      If Not My.Computer.FileSystem.DirectoryExists(directory) Then
        My.Computer.FileSystem.CreateDirectory(directory)
      End If
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

  Public Function fileExists(ByVal file As String) As Boolean
    Return My.Computer.FileSystem.FileExists(file)
  End Function

#End Region

#Region "Control Event Handlers"
  ''' <summary>
  ''' Adds a handler for numericUpDown scroll to increment on mouse scroll
  ''' </summary>
  Public Sub AddNumScrollHandlers(ByVal parent As Control)
    For Each c As Control In parent.Controls
      If TypeOf (c) Is NumericUpDown Then
        ' AddHandler does not check for an existing handler. Calling this twice on the same form
        ' makes each wheel notch move two increments.
        AddHandler c.MouseWheel, AddressOf numScrollHandler
      ElseIf c.HasChildren Then
        AddNumScrollHandlers(c)
      End If
    Next
  End Sub

#End Region

#Region "File IO"
  Public Function saveTextToFile(ByVal file As String, ByVal text As String, ByVal append As Boolean) As Boolean
    Try
      ' ASCII encoding writes each non-ASCII character as '?'. Any exception is reported only as
      ' False.
      My.Computer.FileSystem.WriteAllText(file, text, append, System.Text.Encoding.ASCII)
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

  Public Function loadTextFromFile(ByVal file As String) As String
    If My.Computer.FileSystem.FileExists(file) Then
      Return My.Computer.FileSystem.ReadAllText(file)
    Else
      Return ""
    End If
  End Function

  ''' <summary>
  ''' Uncheck all checkboxes except selected ones in the control defined variable
  ''' </summary>
  ''' <param name="p">Parent control where checkboxs are checked false. Byref</param>
  Public Sub unCheckCheckboxes(ByRef p As Control)
    Dim chk As CheckBox
    ' Every CheckBox at any depth is cleared; none are kept.
    For Each c As Control In p.Controls
      If TypeOf c Is CheckBox Then
        chk = c
        chk.Checked = False
      End If
      If c.HasChildren Then
        unCheckCheckboxes(c)
      End If
    Next
  End Sub
  ''' <summary>
  ''' Unchecks any items in the menu that are checked.
  ''' </summary>
  Public Sub UnCheckMenuItems(ByRef parent_dropdownitems As ToolStripItemCollection)
    For Each mi As ToolStripMenuItem In parent_dropdownitems
      mi.CheckOnClick = True
      mi.Checked = False
    Next
  End Sub


  ''' <summary>
  ''' Returns a string surrounded by quotes
  ''' </summary>
  ''' <returns>s in quotes</returns>
  Public Function AddQuotes(ByVal s As String) As String
    Return """" & s & """"
  End Function

#End Region

#Region "ListView"
  Public Sub ListViewColourize(ByVal ListViewInstance As Windows.Forms.ListView)
    Dim alternate As Boolean = True
    For index As Integer = 0 To ListViewInstance.Items.Count - 1
      If alternate Then
        ListViewInstance.Items(index).BackColor = Color.White
      Else
        ' Colours are stored per item, so call again after adding, removing or sorting items.
        ListViewInstance.Items(index).BackColor = Color.FromArgb(255, 255, 240, 255)
      End If
      alternate = Not alternate
    Next
  End Sub
#End Region

#Region "Control and Input Routines"
  ''' <summary>
  ''' Removes the selection of text from complex controls such as textboxes and comboboxes
  ''' </summary>
  ''' <param name="Container">Parent Control which is checked for TexTBox and COMBOBOX child controls</param>
  ''' <remarks>Recursive function that checks any more containers it finds</remarks>
  Public Sub RemoveTextSelection(ByVal Container As Control)
    For Each c As Control In Container.Controls
      If TypeOf (c) Is TextBox Then
        Dim txt As TextBox = CType(c, TextBox)
        txt.Select(0, 0)
      End If
      If TypeOf (c) Is ComboBox Then
        Dim cmb As ComboBox = CType(c, ComboBox)
        cmb.Select(0, 0)
      End If
      ' Container.HasChildren is always true inside this loop, so every child is passed back in,
      ' leaves included; a child without controls returns at once.
      If Container.HasChildren Then
        RemoveTextSelection(c)
      End If
    Next

  End Sub

#End Region

#Region "Process Explorer"

  ''' <summary>
  ''' Returns a generic list of Processes whose parent ID is passed.
  ''' </summary>
  ''' <remarks>Useful for disabling menu items</remarks>
  Public Function GetChildProcList(ByVal ParentID As Integer) As System.Collections.Generic.List(Of Diagnostics.Process)
    GetChildProcList = New System.Collections.Generic.List(Of Diagnostics.Process)
    For Each p As Diagnostics.Process In Diagnostics.Process.GetProcesses
      ' One WMI query per running process, so the cost grows with the process count. Processes
      ' that yield 0 are only listed when ParentID is 0. The caller owns the returned Process
      ' objects.
      If GetParentProcID(p.Id) = ParentID Then
        GetChildProcList.Add(p)
      End If
    Next
  End Function

  ''' <summary>
  ''' Returns the parent proc id as an integer value
  ''' </summary>
  Public Function GetParentProcID(ByVal ProcID As Integer) As Integer
    GetParentProcID = 0
    ' Win32_Process is keyed by Handle, which holds the process id as a string. ParentProcessId is
    ' kept after the parent exits, so a reused id can make an unrelated process look like a child.
    Dim processes As New System.Management.ManagementObject("win32_process.handle='" & ProcID.ToString & "'")
    Try
      ' A process that exited since it was enumerated makes Get throw ManagementException, and the
      ' result stays 0.
      processes.Get()
      GetParentProcID = Convert.ToInt32(processes("ParentProcessId"))
    Catch ex As System.Management.ManagementException
    End Try
  End Function

#End Region

#Region "Process Call Routines"



  Public Function ExecuteAndCaptureConsoleOutput(ByVal FileName As String, ByVal Arguments As String) As String
    Dim cmd As New Process
    With cmd.StartInfo
      .UseShellExecute = False
      .CreateNoWindow = True
      .FileName = FileName
      .Arguments = Arguments
      .RedirectStandardOutput = True
    End With
    cmd.Start()
    Dim output As String = cmd.StandardOutput.ReadToEnd
    ' DoEvents runs queued UI messages during the wait, so event handlers can re-enter.
    ' Redirection needs UseShellExecute False. Output is read to its end before the wait.
    Do
      System.Windows.Forms.Application.DoEvents()
    Loop Until cmd.HasExited
    cmd.WaitForExit()
    Return output
  End Function

  Public Function ExecuteAndCaptureConsoleError(ByVal FileName As String, ByVal Arguments As String) As String
    Dim cmd As New Process
    With cmd.StartInfo
      .UseShellExecute = False
      .CreateNoWindow = True
      .FileName = FileName
      .Arguments = Arguments
      .RedirectStandardError = True
    End With
    cmd.Start()
    Dim errorText As String = cmd.StandardError.ReadToEnd
    Do
      System.Windows.Forms.Application.DoEvents()
    Loop Until cmd.HasExited
    cmd.WaitForExit()
    Return errorText
  End Function


  ''' <summary>
  ''' Calls a program with a stated file name and arguments waits for it to return
  ''' </summary>
  ''' <param name="EXE">Executable file name and path</param>
  ''' <param name="Options">Arguments to pass to the executable</param>
  Public Sub RunTool(ByVal EXE As String, ByVal Options As String)
    Dim myProcess As New System.Diagnostics.Process
    With myProcess.StartInfo
      .FileName = EXE
      .Arguments = Options
    End With
    ' UseShellExecute keeps its .NET Framework default of True, so EXE may also be a document
    ' opened by its associated program. The exit code is not checked.
    myProcess.Start()
    Do
      System.Windows.Forms.Application.DoEvents()
    Loop Until myProcess.HasExited
  End Sub

  ''' <summary>
  ''' Runs a Process in a working directory
  ''' </summary>
  Public Sub RunProcess(ByVal FileName As String, ByVal Arguments As String, ByVal WorkingDir As String)
    Dim x As New Process()

    x.StartInfo.FileName = FileName
    x.StartInfo.Arguments = Arguments
    x.StartInfo.WorkingDirectory = WorkingDir
    x.StartInfo.WindowStyle = ProcessWindowStyle.Normal
    x.Start()
  End Sub

#End Region

#Region "Private functions"

  Private Declare Sub Sleep Lib "kernel32" _
     (ByVal dwMilliseconds As Integer)

  Private Sub numScrollHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ' Marking the event handled makes NumericUpDown skip its own wheel handling, which runs after
    ' this handler and would change the value again. The cast holds because WinForms raises wheel
    ' events with HandledMouseEventArgs.
    Dim h As HandledMouseEventArgs = e
    h.Handled = True
    Dim num As NumericUpDown = sender
    ' A step is taken only when the result stays in range, so the value is never clamped. With
    ' Increment 1 and Maximum 10, a value of 9.5 stays at 9.5. A Delta of 0 counts as upward.
    If e.Delta < 0 Then
      If num.Value - num.Increment >= num.Minimum Then num.Value -= num.Increment
    Else
      If num.Value + num.Increment <= num.Maximum Then num.Value += num.Increment
    End If
  End Sub

#End Region

#Region "Process Related Functions"
  ''' <summary>
  ''' Redraws screen until time expired
  ''' </summary>
  ''' <param name="X">Number of seconds to waste</param>
  Public Sub WasteTime(ByVal X As Double)
    Dim StartTime As Double, StopTime As Double
    ' A Stopwatch measures the elapsed seconds. Sleep(100) keeps the CPU idle between DoEvents calls,
    ' so the wait can run about 100 ms long. X of zero or less returns at once.
    Dim sw As Stopwatch = Stopwatch.StartNew()
    Dim t As Double = sw.Elapsed.TotalSeconds
    StartTime = t
    StopTime = StartTime + X
    While (sw.Elapsed.TotalSeconds < StopTime)
      Application.DoEvents()
      Sleep(100)
    End While
  End Sub
#End Region

#Region "Text Formatting for Display on Screen"
  ''' <summary>
  ''' Removes path and replaces underscores in the filename string for clarity
  ''' </summary>
  ''' <param name="fileName">String containing full path and filename</param>
  ''' <returns>Altered file name</returns>
  Public Function FormatFileName(ByVal fileName As String, ByVal replaceUnderscores As Boolean, ByVal titleCase As Boolean, Optional ByVal wrap As Boolean = False, Optional ByVal charLimit As Integer = 30, Optional ByVal wrapKeepExtension As Boolean = False) As String
    fileName = IO.Path.GetFileName(fileName)
    If replaceUnderscores Then
      ' Trim runs after the replacement, so leading or trailing underscores disappear.
      fileName = Trim(Replace(fileName, "_", " "))
    End If
    If titleCase Then
      fileName = StrConv(fileName, VbStrConv.ProperCase)
    End If
    If fileName.Length > charLimit Then
      If wrapKeepExtension Then
        ' The name without extension must have at least charLimit - 3 characters, or Substring
        ' throws. The extension is added on top, so the result can exceed charLimit. Without it, a
        ' 40-character name at limit 30 gives 27 characters plus "...".
        fileName = IO.Path.GetFileNameWithoutExtension(fileName).Substring(0, charLimit - 3) & "..." & IO.Path.GetExtension(fileName)
      Else
        fileName = fileName.Substring(0, charLimit - 3) & "..."
      End If
    End If
    Return fileName
  End Function


  ''' <summary>
  ''' Binary multiples: KB = 1024, MB = 1024², GB = 1024³. MIN and HR count seconds.
  ''' </summary>
  Public Const KB As Long = 1024 'store as a byte value
  Public Const MB As Long = 1048576
  Public Const GB As Long = 1073741824
  Public Const MIN As Integer = 60
  Public Const HR As Integer = 3600

  ''' <summary>
  ''' Formats a size in bytes as Bytes, KB, MB or GB
  ''' </summary>
  ''' <param name="size">Size as a long integer</param>
  Public Function FormatFileSize(ByVal size As Long) As String
    ' Zero and negative sizes return "". Case ranges are tested in order, so a boundary takes the
    ' lower unit: exactly 1024 gives "1024 Bytes". "#,###" rounds to whole units, so 1536 gives "2
    ' KB"; 1610612736 gives "1.5 GB".
    If size > 0 Then
      Dim r As String = ""
      Select Case size
        Case 0 To KB
          'format as bytes
          r = size.ToString & " Bytes"
        Case KB To 102400
          r = (size / KB).ToString("#,###") & " KB"
        Case 102400 To MB
          r = (size / KB).ToString("#,###") & " KB"
        Case MB To 104857600
          r = (size / MB).ToString("#,###") & " MB"
        Case 104857600 To GB
          r = (size / MB).ToString("#,###") & " MB"
        Case GB To 107374182400
          r = (size / GB).ToString("#,###.#") & " GB"
        Case Else
          'format as GB
          r = (size / GB).ToString("#,###") & " GB"
      End Select
      Return r
    Else
      Return ""
    End If
  End Function


#End Region

#Region "Crop Calculation"
  ''' <summary>
  ''' Returns four integer values representing the best possible crop of a screenshot of a video
  ''' </summary>
  ''' <param name="p">Screencap image</param>
  ''' <param name="CropLeft">Best Value for the left pixels to crop</param>
  ''' <param name="CropRight">Best Value for the right pixels to crop</param>
  ''' <param name="CropTop">Best Value for the top pixels to crop</param>
  ''' <param name="CropBottom">Best Value for the bottom pixels to crop</param>
  Public Sub GetCropValues(ByVal p As Image, ByRef CropLeft As Integer, ByRef CropRight As Integer, ByRef CropTop As Integer, ByRef CropBottom As Integer)
    Dim bmpIn As Bitmap = New Bitmap(p)
    Dim c As Color = New Color
    Dim Top, Bottom, Left, Right As Integer
    ' The start values lie beyond any real pixel. On an all-dark frame they stay, giving CropLeft
    ' = Width and CropTop = Height, so each opposing pair of crops adds up to more than the frame.
    Left = bmpIn.Width
    Right = 0
    Bottom = 0
    Top = bmpIn.Height
    Dim y As Integer, x As Integer
    y = 0
    While y <> bmpIn.Height
      x = 0
      While x <> bmpIn.Width
        c = bmpIn.GetPixel(x, y)
        ' A pixel is content only when all three channels exceed 5. A dark blue pixel with red at
        ' 0 therefore counts as border.
        If c.R > 5 And c.G > 5 And c.B > 5 Then
          If x < Left Then Left = x
          If x > Right Then Right = x
          If y < Top Then Top = y
          If y > Bottom Then Bottom = y
        End If
        x += 1
      End While
      y += 1
    End While


    ' Each crop is rounded up to even, cutting at most one extra column or row of content. Content
    ' spanning x 3..636 in a 640-wide frame gives Left 3 -> 4 and Right 640 - 636 - 1 = 3 -> 4.
    CropLeft = Left
    If CropLeft Mod 2 = 1 Then CropLeft = CropLeft + 1

    CropRight = bmpIn.Width - Right - 1
    If CropRight Mod 2 = 1 Then CropRight = CropRight + 1

    CropTop = Top
    If CropTop Mod 2 = 1 Then CropTop = CropTop + 1

    CropBottom = bmpIn.Height - Bottom - 1
    If CropBottom Mod 2 = 1 Then CropBottom = CropBottom + 1

    'release file 
    bmpIn.Dispose()
  End Sub

#End Region

#Region "Color Conversions"
  ''' <summary>
  ''' Alpha is dropped: Color.FromArgb(255, 240, 255) gives "FFF0FF".
  ''' </summary>
  Public Function colorToHex(ByVal c As Color) As String
    Dim s As String = ""
    s += byteToHex(c.R)
    s += byteToHex(c.G)
    s += byteToHex(c.B)
    Return s
  End Function

  Public Function byteToHex(ByVal i As Integer) As String
    Dim s As String = ""
    Dim j As Integer = i
    ' Repeated division by 16: 200 gives C, then 8, so "C8". A single digit is padded to two;
    ' values above 255 give more than two digits.
    While j > 15
      s = nibbleToHex(j Mod 16) + s
      j = Math.Floor(j / 16)
    End While
    s = nibbleToHex(j) + s
    If s.Length = 1 Then
      s = "0" + s
    End If
    Return s
  End Function

  ''' <summary>
  '''  Takes an index of 0 to 15 and returns the corresponding Hexadecimal char as a string
  ''' </summary>
  ''' <param name="i">Index value of 0 to 15</param>
  ''' <returns>Returns the corresponding Hex character as a string value</returns>
  Public Function nibbleToHex(ByVal i As Integer) As String
    Dim s As String = ""
    ' Anything outside 0..15 returns "".
    Select Case i
      Case 0 To 9
        s += i.ToString
      Case 10
        s += "A"
      Case 11
        s += "B"
      Case 12
        s += "C"
      Case 13
        s += "D"
      Case 14
        s += "E"
      Case 15
        s += "F"
    End Select
    Return s
  End Function

#End Region

#Region "Simple HTML formatting functions"
  ''' <summary>
  ''' Returns an HTML markup string forcing an empty row
  ''' </summary>
  ''' <returns>Text containing a line break</returns>
  Public Function htmlEmptyRow() As String
    Return "<tr>&nbsp;</tr>" & vbCrLf
  End Function

  ''' <summary>
  ''' Returns an HTML markup row for each table entried passed
  ''' </summary>
  ''' <param name="value">String value of the table entries to be stuffed</param>
  ''' <returns>HTML row of values.</returns>
  Public Function htmlRow(ByVal value As String, ByVal odd As Boolean) As String
    Dim s As String = ""
    If odd Then
      s += "<tr class='odd'>"
    Else
      s += "<tr>"
    End If

    ' value must already hold the cell markup; nothing is escaped.
    s += value + "</tr>"
    Return s + vbCrLf
  End Function

  Public Function htmlIsEmptyRow(ByVal row As String) As Boolean
    ' Only bare lowercase tags are stripped. A row built by htmlRow with odd set keeps "<tr
    ' class='odd'>" and never counts as empty. Trim also drops the trailing CRLF.
    Return row.Replace("<tr>", "").Replace("</tr>", "").Replace("<th>", "").Replace("</th>", "").Replace("<td>", "").Replace("</td>", "").Replace("&nbsp;", "").Trim = ""
  End Function
  ''' <summary>
  ''' Returns an HTML markup string forcing an empty table heading cell
  ''' </summary>
  ''' <returns>Text containing a line break</returns>
  Public Function htmlEmptyHead() As String
    Return "<th>&nbsp;</th>" & vbCrLf
  End Function

  ''' <summary>
  ''' Returns an HTML markup string forcing an empty table column cell
  ''' </summary>
  ''' <returns>Text containing a line break</returns>
  Public Function htmlEmptyColumn() As String
    Return "<td>&nbsp;</td>" & vbCrLf
  End Function

  ''' <summary>
  ''' Returns an HTML markup string containing the TH heading value passed.
  ''' </summary>
  ''' <param name="value">Text to be converted to the column heading value.</param>
  ''' <returns>Text in the form of an HTML column heading value pair.</returns>
  Public Function htmlHead(ByVal value As String) As String
    Return "<th>" & value & "</th>" & vbCrLf
  End Function

  ''' <summary>
  ''' Returns an HTML markup string containing the Column value passed.
  ''' </summary>
  ''' <param name="value">Text to be converted to the Html column value</param>
  ''' <returns>Text in the form of an HTML column and its value</returns>
  Public Function htmlColumn(ByVal value As String) As String
    Return "<td>" & value & "</td>" & vbCrLf
  End Function

  'add a <BR> to all the line breaks in the textstring
  Public Function TextToHTML(ByVal value As String) As String
    ' Only CRLF pairs get <BR>; a lone LF does not, and markup characters are not escaped.
    Return value.Replace(vbCrLf, "<BR>" & vbCrLf)
  End Function

  Public Function XMLDecodeString(ByVal txt As String) As String
    Dim orig As String = txt
    txt = txt.Replace("&lt;", "<")
    txt = txt.Replace("&gt;", ">")
    txt = txt.Replace("&quot;", """")
    txt = txt.Replace("&apos;", "'")
    txt = txt.Replace("&#37;", "%")
    txt = txt.Replace("&amp;", "&")
    Return txt
  End Function
#End Region

#Region "XML IO functions"
  ''' <summary>
  ''' Makes a new XML child node and optionally can add a defined value
  ''' </summary>
  ''' <param name="parent">Parent XML node. Note: the new Childnode is added to the parent node in this routine.</param>
  ''' <param name="new_name">Name of the child node.</param>
  ''' <param name="new_value">Value of the child node. If this is not defined then no value is added</param>
  ''' <returns>The new XML child node.</returns>
  Public Function MakeXmlNode( _
      ByVal parent As XmlNode, _
      ByVal new_name As String, _
      Optional ByVal new_value As String = Nothing _
  ) As XmlNode

    ' Make the node and set its value.
    'get the doc from the parent node
    Dim o_doc As XmlDocument = parent.OwnerDocument
    ' When parent is the XmlDocument itself, its OwnerDocument is Nothing, so the document creates
    ' the element.
    If o_doc Is Nothing Then o_doc = parent

    Dim new_node As XmlNode = o_doc.CreateElement(new_name)
    parent.AppendChild(new_node)
    ' The value is stored as plain text: "a & b" is kept as written and escaped when the
    ' document is saved.
    If new_value IsNot Nothing Then new_node.InnerText = new_value
    Return new_node
  End Function

  Public Function ChildNodeValue(ByVal parent As XmlNode, ByVal value_name As String, ByVal default_value As String) As String
    ' See if the node exists.
    Dim value_node As XmlNode = parent(value_name)
    ' The indexer returns the first child element with that name and ignores later duplicates. An
    ' empty element returns "", not default_value.
    If value_node Is Nothing Then
      Return default_value
    Else
      Return value_node.InnerText
    End If
  End Function

  Public Function XML_GetChildValue( _
      ByVal parent As XmlNode, _
      ByVal value_name As String, _
      ByVal default_value As String _
  ) As String
    ' See if the node exists.
    Dim value_node As XmlNode = parent(value_name)
    If value_node Is Nothing Then
      Return default_value
    Else
      Return value_node.InnerText
    End If
  End Function

  Public Sub XML_AppendAttribute(ByRef ParentDoc As XmlDocument, ByRef Element As XmlElement, ByVal AttName As String, ByVal AttValue As String)
    Dim attrib As XmlAttribute = ParentDoc.CreateAttribute(AttName)
    attrib.Value = AttValue
    Element.Attributes.Append(attrib)

  End Sub

  Public Function XML_AppendChildElement(ByRef ParentDoc As XmlDocument, ByRef ParentElement As XmlElement, ByVal ElementName As String, ByVal ElementValue As String) As XmlElement
    Dim elem As XmlElement = ParentDoc.CreateElement(ElementName)
    ' An empty value leaves an empty element, which the readers return as "" rather than their
    ' default.
    If ElementValue <> "" Then
      elem.InnerText = ElementValue
    End If
    Return ParentElement.AppendChild(elem)
  End Function

  Public Sub XML_AppendBinaryChildElement(ByRef ParentDoc As XmlDocument, ByRef ParentElement As XmlElement, ByVal ElementName As String, ByRef ElementValue As Byte())
    Dim elem As XmlElement = ParentDoc.CreateElement(ElementName)
    elem.InnerText = Convert.ToBase64String(ElementValue)
    ParentElement.AppendChild(elem)
  End Sub

  Public Function XML_RetrieveBinaryChildValue(ByRef parent As XmlNode, ByRef value_name As String) As Byte()
    Dim value_node As XmlNode = parent(value_name)
    Dim ReturnValue As Byte() = Nothing
    If Not value_node Is Nothing Then
      ' A missing node returns Nothing; text that is not valid Base64 throws FormatException.
      ReturnValue = Convert.FromBase64String(value_node.InnerText)
    End If
    Return ReturnValue
  End Function


  ''' <summary>
  ''' Loads a value for a specified child node from the parent node
  ''' </summary>
  ''' <param name="parent">Node containing children to be searched.</param>
  ''' <param name="value_name">Name of the child node to be searched.</param>
  ''' <param name="num">Control instance byRef <see cref="NumericUpDown" /></param>
  ''' <param name="Offset">Value to add to Value parsed from the XML node.</param>
  ''' <returns>True if a value is assigned to the Control else it returns false.</returns>
  Public Function XML_LoadOption( _
      ByVal parent As XmlNode, _
      ByVal value_name As String, _
      ByRef num As NumericUpDown, _
        Optional ByVal Offset As Integer = 0 _
  ) As String

    Dim value_node As XmlNode = parent(value_name)
    Dim Val As Decimal
    ' The offset is applied before the range check, so an out-of-range value leaves the control as
    ' it was and returns False rather than letting Value throw. Stored 0 with Offset 1 on a 1..10
    ' control sets 1. Being declared As String, this returns "True" or "False".
    If Not value_node Is Nothing AndAlso Decimal.TryParse(value_node.InnerText, Val) _
    AndAlso (Val + Offset >= num.Minimum And Val + Offset <= num.Maximum) Then
      num.Value = Val + Offset
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Loads a value for a specified child node from the parent node and applies to a RadioButton collection, looping the Parent Container
  ''' </summary>
  ''' <param name="parent">Node containing children to be searched.</param>
  ''' <param name="value_name">Name of the child node to be searched.</param>
  ''' <param name="ParentContainer">Control instance byRef <see cref="ParentContainer" /></param>
  ''' <returns>True if a value is assigned to the Control else it returns false.</returns>
  Public Function XML_LoadOption_RadioButton(ByVal parent As XmlNode, ByVal value_name As String, ByRef ParentContainer As Control) As String
    Dim value_node As XmlNode = parent(value_name)
    Dim ReadValue As String
    If Not value_node Is Nothing Then
      ReadValue = value_node.InnerText
      For Each c As Control In ParentContainer.Controls
        If TypeOf c Is RadioButton Then
          Dim rdb As RadioButton = CType(c, RadioButton)
          ' The Tag comparison is case-sensitive. GetSelectedRadioButtonTag returns Tags
          ' lowercased, so only lowercase Tags match a value saved from it. Only direct children
          ' are searched.
          If Not rdb.Tag Is Nothing AndAlso rdb.Tag.ToString = ReadValue Then
            rdb.Checked = True
            Return True
          End If
        End If
      Next
    End If
    Return False
  End Function

  ''' <summary>
  ''' Loads a value from an XML node and applies to a TrackBar control
  ''' </summary>
  ''' <param name="parent">XMLNodeParent</param>
  ''' <param name="value_name">Value to be searched for</param>
  ''' <param name="trb">TrackBar Control</param>
  ''' <param name="Offset">Optional Value to add to value in XML. Default is zero.</param>
  ''' <returns>BOOLEAN: True if successful, False if not.</returns>
  Public Function XML_LoadOption(ByVal parent As XmlNode, ByVal value_name As String, ByRef trb As TrackBar, Optional ByVal Offset As Integer = 0) As String
    Dim value_node As XmlNode = parent(value_name)
    Dim Val As Decimal
    If Not value_node Is Nothing AndAlso Decimal.TryParse(value_node.InnerText, Val) _
    AndAlso (Val + Offset >= trb.Minimum And Val + Offset <= trb.Maximum) Then
      ' Value is Integer, so a fractional Decimal is rounded to even on assignment: "2.5" sets 2.
      trb.Value = Val + Offset
      Return True
    Else
      Return False
    End If
  End Function

  Public Function XML_LoadOption(ByVal parent As XmlNode, ByVal value_name As String, ByRef trb As Dotnetrix.Controls.TrackBar, Optional ByVal Offset As Integer = 0) As String
    Dim value_node As XmlNode = parent(value_name)
    Dim Val As Decimal
    If Not value_node Is Nothing AndAlso Decimal.TryParse(value_node.InnerText, Val) _
    AndAlso (Val + Offset >= trb.Minimum And Val + Offset <= trb.Maximum) Then
      trb.Value = Val + Offset
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' <see cref="XML_LoadOption(TrackBar)" /> 
  ''' </summary>
  ''' <param name="parent">XMLNodeParent</param>
  ''' <param name="value_name">Value to be searched for</param>
  ''' <param name="cmb">ComboBox Control</param>
  ''' <param name="Offset">Optional Value to add to value in XML. Default is zero.</param>
  ''' <returns>BOOLEAN: True if successful, False if not.</returns>
  ''' <remarks>Either specify an integer index value (0 to maximum number of items) or text value (SetText set to false)</remarks>
  Public Function XML_LoadOption(ByVal parent As XmlNode, ByVal value_name As String, ByRef cmb As ComboBox, Optional ByVal Offset As Integer = 0, Optional ByVal SetText As Boolean = False) As String
    Dim value_node As XmlNode = parent(value_name)
    If Not value_node Is Nothing Then
      If SetText Then
        ' Tries the exact text, then lower case, then upper case. An unknown value is added as a
        ' new item and selected, so the list grows with saved values it did not hold.
        ' Items.Contains uses Equals, so only String items can match.
        If cmb.Items.Contains(value_node.InnerText) Then
          cmb.SelectedItem = value_node.InnerText
        ElseIf cmb.Items.Contains(value_node.InnerText.ToLower) Then
          cmb.SelectedItem = value_node.InnerText.ToLower
        ElseIf cmb.Items.Contains(value_node.InnerText.ToUpper) Then
          cmb.SelectedItem = value_node.InnerText.ToUpper
        Else 'add it as it is not present
          cmb.Items.Add(value_node.InnerText)
          cmb.SelectedItem = value_node.InnerText
        End If
        Return True
      Else
        Dim Val As Integer
        If Integer.TryParse(value_node.InnerText, Val) Then
          ' An index out of range leaves the selection as it was, yet True is still returned.
          ' Non-integer text falls back to the same text matches but is never added.
          If Val + Offset >= 0 And Val + Offset <= cmb.Items.Count - 1 Then
            cmb.SelectedIndex = Val + Offset
          End If
        Else
          If cmb.Items.Contains(value_node.InnerText) Then
            cmb.SelectedItem = value_node.InnerText
          ElseIf cmb.Items.Contains(value_node.InnerText.ToLower) Then
            cmb.SelectedItem = value_node.InnerText.ToLower
          ElseIf cmb.Items.Contains(value_node.InnerText.ToUpper) Then
            cmb.SelectedItem = value_node.InnerText.ToUpper
          End If

        End If
        Return True
      End If
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' <see cref="XML_LoadOption(TrackBar)" />
  ''' </summary>
  ''' <param name="parent">XMLNodeParent</param>
  ''' <param name="value_name">Value to be searched for</param>
  ''' <param name="txt">TextBox Control</param>
  ''' <param name="Offset">Optional Value to add to value in XML. Default is zero.</param>
  ''' <returns>BOOLEAN: True if successful, False if not.</returns>
  Public Function XML_LoadOption(ByVal parent As XmlNode, ByVal value_name As String, ByRef txt As TextBox, Optional ByVal Offset As Integer = 0) As String
    Dim value_node As XmlNode = parent(value_name)
    If Not value_node Is Nothing Then
      txt.Text = value_node.InnerText
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' <see cref="XML_LoadOption(TrackBar)" />
  ''' </summary>
  ''' <param name="parent">XMLNodeParent</param>
  ''' <param name="value_name">Value to be searched for</param>
  ''' <param name="chk">CheckBox Control</param>
  ''' <param name="Invert">Optional Value used to invert the value set.</param>
  ''' <returns>BOOLEAN: True if successful, False if not.</returns>
  Public Function XML_LoadOption(ByVal parent As XmlNode, ByVal value_name As String, ByRef chk As CheckBox, Optional ByVal Invert As Boolean = False) As String
    Dim value_node As XmlNode = parent(value_name)
    If Not value_node Is Nothing Then
      Dim checked As Boolean
      ' TryParse has already stored its result in checked, so this branch is empty. It accepts
      ' "true" or "false" in any case; otherwise "0" means False and anything else, empty text
      ' included, means True. Invert is applied afterwards.
      If Boolean.TryParse(value_node.InnerText, checked) Then
      ElseIf value_node.InnerText.Trim = "0" Then
        checked = False
      Else
        checked = True
      End If
      If Invert Then checked = Not checked
      chk.Checked = checked
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' <see cref="XML_LoadOption(TrackBar)" />
  ''' </summary>
  ''' <param name="parent">XMLNodeParent</param>
  ''' <param name="value_name">Value to be searched for</param>
  ''' <param name="opt">RadioButton Control</param>
  ''' <param name="Invert">Optional Value used to invert the value set.</param>
  ''' <returns>BOOLEAN: True if successful, False if not.</returns>
  Public Function XML_LoadOption(ByVal parent As XmlNode, ByVal value_name As String, ByRef opt As RadioButton, Optional ByVal Invert As Boolean = False) As String
    Dim value_node As XmlNode = parent(value_name)
    If Not value_node Is Nothing Then
      Dim checked As Boolean
      If Boolean.TryParse(value_node.InnerText, checked) Then
      ElseIf value_node.InnerText.Trim = "0" Then
        checked = False
      Else
        checked = True
      End If
      If Invert Then checked = Not checked
      ' Setting False does not check any other RadioButton in the group.
      opt.Checked = checked
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Checks for a non empty tag value and returns a boolean True if it exists
  ''' </summary>
  ''' <param name="parent">Parent XMLNode</param>
  ''' <param name="value_name">XML Tag value name string.</param>
  ''' <returns>Boolean True if the tag exists and is not empty.</returns>
  Public Function XML_NonEmptyTagExists(ByVal parent As XmlNode, ByVal value_name As String) As Boolean
    Dim value_node As XmlNode = parent(value_name)
    ' Whitespace-only text counts as non-empty.
    If Not value_node Is Nothing AndAlso value_node.InnerText <> "" Then
      Return True
    End If
    Return False
  End Function

#End Region

  ''' <summary>
  ''' Ends the Windows session through Win32 calls: lock, log off, restart or shut down.
  ''' </summary>
  Public Class GetOutOfWindows
    Private Declare Function AdjustTokenPrivileges Lib "advapi32.dll" (ByVal tokenHandle As IntPtr, ByVal disableAllPrivileges As Boolean, ByRef newState As TokenPrivileges, ByVal bufferLength As Integer, ByVal previousState As IntPtr, ByVal returnLength As IntPtr) As Boolean
    Private Declare Function ExitWindowsEx Lib "user32.dll" (ByVal flags As Integer, ByVal reason As Integer) As Boolean
    Private Declare Function GetCurrentProcess Lib "kernel32.dll" () As IntPtr
    Private Declare Sub LockWorkStation Lib "user32.dll" ()
    Private Declare Function LookupPrivilegeValueA Lib "advapi32.dll" (ByVal systemName As String, ByVal privilegeName As String, ByRef lookupID As Long) As Boolean
    Private Declare Function OpenProcessToken Lib "advapi32.dll" (ByVal processHandle As IntPtr, ByVal desiredAccess As Integer, ByRef tokenHandle As IntPtr) As Boolean
    Const SE_PRIVILEGE_ENABLED As Integer = &H2
    Const SE_SHUTDOWN_NAME As String = "SeShutdownPrivilege"
    Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
    Const TOKEN_QUERY As Integer = &H8

    ''' <summary>
    ''' Pack 1 puts Luid straight after PrivilegeCount at offset 4. That gives the 16-byte layout of
    ''' a native TOKEN_PRIVILEGES with one entry. Default packing would move the Long to offset 8,
    ''' and the API would read the wrong fields.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, pack:=1)> Private Structure TokenPrivileges
      Public PrivilegeCount As Integer
      Public Luid As Long
      Public Attributes As Integer
    End Structure

    Private Enum ShutdownMethods
      Logoff = 0
      Shutdown = 1
      ''' <summary>
      ''' 6 combines the restart flag (2) with the force flag (4), so running applications are
      ''' closed without being asked to save. Shutdown and Logoff are not forced.
      ''' </summary>
      Reboot = 6
    End Enum

    ''' <summary>
    ''' ExitWindowsEx only restarts or shuts down when SeShutdownPrivilege is enabled in the calling
    ''' process token, so it is enabled here first.
    ''' </summary>
    Private Shared Sub PerformExit(ByVal usingMethod As Integer)
      'Grab a user token.
      Dim tokenHandle As IntPtr = Nothing
      Dim processHandle As IntPtr = GetCurrentProcess()
      OpenProcessToken(processHandle, TOKEN_QUERY Or TOKEN_ADJUST_PRIVILEGES, tokenHandle)

      'Set the shutdown privelege.
      Dim aPrivileges As TokenPrivileges
      aPrivileges.PrivilegeCount = 1
      aPrivileges.Luid = &H0
      aPrivileges.Attributes = SE_PRIVILEGE_ENABLED
      ' Fills Luid with the local machine's identifier for the shutdown privilege; Nothing as the
      ' system name means the local system.
      LookupPrivilegeValueA(Nothing, SE_SHUTDOWN_NAME, aPrivileges.Luid)
      ' bufferLength is 0 and both previous-state pointers are null, so the earlier privilege
      ' state is not returned.
      AdjustTokenPrivileges(tokenHandle, False, aPrivileges, Nothing, IntPtr.Zero, IntPtr.Zero)

      ExitWindowsEx(usingMethod, 0)
    End Sub

    Public Shared Sub ExitViaLockWorkstation()
      LockWorkStation()
    End Sub

    Public Shared Sub ExitViaLogoff()
      PerformExit(ShutdownMethods.Logoff)
    End Sub

    Public Shared Sub ExitViaReboot()
      PerformExit(ShutdownMethods.Reboot)
    End Sub

    Public Shared Sub ExitViaShutdown()
      PerformExit(ShutdownMethods.Shutdown)
    End Sub
  End Class

End Module
