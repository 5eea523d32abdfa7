' Handles the form's button, color and paint events for a ballcap designer: it switches the text
' controls on and off, draws the cap in layers, keeps the color pickers tied to twelve color
' slots, and saves PNGs, templates, logos and extra layers. The color controls share selColor,
' which picks the slot among c1 to c12 that a pick is written into. The fromFont and fromImage
' flags choose which controls are live. While DoNotLoad is True, the handlers here skip their own
' repaint, so a batch of control changes ends with a single Invalidate. Text images are rebuilt
' through getText1 or getText2 followed by scaleImage, and the Paint handler then draws them over
' the other layers.
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Partial Public Class Form1

#Region "Initalize Variables"

    ''' <summary>
    ''' Shared by the click handlers of KryptonColorButton1 and dbSelectColorItem. A click while it
    ''' is True only clears it, so a click on one control right after the other control dropped down
    ''' opens nothing.
    ''' </summary>
    Private DroppedDown As Boolean
#End Region
    ''' <summary>
    ''' Brings the text controls in line with fromFont, strLetter1, strLetter2 and UseText2.
    ''' DoNotLoad is held True so handlers in this file that check it do not repaint in the middle,
    ''' and one Invalidate follows at the end.
    ''' </summary>
    Private Sub SetFromFontControls()
        DoNotLoad = True
        If fromFont Then
            txtLetter1.Enabled = True
            txtLetter2.Enabled = True
            If Not strLetter1 = "" Then
                noText = False
                ' The previous first-text image is released before a new one is built.
                If originalLogo2 IsNot Nothing Then originalLogo2.Dispose()
                originalLogo2 = getText1()
                ' Slot 2 holds the first text at its own angle. The slider then takes the larger
                ' side of logoLocation2, so a 120 by 80 location gives 120.
                scaleImage(originalLogo2, 2, selTextAngle1)
                Slider2.Value = Math.Max(logoLocation2.Width, logoLocation2.Height)
                Slider2.Enabled = True
                rdoNudgeText1.Enabled = True
                txtSelectedFont.Enabled = True
                btnFont.Enabled = True
                nudOutlineSize1.Enabled = True
                nudOutlineSize2.Enabled = True
                nudTextAngle1.Enabled = True
            Else
                ' With no first text, its size slider is zeroed and its angle and nudge controls
                ' are turned off.
                noText = True
                Slider2.Enabled = False
                Slider2.Value = 0
                nudTextAngle1.Enabled = False
                rdoNudgeText1.Enabled = False
            End If

            If Not strLetter2 = "" Then
                noText2 = False
                chkUseText2.Enabled = True
                ' A second text only gets an image and live controls when the "use text 2" box is
                ' checked. Without that, its letters are kept but not used.
                If UseText2 Then
                    originalLogo3 = getText2()
                    scaleImage(originalLogo3, 3, selTextAngle2)
                    Slider3.Value = Math.Max(logoLocation3.Width, logoLocation3.Height)
                    Slider3.Enabled = True
                    txtLetter2.Enabled = True
                    nudTextAngle2.Enabled = True
                    rdoNudgeText2.Enabled = True
                    txtSelectedFont.Enabled = True
                    btnFont.Enabled = True
                    nudOutlineSize1.Enabled = True
                    nudOutlineSize2.Enabled = True
                Else

                    Slider3.Enabled = False
                    Slider3.Value = 0
                    txtLetter2.Enabled = False
                    nudTextAngle2.Enabled = False
                    rdoNudgeText2.Enabled = False
                    ' With no text in use at all, the image becomes the nudge target and the font
                    ' and outline controls are turned off.
                    If noText Then
                        rdoNudgeImage.Checked = True
                        txtSelectedFont.Enabled = False
                        btnFont.Enabled = False
                        nudOutlineSize1.Enabled = False
                        nudOutlineSize2.Enabled = False
                    End If
                End If
            Else
                noText2 = True
                Slider3.Enabled = False
                chkUseText2.Enabled = False
                nudTextAngle2.Enabled = False
                rdoNudgeText2.Enabled = False
                KryptonContextMenuRadioButton10.Enabled = False
            End If

            ' In image mode the nudge buttons are left as they are. Otherwise they are on when the
            ' first text exists, or when the second text exists and is in use, and off in every
            ' other case.
            If Not fromImage Then
                If Not noText Then
                    btnNudgeUp.Enabled = True
                    btnNudgeDown.Enabled = True
                    btnNudgeLeft.Enabled = True
                    btnNudgeRight.Enabled = True
                ElseIf noText And Not noText2 And UseText2 Then
                    btnNudgeUp.Enabled = True
                    btnNudgeDown.Enabled = True
                    btnNudgeLeft.Enabled = True
                    btnNudgeRight.Enabled = True
                ElseIf Not noText2 And UseText2 Then
                    btnNudgeUp.Enabled = True
                    btnNudgeDown.Enabled = True
                    btnNudgeLeft.Enabled = True
                    btnNudgeRight.Enabled = True
                ElseIf noText And Not noText2 And Not UseText2 Then
                    btnNudgeUp.Enabled = False
                    btnNudgeDown.Enabled = False
                    btnNudgeLeft.Enabled = False
                    btnNudgeRight.Enabled = False
                ElseIf noText And noText2 Then
                    btnNudgeUp.Enabled = False
                    btnNudgeDown.Enabled = False
                    btnNudgeLeft.Enabled = False
                    btnNudgeRight.Enabled = False
                End If
            End If

            ' Locking the texts together only makes sense when both texts are shown.
            If Not noText And Not noText2 And UseText2 Then
                chkLockText.Enabled = True
            Else
                chkLockText.Enabled = False
            End If

            ' And binds tighter than Or here, so this reads as Not noText Or (Not noText2 And
            ' UseText2). A first text alone is enough to pass.
            If Not noText Or Not noText2 And UseText2 Then
                KryptonContextMenuRadioButton5.Enabled = True
                ' An outline color entry is offered only when its outline size is above zero.
                ' Entry 10 also needs the second text to be in use.
                If nudOutlineSize1.Value > 0 Then
                    KryptonContextMenuRadioButton6.Enabled = True
                Else
                    KryptonContextMenuRadioButton6.Enabled = False
                End If

                If nudOutlineSize2.Value > 0 Then
                    If Not noText2 And UseText2 Then
                        KryptonContextMenuRadioButton10.Enabled = True
                    End If
                Else
                    KryptonContextMenuRadioButton10.Enabled = False
                End If
                ' In pure font mode the color picker moves to slot 5, shown as "Text", and loads
                ' c5.
                If Not fromImage Then
                    selColor = 5
                    KryptonContextMenuRadioButton5.Checked = True
                    KryptonColorButton1.Text = "Text Color"
                    KryptonColorButton1.SelectedColor = c5
                    dbSelectColorItem.Text = "Text"
                End If

            End If

            If Not fromImage Then

                If Not noText Then
                    rdoNudgeText1.Checked = True
                End If
                ' The second text becomes the nudge target only when the first text is empty.
                If Not noText2 AndAlso noText And UseText2 Then
                    rdoNudgeText2.Checked = True
                End If
            End If

        Else
            ' Outside font mode, every text control is turned off and the color picker goes back
            ' to slot 1, "Main".
            txtLetter1.Enabled = False
            txtLetter2.Enabled = False
            chkUseText2.Enabled = False
            chkLockText.Enabled = False
            txtSelectedFont.Enabled = False
            btnFont.Enabled = False
            nudOutlineSize1.Enabled = False
            nudOutlineSize2.Enabled = False
            nudTextAngle1.Enabled = False
            nudTextAngle2.Enabled = False
            selColor = 1
            KryptonContextMenuRadioButton1.Checked = True
            KryptonColorButton1.Text = "Main Color"
            KryptonColorButton1.SelectedColor = c1
            dbSelectColorItem.Text = "Main"
            KryptonContextMenuRadioButton5.Enabled = False
            KryptonContextMenuRadioButton6.Enabled = False
            KryptonContextMenuRadioButton10.Enabled = False
            Slider2.Enabled = False
            Slider2.Value = 0
            Slider3.Enabled = False
            Slider3.Value = 0
            rdoNudgeText1.Enabled = False
            rdoNudgeText2.Enabled = False
            ' Both branches make the image the nudge target. The nudge buttons work only when an
            ' image logo is in use.
            If fromImage Then
                rdoNudgeImage.Checked = True
                btnNudgeUp.Enabled = True
                btnNudgeDown.Enabled = True
                btnNudgeLeft.Enabled = True
                btnNudgeRight.Enabled = True
            Else
                rdoNudgeImage.Checked = True
                btnNudgeUp.Enabled = False
                btnNudgeDown.Enabled = False
                btnNudgeLeft.Enabled = False
                btnNudgeRight.Enabled = False
            End If
        End If
        ' Repaints are allowed again, and one repaint picks up every change made above.
        DoNotLoad = False
        pbBallcap.Invalidate()
    End Sub
    ''' <summary>
    ''' Each Draw call paints over the ones before it, so the order sets the stacking. The jersey
    ''' base is at the bottom and the logo or text sits on top of the shading. The antialias
    ''' settings apply to every layer.
    ''' </summary>
    Private Sub pbBallcap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbBallcap.Paint
        e.Graphics.TextRenderingHint = TextRenderingHint.AntiAlias
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        DrawJerseyBase(e)
        DrawBill(e)
        DrawExtraLayer(e)
        DrawStitches(e)
        DrawBiColorSides(e)
        DrawEyelets(e)
        DrawPinstripes(e)
        DrawTextures(e)
        DrawWatermark(e)
        DrawShading(e)
        DrawLogoOrText(e)
    End Sub
    ''' <summary>
    ''' Writes the sampled color into the color button and into the slot chosen by selColor. A
    ''' selColor outside 1 to 12 stores nothing.
    ''' </summary>
    Private Sub GEyeDropper1_SelectedColorChanged(sender As Object, CurrColor As Color) Handles GEyeDropper1.SelectedColorChanged
        KryptonColorButton1.SelectedColor = CurrColor
        Select Case selColor
            Case 1
                c1 = CurrColor
            Case 2
                c2 = CurrColor
            Case 3
                c3 = CurrColor
            Case 4
                c4 = CurrColor
            Case 5
                c5 = CurrColor
            Case 6
                c6 = CurrColor
            Case 7
                c7 = CurrColor
            Case 8
                c8 = CurrColor
            Case 9
                c9 = CurrColor
            Case 10
                c10 = CurrColor
            Case 11
                c11 = CurrColor
            Case 12
                c12 = CurrColor
        End Select
    End Sub
    ''' <summary>
    ''' Mirrors the chosen color to the eyedropper and into the selColor slot. In font mode, once
    ''' the form has loaded, both text images are rebuilt for each non-empty letter box before the
    ''' repaint.
    ''' </summary>
    Private Sub KryptonColorButton1_SelectedColorChanged(sender As Object, e As ColorEventArgs) Handles KryptonColorButton1.SelectedColorChanged
        GEyeDropper1.SelectedColor = KryptonColorButton1.SelectedColor
        Select Case selColor

            Case 1
                c1 = KryptonColorButton1.SelectedColor
            Case 2
                c2 = KryptonColorButton1.SelectedColor
            Case 3
                c3 = KryptonColorButton1.SelectedColor
            Case 4
                c4 = KryptonColorButton1.SelectedColor
            Case 5
                c5 = KryptonColorButton1.SelectedColor
            Case 6
                c6 = KryptonColorButton1.SelectedColor
            Case 7
                c7 = KryptonColorButton1.SelectedColor
            Case 8
                c8 = KryptonColorButton1.SelectedColor
            Case 9
                c9 = KryptonColorButton1.SelectedColor
            Case 10
                c10 = KryptonColorButton1.SelectedColor
            Case 11
                c11 = KryptonColorButton1.SelectedColor
            Case 12
                c12 = KryptonColorButton1.SelectedColor
        End Select

        If FormIsLoaded And fromFont = True Then
            If Not txtLetter1.Text = String.Empty Then
                originalLogo2 = getText1()
                scaleImage(originalLogo2, 2, selTextAngle1)
            End If
            If Not txtLetter2.Text = String.Empty Then
                originalLogo3 = getText2()
                scaleImage(originalLogo3, 3, selTextAngle2)
            End If
        End If
        If Not DoNotLoad Then
            pbBallcap.Invalidate()
        End If

        ' Picking a color closes the dropdown without a second click, so the toggle is reset and
        ' the next click opens it again.
        DroppedDown = False
    End Sub

    ''' <summary>
    ''' Every other click opens the color dropdown. See DroppedDown.
    ''' </summary>
    Private Sub KryptonColorButton1_Click(sender As Object, e As System.EventArgs) Handles KryptonColorButton1.Click
        If DroppedDown Then
            DroppedDown = False
            Return
        End If
        KryptonColorButton1.PerformDropDown()
        DroppedDown = True
    End Sub
    Private Sub btnFont_Click(sender As System.Object, e As System.EventArgs) Handles btnFont.Click

        ' The dialog starts on the current font's name at size 20. Only its name, style and family
        ' are kept from the result.
        fontDialog.Font = New Font(selFont.Name, 20)
        If fontDialog.ShowDialog() = DialogResult.OK Then
            selFont = fontDialog.Font
            selFontStyle = fontDialog.Font.Style
            txtSelectedFont.Text = fontDialog.Font.Name
            fontDialog.AddFontToRecentList(fontDialog.Font.FontFamily)
            ' A new font means both text images must be rebuilt from the letter boxes before the
            ' repaint.
            If Not txtLetter1.Text = String.Empty Then
                originalLogo2 = getText1()
                scaleImage(originalLogo2, 2, selTextAngle1)
            End If
            If Not txtLetter2.Text = String.Empty Then
                originalLogo3 = getText2()
                scaleImage(originalLogo3, 3, selTextAngle2)
            End If
            If Not DoNotLoad Then
                pbBallcap.Invalidate()
            End If
        End If

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' A fresh Options form is created and shown modally each time.
        Dim ob As New Options
        ob.ShowDialog(Me)
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        ' The cap is captured at the picture box's client size, exactly as it is currently
        ' painted.
        Dim b As New System.Drawing.Bitmap(pbBallcap.ClientSize.Width, pbBallcap.ClientSize.Height)
        pbBallcap.DrawToBitmap(b, pbBallcap.ClientRectangle)
        Try

            ' The path is SelectedSaveFolder joined directly to the typed name, with no separator
            ' or extension added. The folder value therefore has to end in a separator, and the
            ' typed name has to carry its own extension.
            If My.Computer.FileSystem.FileExists(SelectedSaveFolder + txtNewTeamName.Text) Then
                Dim iReturn As Integer
                iReturn = KryptonMessageBox.Show("File exist." + ControlChars.NewLine + _
                                                 ControlChars.NewLine + SelectedSaveFolder + txtNewTeamName.Text + ControlChars.NewLine + ControlChars.NewLine + _
                                                 "Do you want to overwrite the existing file?", _
                                                 "Overwrite file?", _
                                                 MessageBoxButtons.YesNo, _
                                                 MessageBoxIcon.Question)

                If iReturn = DialogResult.Yes Then
                    ' Overwriting deletes the old file first, then writes the new PNG.
                    My.Computer.FileSystem.DeleteFile(SelectedSaveFolder + txtNewTeamName.Text)
                    b.Save((SelectedSaveFolder + txtNewTeamName.Text).Replace("\"c, Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
                    KryptonMessageBox.Show("Ballcap Saved" + ControlChars.NewLine + ControlChars.NewLine + SelectedSaveFolder + txtNewTeamName.Text, "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                ElseIf iReturn = DialogResult.No Then
                    ' Leaving here still runs the Finally block, so the bitmap is released.
                    Exit Sub
                End If

            ElseIf Not System.IO.Directory.Exists(SelectedSaveFolder) Then

                ' The save folder is missing, so the task dialog offers two commands. One opens
                ' Options and the other creates the folder and saves into it.
                KryptonTaskDialog.WindowTitle = "Save location in Options not found!"
                KryptonTaskDialog.MainInstruction = "Folder does not exist."
                KryptonTaskDialog.Content = SelectedSaveFolder
                KryptonTaskDialog.Icon = MessageBoxIcon.Exclamation
                KryptonTaskDialog.CommonButtons = TaskDialogButtons.Yes

                Dim goToOptionsCommand As New KryptonTaskDialogCommand()
                Dim createNowCommand As New KryptonTaskDialogCommand()
                goToOptionsCommand.Text = "Change Path in Options"
                createNowCommand.Text = "Create Folder Now"
                goToOptionsCommand.Image = My.Resources.arrow_right_green
                createNowCommand.Image = My.Resources.arrow_right_green
                AddHandler goToOptionsCommand.Execute, AddressOf GotoOptions_Execute
                AddHandler createNowCommand.Execute, AddressOf CreateFolder_Execute

                ' The commands are added for this showing only. They are cleared and disposed once
                ' the dialog returns, so they do not pile up across saves.
                KryptonTaskDialog.CommandButtons.Add(goToOptionsCommand)
                KryptonTaskDialog.CommandButtons.Add(createNowCommand)
                KryptonTaskDialog.ShowDialog(Me)

                'remove all command buttons from the task dialog
                KryptonTaskDialog.CommandButtons.Clear()

                'release the unmanaged resources held by the command buttons
                goToOptionsCommand.Dispose()
                createNowCommand.Dispose()

                'release the unmanaged resources held by the task dialog
                KryptonTaskDialog.Dispose()
            Else
                ' The folder exists and no file has that name yet, so the PNG is written straight
                ' away.
                b.Save((SelectedSaveFolder + txtNewTeamName.Text).Replace("\"c, Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
                KryptonMessageBox.Show("Ballcap Saved" + ControlChars.NewLine + ControlChars.NewLine + SelectedSaveFolder + txtNewTeamName.Text, "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ' Any failure while saving is reported in a message box. Finally disposes the bitmap
            ' on every path.
            KryptonMessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            b.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Uses Options' default form instance rather than a new one.
    ''' </summary>
    Sub GotoOptions_Execute()
        Options.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Makes its own capture of the cap, because the bitmap from btnSave_Click is disposed once
    ''' that handler ends. CreateDirectory also creates any missing parent folders.
    ''' </summary>
    Sub CreateFolder_Execute()
        Dim b As New System.Drawing.Bitmap(pbBallcap.ClientSize.Width, pbBallcap.ClientSize.Height)
        pbBallcap.DrawToBitmap(b, pbBallcap.ClientRectangle)
        System.IO.Directory.CreateDirectory(SelectedSaveFolder)
        b.Save((SelectedSaveFolder + txtNewTeamName.Text).Replace("\"c, Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
        b.Dispose()
        KryptonMessageBox.Show("Ballcap Saved" + ControlChars.NewLine + ControlChars.NewLine + SelectedSaveFolder + txtNewTeamName.Text, "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub btnSaveTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveTemplate.Click
        saveTemplate()
    End Sub

    Private Sub btnOpenTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenTemplate.Click

        OpenFileDialog1.Title = "Open Template"
        OpenFileDialog1.Filter = "Template Files (*.xml)|*.xml"
        OpenFileDialog1.InitialDirectory = SelectedTemplateSaveFolder
        OpenFileDialog1.FileName = TemplateName & ".xml"

        Try
            ' Cancelling leaves the current design untouched. Nothing is reset before this point.
            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' Repaints are paused while the controls are reset and the template is applied.
            ' SetFromFontControls clears the pause in font mode.
            DoNotLoad = True
            ResetAllControls()
            ' The stored directory is given a trailing backslash so that later code can append a
            ' file name directly.
            TemplatePath = Path.GetDirectoryName(OpenFileDialog1.FileName) & "\"
            TemplateName = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            getTemplate()
            ' The image controls are set first. The font pass runs after them, so in font mode its
            ' choices, such as the nudge target and color slot, win.
            SetFromImageControls()
            If fromFont Then SetFromFontControls()

            ' The layer count is shown only when the template brought back at least a first layer.
            If Not ImportedLayer Is Nothing AndAlso Not ImportedLayer(0) Is Nothing Then txtExtraLayers.Text = ImportedLayer.Count()

            ToolStripStatusLabel1.Text = "Template """ & TempTeamName & """ Loaded"

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' A template that fails to load must not leave the wait cursor or the paused repaints.
            DoNotLoad = False
            Me.Cursor = Cursors.Default
            KryptonMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click

        Me.Close()
    End Sub


    Private Sub btnSelectFile_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectFile.Click

        OpenFileDialog1.Title = "Open Cap Logo"
        OpenFileDialog1.Filter = "Image Files (*.png,*.jpg,*.gif,*.bmp)|*.png;*.jpg;*.gif;*.bmp"
        OpenFileDialog1.InitialDirectory = System.String.Empty
        OpenFileDialog1.FileName = System.String.Empty

        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub

        ' The file is closed once it is copied. The image keeps reading from the copy in memory,
        ' which stays open for as long as the image lives.
        Using bmpTemp As Stream = File.OpenRead(OpenFileDialog1.FileName)
            Dim logoCopy As New MemoryStream
            bmpTemp.CopyTo(logoCopy)
            logoCopy.Position = 0
            originalLogo1 = DirectCast(Image.FromStream(logoCopy), Bitmap)
        End Using

        pbLogo.Image = originalLogo1
        ' The logo is always stored and previewed, but it is scaled into slot 1 and repainted only
        ' in image mode.
        If fromImage Then
            scaleImage(originalLogo1, 1)
            If Not DoNotLoad Then
                pbBallcap.Invalidate()
            End If
        End If

        TeamNamePath = Path.GetDirectoryName(OpenFileDialog1.FileName) + "\"
        TempTeamName = Path.GetFileName(OpenFileDialog1.FileName)
        ' The last four characters are dropped as the extension, so "eagles.png" becomes "eagles".
        txtTeamName.Text = TempTeamName.Remove(TempTeamName.Length - 4)
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim ob As New AboutBox1
        ob.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Same open-on-every-other-click toggle as the color button, using the same shared flag.
    ''' </summary>
    Private Sub dbSelectColorItem_Click(sender As System.Object, e As System.EventArgs) Handles dbSelectColorItem.Click
        If DroppedDown Then
            DroppedDown = False
            Return
        End If
        dbSelectColorItem.PerformDropDown()
        DroppedDown = True

    End Sub

    Private Sub btnImportLayer_Click(sender As System.Object, e As System.EventArgs) Handles btnImportLayer.Click

        OpenFileDialog1.Title = "Import Layer"
        OpenFileDialog1.Filter = "Image Files (*.png)|*.png"
        OpenFileDialog1.InitialDirectory = System.String.Empty
        OpenFileDialog1.FileName = System.String.Empty
        OpenFileDialog1.Multiselect = True
        Try
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A new import replaces all earlier layers instead of adding to them, and releases them.
                If ImportedLayer IsNot Nothing Then Array.ForEach(ImportedLayer, Sub(layer) If layer IsNot Nothing Then layer.Dispose())
                ImportedLayer = Nothing
                Dim y As Integer = 0
                ' layerCount is the upper array index, not the count. Three files give layerCount
                ' 2, slots 0 to 2, and a display of 3.
                layerCount = OpenFileDialog1.FileNames.Count - 1
                ReDim ImportedLayer(layerCount)
                For Each f As String In OpenFileDialog1.FileNames
                    ' If a file fails to load, the catch shows the error. The array then keeps the
                    ' layers loaded before that file, and the remaining slots stay Nothing.
                    ImportedLayer(y) = Bitmap.FromFile(f)
                    y += 1
                Next

                txtExtraLayers.Text = layerCount + 1
                ToolStripStatusLabel1.Text = layerCount + 1 & " Layer(s) Added"
            End If

        Catch ex As Exception
            KryptonMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The repaint runs whether the dialog was accepted, cancelled or failed.
        If Not DoNotLoad Then
            pbBallcap.Invalidate()
        End If
    End Sub

    Private Sub btnResetAllControls_Click(sender As System.Object, e As System.EventArgs) Handles btnResetAllControls.Click

        Dim iReturn As Integer
        ' Asks for confirmation first, because clearing every control cannot be undone here.
        iReturn = KryptonMessageBox.Show("Are you sure you want to clear all controls?", _
                                         "Clear all controls?", _
                                         MessageBoxButtons.YesNo, _
                                         MessageBoxIcon.Question)

        ' Any answer but Yes leaves the controls untouched.
        If iReturn = DialogResult.Yes Then
            ResetAllControls()
        End If

    End Sub
End Class
