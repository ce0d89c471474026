' Declares the main window's controls, dialogs, timers, image lists and menus as Friend WithEvents
' fields of a partial form class. Any code in the assembly can reach these fields, and methods
' with Handles clauses that name them receive their events. Each field holds one object, so a
' handler attached through one field never fires for an object held by a different field.
Imports System.Management


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Because each field is WithEvents, assigning a new object to it moves every Handles-clause
    ''' handler from the old object to the new one. Setting a field to Nothing detaches those
    ''' handlers.
    ''' </summary>
    Friend WithEvents cmbVideoCodec As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents chFilename As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Each dialog field is one reusable instance, so values such as FileName or SelectedPath stay
    ''' on the object between ShowDialog calls until the code changes them.
    ''' </summary>
    Friend WithEvents dlgAddFiles As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgOutputFolder As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, and only while Enabled is True. Its
    ''' handlers can therefore touch these controls directly, but a long-running handler freezes the
    ''' window.
    ''' </summary>
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents cmdVideoEncoderConfig As System.Windows.Forms.Button
    Friend WithEvents cmdAudioEncoderConfig As System.Windows.Forms.Button
    Friend WithEvents dlgPadColor As System.Windows.Forms.ColorDialog
    Friend WithEvents cmbAudioCodec As System.Windows.Forms.ComboBox
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tmrMEncoder As System.Windows.Forms.Timer
    Friend WithEvents tmrTestSeek As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList scales all of its images to a single ImageSize. Images that must appear at
    ''' different sizes therefore need separate lists.
    ''' </summary>
    Friend WithEvents imgl36 As System.Windows.Forms.ImageList
    Friend WithEvents imgl40 As System.Windows.Forms.ImageList
    Friend WithEvents imgl46 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Each ToolStripMenuItem raises Click independently, so every entry in this context menu needs
    ''' its own handler or its own Handles clause.
    ''' </summary>
    Friend WithEvents cmsFile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miAudioTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglFilterSmall As System.Windows.Forms.ImageList
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents miCrop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dlgGUIFont As System.Windows.Forms.FontDialog
    Friend WithEvents dlgPresetOpen As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Separators raise no useful events and only group the surrounding items visually.
    ''' </summary>
    Friend WithEvents cmsFileSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miRepair As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSaveStream As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMerge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglButtons As System.Windows.Forms.ImageList
    Friend WithEvents miProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglFileSmall As System.Windows.Forms.ImageList
    Friend WithEvents imglFilterLarge As System.Windows.Forms.ImageList
    Friend WithEvents cmbContainer As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Controls that keep default names such as TextBox1 and ComboBox1 are still full WithEvents
    ''' fields, so renaming them requires updating any Handles clause that names them.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A ListView shows ColumnHeader objects only while its View is Details. In other views, the
    ''' size and duration columns are not displayed.
    ''' </summary>
    Friend WithEvents chSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDuration As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdVF As System.Windows.Forms.Button
    Friend WithEvents miDuration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgl16 As System.Windows.Forms.ImageList
    Friend WithEvents cmsFileSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    ''' <summary>
    ''' A MenuStrip holds only top-level items. An item's position in the menu tree depends on which
    ''' parent's DropDownItems contains it, not on the order of these declarations.
    ''' </summary>
    Friend WithEvents msForm As System.Windows.Forms.MenuStrip
    Friend WithEvents miFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miGUIFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoder As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The encoder items are independent objects. Checking one does not uncheck the others unless
    ''' code does so explicitly.
    ''' </summary>
    Friend WithEvents miEncoderFFmpeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderMEncoder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderFF2Theora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMatrixEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSubtitleTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgLoadSub As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgPresetSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents miHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderX264 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miVideoTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAboutFFCoder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderXvidEncRaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderLAME As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderFAAC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderNeroAAC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderOggEnc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miInputFramerate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miEncoderAVS2AVI As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Adding a new menu item means declaring it here and also adding it to a parent's
    ''' DropDownItems. A field that is never added to a parent never appears on screen.
    ''' </summary>
    Friend WithEvents miEncoderWavPack As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
