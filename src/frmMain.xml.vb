' Extends the main form with menu, layout and label control fields and a function that records the
' form's current encoding choices as an XML preset element. The control fields are declared
' WithEvents, so handler methods in the class can attach to their events through Handles clauses.
' GetPreset_XMLElement reads the selected encoder, container, codecs, AviSynth flag, target-size
' settings, container extension and subtitle checkbox, and writes each as a child element under a
' versioned Preset-General element.
Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents miVideoJoiner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRestoreDefaults As System.Windows.Forms.Button
    Friend WithEvents miOpenHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents imglThumbs As System.Windows.Forms.ImageList
    Friend WithEvents miView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miDependencies As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miStartMDW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miPresets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSavePreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLoadPreset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPresetImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miPresetFFmpeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPresetMEncoder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPresetFF2Theora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pFormat As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miWizard As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' CreateElement builds the node for ParentDoc without inserting it into the document, so the
    ''' caller must append the returned element wherever the preset belongs.
    ''' </summary>
    Public Function GetPreset_XMLElement(ByRef ParentDoc As XmlDocument) As XmlElement
        Dim PresetElement As XmlElement = ParentDoc.CreateElement("Preset-General")
        ' The Version attribute is always written as 1.1, whatever the selected values.
        XML_AppendAttribute(ParentDoc, PresetElement, "Version", "1.1")

        XML_AppendChildElement(ParentDoc, PresetElement, "Encoder", SelectedEncoder.Name)
        XML_AppendChildElement(ParentDoc, PresetElement, "Container", SelectedFileFormat)
        XML_AppendChildElement(ParentDoc, PresetElement, "AudioCodec", SelectedAudioCodec)
        XML_AppendChildElement(ParentDoc, PresetElement, "VideoCodec", SelectedVideoCodec)

        ' CStr on a Boolean gives "True" or "False", so both flags are stored as those words.
        XML_AppendChildElement(ParentDoc, PresetElement, "UseAvisynth", CStr(UseAVS))
        XML_AppendChildElement(ParentDoc, PresetElement, "TargetSizeEnabled", CStr(TargetSizeEnabled))
        ' A TargetSize child is written in both branches: the current TargetSize when enabled,
        ' otherwise the fixed text 700, so the element always holds one.
        If TargetSizeEnabled Then XML_AppendChildElement(ParentDoc, PresetElement, "TargetSize", CStr(TargetSize)) Else XML_AppendChildElement(ParentDoc, PresetElement, "TargetSize", "700")

        ' This needs an item selected in cmbContainer; with no selection, SelectedItem is Nothing
        ' and reading Extension throws a NullReferenceException.
        Dim ContainerFormat As FileFormat = CType(cmbContainer.SelectedItem, FileFormat)
        XML_AppendChildElement(ParentDoc, PresetElement, "FileExtension", ContainerFormat.Extension)
        ' The subtitle setting comes straight from the checkbox state, not from a separate field.
        XML_AppendChildElement(ParentDoc, PresetElement, "Subtitles", CStr(chkKeepSubs.Checked))

        Return PresetElement
    End Function

End Class
