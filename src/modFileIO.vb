' Keeps the program's folder paths, creates the default folders under the user's Documents folder,
' and saves and loads two kinds of XML file: the options file bc.xml and design templates.
' setDefaultSaveFolder has to run first, because every other path is built from MyDocumentsPath;
' getOptions can then replace the save and template folders with stored ones. saveTemplate decides
' between creating the folder, writing a new file and overwriting one behind a .bak copy, and each
' of these ends in saveTemplateXML. That method writes the logo boxes, images as base64, colors,
' text settings and Form1 control states. getTemplate reads the same element names back, so any
' element renamed or added on one side must be matched on the other.
Imports System.IO
Imports System.Xml
Imports ComponentFactory.Krypton.Toolkit

Module modFileIO
    Public fileDialog As New FolderBrowserDialog
    ''' <summary>
    ''' Turns the twelve design colors into text for the template and back again; saveTemplateXML
    ''' uses ConvertToString and getTemplate uses ConvertFromString on the same instance.
    ''' </summary>
    Public colorConv As New ColorConverter

    ''' <summary>
    ''' Base folder for everything else in this module; it ends in a backslash, so folder and file
    ''' names are appended with no separator.
    ''' </summary>
    Public MyDocumentsPath As String
    Public TeamNamePath As String
    ''' <summary>
    ''' Folder getTemplate opens templates from; the file name is appended directly, so it must end
    ''' in a separator.
    ''' </summary>
    Public TemplatePath As String
    ''' <summary>
    ''' Template name without extension; ".xml" is appended when saving and loading, and ".xml.bak"
    ''' for the overwrite backup.
    ''' </summary>
    Public TemplateName As String
    ''' <summary>
    ''' Where saveTemplate writes; it starts under MyDocumentsPath and can be replaced by the
    ''' Templates_Folder value in bc.xml.
    ''' </summary>
    Public SelectedTemplateSaveFolder As String
    Public SelectedSaveFolder As String

    ''' <summary>
    ''' Sets the three working folders under Documents and creates any that are missing; it must run
    ''' before setOptions or getOptions, which both build the bc.xml path from MyDocumentsPath.
    ''' </summary>
    Public Sub setDefaultSaveFolder()
        MyDocumentsPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\elrelor Software\Ballcap Creator\"

        TeamNamePath = MyDocumentsPath & "Cap Logos\"
        SelectedSaveFolder = MyDocumentsPath & "Saved Ballcaps\"
        SelectedTemplateSaveFolder = MyDocumentsPath & "Templates\"

        ' Directory.CreateDirectory also creates every missing parent, so the base folder does not
        ' need to exist first. A failure is shown and the remaining folders are skipped, but the
        ' path variables stay set.
        Try
            'Check if folder exists, create it if not
            If Not Directory.Exists(SelectedSaveFolder) Then
                Directory.CreateDirectory(MyDocumentsPath & "Saved Ballcaps\")
            End If

            If Not Directory.Exists(TeamNamePath) Then
                Directory.CreateDirectory(MyDocumentsPath & "Cap Logos\")
            End If

            If Not Directory.Exists(SelectedTemplateSaveFolder) Then
                Directory.CreateDirectory(MyDocumentsPath & "Templates\")
            End If
        Catch ex As Exception
            KryptonMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current options over bc.xml as Data/Options/&lt;name&gt; elements; getOptions
    ''' matches only the element names, so the nesting does not matter when reading.
    ''' </summary>
    Public Sub setOptions()
        Dim writerSettings As New XmlWriterSettings
        writerSettings.Indent = True

        ' XmlWriter.Create replaces any existing bc.xml; the folder must already exist, which
        ' setDefaultSaveFolder ensures.
        Dim writer As XmlWriter = XmlWriter.Create(MyDocumentsPath & "bc.xml", writerSettings)

        With writer
            .WriteStartDocument()
            .WriteComment("XML Database.")
            .WriteStartElement("Data")
            .WriteStartElement("Options")

            .WriteStartElement("Save_Folder")
            .WriteString(SelectedSaveFolder)
            .WriteEndElement()

            .WriteStartElement("Templates_Folder")
            .WriteString(SelectedTemplateSaveFolder)
            .WriteEndElement()

            .WriteStartElement("Confirm_Exit")
            ' The value is turned into text implicitly, and getOptions reads it back with CBool,
            ' so it must be written as a boolean text such as True or False.
            .WriteString(ConfirmExit)
            .WriteEndElement()

            .WriteStartElement("AutoUpdateOn")
            .WriteString(AutoUpdateOn)
            .WriteEndElement()

            ' Closes Options; WriteEndDocument then closes the still open Data element.
            .WriteEndElement()
            .WriteEndDocument()
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Loads bc.xml over the defaults from setDefaultSaveFolder; with no file, those defaults stay.
    ''' Nothing here catches an exception from a malformed file or a value CBool cannot parse, so it
    ''' goes to the caller.
    ''' </summary>
    Public Sub getOptions()
        If File.Exists(MyDocumentsPath & "bc.xml") Then
            Using reader As New XmlTextReader(MyDocumentsPath & "bc.xml")
                ' With no resolver, no external DTD or entity is fetched while the file is read.
                reader.XmlResolver = Nothing
                Do While (reader.Read())
                    Select Case reader.NodeType
                        Case XmlNodeType.Element
                            If (reader.Name = "Save_Folder") Then
                                ' ReadInnerXml leaves the reader on the node after the end tag,
                                ' here the indent whitespace, so the next Read still lands on the
                                ' next element. The Ifs below also do not match again, because
                                ' that whitespace node has no name.
                                SelectedSaveFolder = reader.ReadInnerXml
                            End If
                            If (reader.Name = "Templates_Folder") Then
                                SelectedTemplateSaveFolder = reader.ReadInnerXml
                            End If
                            If (reader.Name = "Confirm_Exit") Then
                                ConfirmExit = CBool(reader.ReadInnerXml)
                            End If
                            If (reader.Name = "AutoUpdateOn") Then
                                AutoUpdateOn = CBool(reader.ReadInnerXml)
                            End If
                    End Select
                Loop
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the whole template was written; on an error it shows it and returns False.
    ''' </summary>
    Public Function saveTemplateXML() As Boolean
        ' Layer index for the Extra_Layer loop; on the Else path it is still 0, so the empty
        ' element there is named Extra_Layer0.
        Dim i As Integer
        ' Declared outside the Try so that the Finally can close whatever Create returned; it
        ' stays Nothing if Create itself threw.
        Dim writer As XmlWriter = Nothing
        Try
            Dim writerSettings As New XmlWriterSettings
            writerSettings.Indent = True

            ' An existing file of this name is replaced; saveTemplate keeps it as .xml.bak before
            ' this runs.
            writer = XmlWriter.Create(SelectedTemplateSaveFolder & TemplateName & ".xml", writerSettings)

            With writer
                .WriteStartDocument()
                .WriteComment("XML Database.")
                .WriteStartElement("Data")

                .WriteStartElement("Options")
                .WriteStartElement("TempTeamName")
                .WriteString(Form1.txtTeamName.Text)
                .WriteEndElement()

                'Save logo/text settings

                .WriteStartElement("logoLocation1_X")
                ' Rectangle values are turned into text implicitly; getTemplate reads each one
                ' back with CInt.
                .WriteString(logoLocation1.X)
                .WriteEndElement()

                .WriteStartElement("logoLocation1_Y")
                .WriteString(logoLocation1.Y)
                .WriteEndElement()

                .WriteStartElement("logoLocation1_Width")
                .WriteString(logoLocation1.Width)
                .WriteEndElement()

                .WriteStartElement("logoLocation1_Height")
                .WriteString(logoLocation1.Height)
                .WriteEndElement()

                .WriteStartElement("logoLocation2_X")
                .WriteString(logoLocation2.X)
                .WriteEndElement()

                .WriteStartElement("logoLocation2_Y")
                .WriteString(logoLocation2.Y)
                .WriteEndElement()

                .WriteStartElement("logoLocation2_Width")
                .WriteString(logoLocation2.Width)
                .WriteEndElement()

                .WriteStartElement("logoLocation2_Height")
                .WriteString(logoLocation2.Height)
                .WriteEndElement()

                .WriteStartElement("logoLocation3_X")
                .WriteString(logoLocation3.X)
                .WriteEndElement()

                .WriteStartElement("logoLocation3_Y")
                .WriteString(logoLocation3.Y)
                .WriteEndElement()

                .WriteStartElement("logoLocation3_Width")
                .WriteString(logoLocation3.Width)
                .WriteEndElement()

                .WriteStartElement("logoLocation3_Height")
                .WriteString(logoLocation3.Height)
                .WriteEndElement()

                ' Read into temporaries by getTemplate and applied only at its end.
                .WriteStartElement("fromImage")
                .WriteString(fromImage.ToString)
                .WriteEndElement()

                .WriteStartElement("fromFont")
                .WriteString(fromFont.ToString)
                .WriteEndElement()

                ' The logo is written only in image mode. Its bytes are saved in the image's own
                ' RawFormat into memory and written as base64; otherwise an empty Wordmark is
                ' written, which getTemplate skips.
                If originalLogo1 IsNot Nothing And fromImage = True Then
                    Dim strmID1 As New MemoryStream
                    Dim imgFormat1 As Imaging.ImageFormat = originalLogo1.RawFormat
                    originalLogo1.Save(strmID1, imgFormat1)

                    .WriteStartElement("Wordmark")
                    ' GetBuffer returns the stream's whole internal buffer, which can be longer
                    ' than the data. The Length bound writes only the image bytes: with 200 bytes
                    ' in a 256-byte buffer, 200 are encoded.
                    .WriteBase64(strmID1.GetBuffer, 0, CInt(strmID1.Length))
                    .WriteEndElement()
                Else
                    .WriteElementString("Wordmark", String.Empty)
                End If

                .WriteStartElement("selExtraLayer")
                ' A CheckState is turned into its number (0, 1 or 2) as text, and getTemplate
                ' turns it back with CInt; the other check boxes below work the same way.
                .WriteString(Form1.chkUseExtraLayer.CheckState)
                .WriteEndElement()

                .WriteStartElement("layerCount")
                ' layerCount is the last layer index, not a count, so the loop below runs from 0
                ' to it inclusive.
                .WriteString(layerCount.ToString)
                .WriteEndElement()

                ' With layerCount 2, elements Extra_Layer0, Extra_Layer1 and Extra_Layer2 are
                ' written, each image encoded in its own RawFormat.
                If ImportedLayer IsNot Nothing And UseExtraLayer = True Then
                    For i = 0 To layerCount
                        Dim strmID As New MemoryStream
                        Dim imgFormat As Imaging.ImageFormat = ImportedLayer(i).RawFormat
                        ImportedLayer(i).Save(strmID, imgFormat)

                        .WriteStartElement("Extra_Layer" & i)
                        .WriteBase64(strmID.GetBuffer, 0, CInt(strmID.Length))
                        .WriteEndElement()
                    Next
                Else
                    ' The single empty Extra_Layer0 tells getTemplate that there are no layers to
                    ' load.
                    .WriteElementString("Extra_Layer" & i, String.Empty)
                End If

                .WriteStartElement("Color1")
                ' The text written here is what colorConv.ConvertFromString in getTemplate turns
                ' back into a color.
                .WriteString(colorConv.ConvertToString(c1))
                .WriteEndElement()

                .WriteStartElement("Color2")
                .WriteString(colorConv.ConvertToString(c2))
                .WriteEndElement()

                .WriteStartElement("Color3")
                .WriteString(colorConv.ConvertToString(c3))
                .WriteEndElement()

                .WriteStartElement("Color4")
                .WriteString(colorConv.ConvertToString(c4))
                .WriteEndElement()

                .WriteStartElement("Color5")
                .WriteString(colorConv.ConvertToString(c5))
                .WriteEndElement()

                .WriteStartElement("Color6")
                .WriteString(colorConv.ConvertToString(c6))
                .WriteEndElement()

                .WriteStartElement("Color7")
                .WriteString(colorConv.ConvertToString(c7))
                .WriteEndElement()

                .WriteStartElement("Color8")
                .WriteString(colorConv.ConvertToString(c8))
                .WriteEndElement()

                .WriteStartElement("Color9")
                .WriteString(colorConv.ConvertToString(c9))
                .WriteEndElement()

                .WriteStartElement("Color10")
                .WriteString(colorConv.ConvertToString(c10))
                .WriteEndElement()

                .WriteStartElement("Color11")
                .WriteString(colorConv.ConvertToString(c11))
                .WriteEndElement()

                .WriteStartElement("Color12")
                .WriteString(colorConv.ConvertToString(c12))
                .WriteEndElement()

                .WriteStartElement("strLetter1")
                .WriteString(Form1.txtLetter1.Text)
                .WriteEndElement()

                .WriteStartElement("strLetter2")
                .WriteString(Form1.txtLetter2.Text)
                .WriteEndElement()

                .WriteStartElement("FontOutlineSize1")
                ' A NumericUpDown Value is a Decimal, written as text and read back with CDec.
                .WriteString(Form1.nudOutlineSize1.Value)
                .WriteEndElement()

                .WriteStartElement("FontOutlineSize2")
                .WriteString(Form1.nudOutlineSize2.Value)
                .WriteEndElement()

                .WriteStartElement("selTextAngle1")
                .WriteString(Form1.nudTextAngle1.Value)
                .WriteEndElement()

                .WriteStartElement("selTextAngle2")
                .WriteString(Form1.nudTextAngle2.Value)
                .WriteEndElement()

                ' Size and style are written before selFont, because getTemplate builds the Font
                ' from selFontSize and selFontStyle when it reaches selFont.
                .WriteStartElement("selFontSize")
                .WriteString(selFontSize)
                .WriteEndElement()

                .WriteStartElement("selFontStyle")
                .WriteString(selFontStyle)
                .WriteEndElement()

                .WriteStartElement("selFont")
                .WriteString(Form1.txtSelectedFont.Text)
                .WriteEndElement()

                .WriteStartElement("UseText2")
                .WriteString(Form1.chkUseText2.CheckState)
                .WriteEndElement()

                .WriteStartElement("LockText")
                .WriteString(Form1.chkLockText.CheckState)
                .WriteEndElement()

                .WriteStartElement("selPinstripes")
                .WriteString(Form1.cboPinstripes.Text)
                .WriteEndElement()

                .WriteStartElement("selBill")
                .WriteString(Form1.cboBillElements.Text)
                .WriteEndElement()

                .WriteStartElement("selBiColor")
                .WriteString(Form1.chkBiColor.CheckState)
                .WriteEndElement()

                .WriteStartElement("selEyelets")
                .WriteString(Form1.chkEyelets.CheckState)
                .WriteEndElement()

                .WriteStartElement("selShadingLight")
                .WriteString(Form1.chkLight.CheckState)
                .WriteEndElement()

                .WriteStartElement("selShadingDark")
                .WriteString(Form1.chkDark.CheckState)
                .WriteEndElement()

                .WriteStartElement("selTexture")
                .WriteString(Form1.cboTextures.Text)
                .WriteEndElement()

                .WriteStartElement("imgOpacityLight")
                ' TrackBar values are integers; getTemplate assigns them back with CInt.
                .WriteString(Form1.tbLight.Value)
                .WriteEndElement()

                .WriteStartElement("imgOpacityDark")
                .WriteString(Form1.tbDark.Value)
                .WriteEndElement()

                .WriteStartElement("textureOpacity")
                .WriteString(Form1.tbTextures.Value)
                .WriteEndElement()

                ' Closes Options; WriteEndDocument then closes Data.
                .WriteEndElement()
                .WriteEndDocument()
                .Close()
            End With
            ' The Finally still runs after this Return and closes the writer.
            Return True
        Catch ex As Exception
            ' A partly written file can be left behind; on the overwrite path, saveTemplate moves
            ' the .bak copy back over it.
            KryptonMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' The file is released on the error path too.
            If writer IsNot Nothing Then writer.Close()
        End Try
    End Function

    ''' <summary>
    ''' There are three cases. With no file and no folder, a task dialog offers to create the folder
    ''' and save. With no file but an existing folder, the template is written directly. With an
    ''' existing file, the user is asked whether to overwrite it.
    ''' </summary>
    Public Sub saveTemplate()
        'Check if template file exists
        If Not File.Exists(SelectedTemplateSaveFolder & TemplateName & ".xml") Then
            'Check if folder does not exist
            If Not Directory.Exists(SelectedTemplateSaveFolder) Then

                ' These settings go on Form1's shared KryptonTaskDialog; the Yes button only
                ' closes it, with nothing saved.
                Form1.KryptonTaskDialog.WindowTitle = "Template location not found!"
                Form1.KryptonTaskDialog.MainInstruction = "Folder does not exist."
                Form1.KryptonTaskDialog.Content = SelectedTemplateSaveFolder
                Form1.KryptonTaskDialog.Icon = MessageBoxIcon.Exclamation

                Form1.KryptonTaskDialog.CommonButtons = ComponentFactory.Krypton.Toolkit.TaskDialogButtons.Yes

                'Custom buttons also show first (listed left to right), before any common buttons.

                Dim btnCreateFolderNow As New ComponentFactory.Krypton.Toolkit.KryptonTaskDialogCommand
                btnCreateFolderNow.Text = "Create Folder Now"
                btnCreateFolderNow.Image = Global.Ballcap_Creator.My.Resources.Resources.arrow_right_green
                ' Choosing this command runs CreateFolder_Execute, which creates the folder and
                ' saves. VB allows the handler to be a method with no parameters.
                AddHandler btnCreateFolderNow.Execute, AddressOf CreateFolder_Execute
                Form1.KryptonTaskDialog.CommandButtons.Add(btnCreateFolderNow)

                ' ShowDialog blocks until the dialog closes. The command list is then cleared so
                ' the button is not added a second time on the next showing.
                Form1.KryptonTaskDialog.ShowDialog()
                Form1.KryptonTaskDialog.CommandButtons.Clear()

                btnCreateFolderNow.Dispose()
                Form1.KryptonTaskDialog.Dispose()

            Else
                'Saves XML File here for template
                If saveTemplateXML() Then KryptonMessageBox.Show("Template Saved" & vbCrLf & vbCrLf & SelectedTemplateSaveFolder & TemplateName & ".xml", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' The message box has only Yes and No, so one of the two branches below always
            ' applies.
            Dim answer As Integer = KryptonMessageBox.Show("File exist." & vbCrLf & vbCrLf & SelectedTemplateSaveFolder & TemplateName & ".xml" & vbCrLf & vbCrLf & "Do you want to overwrite the existing file?", "Overwrite file?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If answer = DialogResult.Yes Then
                ' The old file is moved aside while the new one is written. It is deleted once the
                ' new one is saved, and put back if saveTemplateXML fails.
                FileIO.FileSystem.MoveFile(SelectedTemplateSaveFolder & TemplateName & ".xml", SelectedTemplateSaveFolder & TemplateName & ".xml.bak", True)
                'Save the file
                If saveTemplateXML() Then
                    FileIO.FileSystem.DeleteFile(SelectedTemplateSaveFolder & TemplateName & ".xml.bak")
                    KryptonMessageBox.Show("Template Saved" & vbCrLf & vbCrLf & SelectedTemplateSaveFolder & TemplateName & ".xml", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    FileIO.FileSystem.MoveFile(SelectedTemplateSaveFolder & TemplateName & ".xml.bak", SelectedTemplateSaveFolder & TemplateName & ".xml", True)
                End If
            ElseIf answer = DialogResult.No Then
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs from the task dialog's command when the template folder was missing. CreateDirectory
    ''' builds the whole path, and no overwrite check is needed because the file could not exist in
    ''' a missing folder.
    ''' </summary>
    Public Sub CreateFolder_Execute()
        Directory.CreateDirectory(SelectedTemplateSaveFolder)
        'Saves XML File here for template after folder is created
        If saveTemplateXML() Then KryptonMessageBox.Show("Template Saved" & vbCrLf & vbCrLf & SelectedTemplateSaveFolder & TemplateName & ".xml", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Reads the template that saveTemplateXML wrote back into the design values and Form1's
    ''' controls; setting a control runs its handler, which sets the value behind it. It follows
    ''' ResetAllControls, so an element left empty keeps the reset's value.
    ''' </summary>
    Public Sub getTemplate()
        ' Layer index parsed from an Extra_LayerN element name.
        Dim i As Integer
        ' Holds an element's text where it must be checked before use: Wordmark, selFont and the
        ' layers.
        Dim strValue As String
        ' The Image and Font check boxes are set last. Until then Font stays checked from the
        ' reset, so the text handlers follow the text, outline and angle boxes as they are set.
        Dim TempFromImage, TempFromFont As Boolean

        ' Reads from TemplatePath, not SelectedTemplateSaveFolder. Nothing here catches a missing
        ' file or an unparsable value, so the exception goes to the caller.
        Using reader As New XmlTextReader(TemplatePath & TemplateName & ".xml")
            reader.XmlResolver = Nothing
            Do While (reader.Read())
                ' Reading an element leaves the reader on the node after its end tag. When that
                ' node is the next element (written back to back), it is read here too.
                Do While reader.NodeType = XmlNodeType.Element
                    ' Each named Case consumes its whole element with ReadElementContentAsString;
                    ' only Case Else can leave without reading, which keeps this loop from
                    ' repeating on the same node.
                    Select Case reader.Name
                        Case "TempTeamName"
                            Form1.txtTeamName.Text = reader.ReadElementContentAsString
                        Case "logoLocation1_X"
                            logoLocation1.X = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation1_Y"
                            logoLocation1.Y = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation1_Width"
                            logoLocation1.Width = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation1_Height"
                            logoLocation1.Height = CInt(reader.ReadElementContentAsString)
                            ' scaleImage fits the item into this square box, so it comes back
                            ' as large as it was saved. A box of 0 sizes it anew.
                            newWidth1 = Math.Max(logoLocation1.Width, logoLocation1.Height)
                            ' For a box saved as 120 by 80, newWidth1 and newHeight1 both become
                            ' 120.
                            newHeight1 = newWidth1
                        Case "logoLocation2_X"
                            logoLocation2.X = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation2_Y"
                            logoLocation2.Y = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation2_Width"
                            logoLocation2.Width = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation2_Height"
                            logoLocation2.Height = CInt(reader.ReadElementContentAsString)
                            newWidth2 = Math.Max(logoLocation2.Width, logoLocation2.Height)
                            newHeight2 = newWidth2
                        Case "logoLocation3_X"
                            logoLocation3.X = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation3_Y"
                            logoLocation3.Y = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation3_Width"
                            logoLocation3.Width = CInt(reader.ReadElementContentAsString)
                        Case "logoLocation3_Height"
                            logoLocation3.Height = CInt(reader.ReadElementContentAsString)
                            newWidth3 = Math.Max(logoLocation3.Width, logoLocation3.Height)
                            newHeight3 = newWidth3
                        Case "fromImage"
                            ' Only stored here; the check box is set after the loop, as the
                            ' comment at the top explains.
                            TempFromImage = CBool(reader.ReadElementContentAsString)
                        Case "fromFont"
                            TempFromFont = CBool(reader.ReadElementContentAsString)
                        Case "Wordmark"
                            strValue = reader.ReadElementContentAsString
                            If strValue <> String.Empty Then
                                ' The MemoryStream is not closed, since an image from
                                ' Image.FromStream needs its stream for as long as it lives. The
                                ' logo boxes come before Wordmark in the file, so newWidth1 and
                                ' newHeight1 are already set when scaleImage runs.
                                originalLogo1 = Image.FromStream(New MemoryStream(Convert.FromBase64String(strValue)))
                                Form1.pbLogo.Image = originalLogo1
                                scaleImage(originalLogo1, 1)
                            End If
                        Case "selExtraLayer"
                            ' The number written by saveTemplateXML goes back into a CheckState: 0
                            ' unchecked, 1 checked, 2 indeterminate.
                            Form1.chkUseExtraLayer.CheckState = CInt(reader.ReadElementContentAsString)
                        Case "layerCount"
                            ' layerCount is the last Extra_Layer index, so it is set below from the
                            ' layers read. An empty Extra_Layer0 keeps the reset's none.
                            reader.ReadElementContentAsString()
                        Case "Color1"
                            ' ConvertFromString returns an Object, which is converted to the color
                            ' variable on assignment.
                            c1 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color2"
                            c2 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color3"
                            c3 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color4"
                            c4 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color5"
                            c5 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color6"
                            c6 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color7"
                            c7 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color8"
                            c8 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color9"
                            c9 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color10"
                            c10 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color11"
                            c11 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "Color12"
                            c12 = colorConv.ConvertFromString(reader.ReadElementContentAsString)
                        Case "strLetter1"
                            Form1.txtLetter1.Text = reader.ReadElementContentAsString
                        Case "strLetter2"
                            Form1.txtLetter2.Text = reader.ReadElementContentAsString
                        Case "FontOutlineSize1"
                            ' A NumericUpDown throws if Value falls outside its Minimum to Maximum
                            ' range, so the saved numbers must fit the control's current limits.
                            Form1.nudOutlineSize1.Value = CDec(reader.ReadElementContentAsString)
                        Case "FontOutlineSize2"
                            Form1.nudOutlineSize2.Value = CDec(reader.ReadElementContentAsString)
                        Case "selTextAngle1"
                            Form1.nudTextAngle1.Value = CDec(reader.ReadElementContentAsString)
                        Case "selTextAngle2"
                            Form1.nudTextAngle2.Value = CDec(reader.ReadElementContentAsString)
                        Case "selFontSize"
                            ' Must be read before selFont, which builds the Font from it; the
                            ' saved file has this order.
                            selFontSize = CSng(reader.ReadElementContentAsString)
                        Case "selFontStyle"
                            ' The integer form of the FontStyle flags, where Bold is 1 and Italic
                            ' is 2, so 3 means bold italic.
                            selFontStyle = CInt(reader.ReadElementContentAsString)
                        Case "selFont"
                            strValue = reader.ReadElementContentAsString
                            ' A font that is not installed here keeps the current one.
                            If IsFontInstalled(strValue) Then
                                ' The Font is built from the size and style read just before, so a
                                ' template with no selFontSize or selFontStyle uses the current
                                ' ones.
                                selFont = New Font(strValue, selFontSize, selFontStyle)
                                Form1.txtSelectedFont.Text = strValue
                            End If
                        Case "UseText2"
                            Form1.chkUseText2.CheckState = CInt(reader.ReadElementContentAsString)
                        Case "LockText"
                            Form1.chkLockText.CheckState = CInt(reader.ReadElementContentAsString)
                        Case "selPinstripes"
                            Form1.cboPinstripes.Text = reader.ReadElementContentAsString
                        Case "selBill"
                            Form1.cboBillElements.Text = reader.ReadElementContentAsString
                        Case "selBiColor"
                            Form1.chkBiColor.CheckState = CInt(reader.ReadElementContentAsString)
                        Case "selEyelets"
                            Form1.chkEyelets.CheckState = CInt(reader.ReadElementContentAsString)
                        Case "selShadingLight"
                            Form1.chkLight.CheckState = CInt(reader.ReadElementContentAsString)
                        Case "selShadingDark"
                            Form1.chkDark.CheckState = CInt(reader.ReadElementContentAsString)
                        Case "selTexture"
                            Form1.cboTextures.Text = reader.ReadElementContentAsString
                        Case "imgOpacityLight"
                            ' TrackBar.Value throws when given a number outside the bar's Minimum
                            ' to Maximum range.
                            Form1.tbLight.Value = CInt(reader.ReadElementContentAsString)
                        Case "imgOpacityDark"
                            Form1.tbDark.Value = CInt(reader.ReadElementContentAsString)
                        Case "textureOpacity"
                            Form1.tbTextures.Value = CInt(reader.ReadElementContentAsString)
                        Case Else
                            ' Data and Options hold the elements; the loop above steps into them.
                            If Not reader.Name.StartsWith("Extra_Layer") Then Exit Do
                            ' For "Extra_Layer2" this takes the text after the prefix and gives 2;
                            ' a name with non-numeric text after the prefix makes CInt throw.
                            i = CInt(reader.Name.Substring("Extra_Layer".Length))
                            strValue = reader.ReadElementContentAsString
                            If strValue <> String.Empty Then
                                ' Layers arrive in index order, so ReDim Preserve grows the array
                                ' one slot at a time and keeps the earlier images. Reading
                                ' Extra_Layer0 to Extra_Layer2 leaves three images and layerCount
                                ' 2.
                                layerCount = i
                                ReDim Preserve ImportedLayer(layerCount)
                                ImportedLayer(layerCount) = Image.FromStream(New MemoryStream(Convert.FromBase64String(strValue)))
                            End If
                    End Select
                Loop
            Loop
        End Using

        ' Set only after every element is read, image first and then font, so their handlers see
        ' the final letters, colors and font.
        Form1.chkFromImage.Checked = TempFromImage
        Form1.chkFromFont.Checked = TempFromFont
    End Sub

    ''' <summary>
    ''' Asks GDI+ for the named font and compares the family it actually got, ignoring case. An
    ''' unknown name gets a substituted family whose name differs, which gives False; "Arial" on a
    ''' system that has it gives True. The test Font is disposed by the Using.
    ''' </summary>
    Public Function IsFontInstalled(ByVal FontName As String) As Boolean
        Using A As New Font(FontName, 10) : Return (String.Compare(FontName, A.Name, StringComparison.InvariantCultureIgnoreCase) = 0)
        End Using
    End Function
End Module
