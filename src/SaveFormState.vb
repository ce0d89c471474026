''' <summary>
''' Saves and restores the values of a form's input controls as an XML profile. saveFormStateToFile
''' builds a document whose root Profile element carries Name and Type attributes. It then has
''' getSettings walk the control tree recursively and append one flat Param element for each
''' recognised control. loadFormStateFromFile reads such a file back and, only when its Type
''' matches, passes the root to setSettings. setSettings finds each control again by joining a type
''' prefix to the stored Name, so both sides depend on the same prefixes: txt, cmb, chk and num.
''' </summary>
Module SaveFormState


    Public Sub saveFormStateToFile(ByVal file As String, ByVal parent As System.Windows.Forms.Control, ByVal ProfileName As String, ByVal ProfileType As String)
        Dim XmlDoc As Xml.XmlDocument
        Dim XmlDeclaration As Xml.XmlDeclaration
        Dim XmlProfileRoot As Xml.XmlElement
        Dim XmlAttribute As Xml.XmlAttribute

        XmlDoc = New Xml.XmlDocument
        XmlDeclaration = XmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)

        XmlDoc.AppendChild(XmlDeclaration)
        XmlProfileRoot = XmlDoc.CreateElement("Profile")
        XmlDoc.AppendChild(XmlProfileRoot)

        XmlAttribute = XmlDoc.CreateAttribute("Name")
        XmlAttribute.Value = ProfileName
        XmlProfileRoot.Attributes.Append(XmlAttribute)

        XmlAttribute = XmlDoc.CreateAttribute("Type")
        XmlAttribute.Value = ProfileType
        XmlProfileRoot.Attributes.Append(XmlAttribute)

        ' Params are added directly under the Profile root, however deeply the controls are nested
        ' on the form.
        getSettings(parent, XmlDoc, XmlProfileRoot)
        XmlDoc.Save(file)

    End Sub

    Public Function loadFormStateFromFile(ByVal file As String, ByVal parent As System.Windows.Forms.Control, ByVal ProfileType As String) As Boolean
        Dim XmlDoc As New Xml.XmlDocument
        ' With no resolver, Load does not fetch external DTDs or entities that the file refers to.
        XmlDoc.XmlResolver = Nothing
        XmlDoc.Load(file)
        ' Index 1 assumes the XML declaration is the first child and Profile the second, which is
        ' the layout saveFormStateToFile writes.
        Dim ProfileRoot As Xml.XmlElement = XmlDoc.ChildNodes(1)
        Dim Type As String = ProfileRoot.GetAttribute("Type")

        ' On a type mismatch the controls are left untouched and the caller gets False.
        If Type = ProfileType Then
            setSettings(parent, XmlDoc, XmlDoc.ChildNodes(1))
            Return True
        Else
            Return False
        End If
    End Function

    Public Function getSettings(ByVal Container As System.Windows.Forms.Control, ByRef Doc As Xml.XmlDocument, ByRef DocRoot As Xml.XmlElement) As String
        Dim retError As String = ""
        Dim ctrl As System.Windows.Forms.Control
        Dim XmlParam As Xml.XmlElement
        Dim XmlParamAttr1, XmlParamAttr2, XmlParamAttr3 As Xml.XmlAttribute
        Dim Success As Boolean = False

        For Each ctrl In Container.Controls
            Success = False
            XmlParam = Doc.CreateElement("Param")
            XmlParamAttr1 = Doc.CreateAttribute("Name")
            XmlParamAttr2 = Doc.CreateAttribute("Type")
            XmlParamAttr3 = Doc.CreateAttribute("Value")

            ' Controls with blank names are skipped along with their whole subtree, because
            ' Continue For also bypasses the recursion below.
            If ctrl.Name.Trim() = "" Then
                Continue For
            End If
            XmlParamAttr1.Value = ctrl.Name
            If TypeOf (ctrl) Is TextBox Then
                Dim txt As System.Windows.Forms.TextBox = ctrl
                ' Replace removes every occurrence of the prefix, not only a leading one, so
                ' txtBitrate is stored as Bitrate.
                XmlParamAttr1.Value = ctrl.Name.Replace("txt", "")

                XmlParamAttr2.Value = "Text"
                XmlParamAttr3.Value = txt.Text
                Success = True
            ElseIf TypeOf (ctrl) Is ComboBox Then
                Dim cmb As System.Windows.Forms.ComboBox = ctrl
                XmlParamAttr1.Value = ctrl.Name.Replace("cmb", "")

                XmlParamAttr2.Value = "Selection"
                XmlParamAttr3.Value = cmb.Text
                Success = True

            ElseIf TypeOf (ctrl) Is CheckBox Then
                Dim chk As System.Windows.Forms.CheckBox = ctrl
                XmlParamAttr1.Value = ctrl.Name.Replace("chk", "")

                XmlParamAttr2.Value = "Boolean"
                ' Boolean.ToString writes True or False, which Boolean.Parse in setSettings reads
                ' back.
                XmlParamAttr3.Value = chk.Checked.ToString
                Success = True
            ElseIf TypeOf (ctrl) Is NumericUpDown Then
                Dim num As System.Windows.Forms.NumericUpDown = ctrl
                XmlParamAttr1.Value = ctrl.Name.Replace("num", "")

                XmlParamAttr2.Value = "Number"
                ' The decimal text follows the current culture, and CDec in setSettings also reads
                ' it with the current culture.
                XmlParamAttr3.Value = num.Value.ToString
                Success = True
            Else
                ' Other control types write no Param but still jump to the recursion, so
                ' containers such as panels are still searched for inputs.
                GoTo ContainerHasChildren
            End If
            If Success Then
                XmlParam.Attributes.Append(XmlParamAttr1)
                XmlParam.Attributes.Append(XmlParamAttr2)
                XmlParam.Attributes.Append(XmlParamAttr3)
                DocRoot.AppendChild(XmlParam)
            End If
ContainerHasChildren:

            If ctrl.HasChildren Then
                retError = retError + getSettings(ctrl, Doc, DocRoot)
            End If
        Next
        Getsettings = retError

    End Function

    Public Function setSettings(ByVal Container As System.Windows.Forms.Control, ByRef Doc As Xml.XmlDocument, ByRef DocRoot As Xml.XmlElement) As String
        Dim retError As String = ""
        Dim objList As System.Windows.Forms.Control = Nothing
        Dim ctrlList() As System.Windows.Forms.Control

        For Each param As Xml.XmlElement In DocRoot.ChildNodes
            If param.GetAttribute("Name") = "" Then
                Continue For
            End If
            Select Case param.GetAttribute("Type")
                Case "Text"

                    ' Find searches all descendants. If the name matches zero controls or several,
                    ' the parameter is skipped rather than guessed.
                    ctrlList = Container.Controls.Find("txt" & param.GetAttribute("Name"), True)
                    If ctrlList.Length <> 1 Then
                        Continue For
                    End If

                    objList = ctrlList(0)

                    Dim txt As System.Windows.Forms.TextBox = objList
                    txt.Text = param.GetAttribute("Value")

                Case "Selection"


                    ctrlList = Container.Controls.Find("cmb" & param.GetAttribute("Name"), True)
                    If ctrlList.Length <> 1 Then
                        Continue For
                    End If

                    objList = ctrlList(0)


                    Dim cmb As System.Windows.Forms.ComboBox = objList
                    cmb.SelectedItem = param.GetAttribute("Value")

                Case "Boolean"

                    ctrlList = Container.Controls.Find("chk" & param.GetAttribute("Name"), True)
                    If ctrlList.Length <> 1 Then
                        Continue For
                    End If

                    objList = ctrlList(0)


                    Dim chk As System.Windows.Forms.CheckBox = objList
                    chk.Checked = Boolean.Parse(param.GetAttribute("Value"))

                Case "Number"
                    ctrlList = Container.Controls.Find("num" & param.GetAttribute("Name"), True)
                    If ctrlList.Length <> 1 Then
                        Continue For
                    End If

                    objList = ctrlList(0)


                    Dim num As System.Windows.Forms.NumericUpDown = objList
                    ' A value outside the control's Minimum and Maximum makes this assignment
                    ' throw ArgumentOutOfRangeException.
                    num.Value = CDec(param.GetAttribute("Value"))

            End Select

            ' Params written by getSettings have only attributes, so this recursion runs only for
            ' files that have nested elements.
            If param.HasChildNodes Then
                retError = retError + setSettings(objList, Doc, param)
            End If
        Next

        setSettings = retError
    End Function

End Module
