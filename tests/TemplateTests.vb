Imports System.IO

''' <summary>Issue 6: Open Template (getTemplate) and Clear All (ResetAllControls) through Form1.</summary>
Public Class TemplateTests

    ''' <summary>The design values and the controls that saveTemplateXML reads, in one line.</summary>
    Private Function Design(f As Form1) As String
        ' String.Join calls ToString on each value, so a single Assert.Equal compares every design
        ' value and control at once. It covers colours, rectangles and font name alike.
        Return String.Join("|", New Object() {TempTeamName, logoLocation1, logoLocation2, logoLocation3, fromImage, fromFont,
            c1, c2, c3, c4, c5, c6, c7, c8, c9, c10, c11, c12, strLetter1, strLetter2, FontOutlineSize1, FontOutlineSize2,
            selTextAngle1, selTextAngle2, selFontSize, selFontStyle, selFont.Name, UseText2, lockText, selPinstripes, selBill,
            selBiColor, selEyelets, selShadingLight, selShadingDark, selTexture, imgOpacityLight, imgOpacityDark, textureOpacity,
            UseExtraLayer, layerCount, f.txtTeamName.Text, f.txtLetter1.Text, f.txtLetter2.Text, f.nudOutlineSize1.Value,
            f.nudOutlineSize2.Value, f.nudTextAngle1.Value, f.nudTextAngle2.Value, f.txtSelectedFont.Text, f.chkUseText2.Checked,
            f.chkLockText.Checked, f.cboPinstripes.Text, f.cboBillElements.Text, f.chkBiColor.Checked, f.chkEyelets.Checked,
            f.chkLight.Checked, f.chkDark.Checked, f.cboTextures.Text, f.tbLight.Value, f.tbDark.Value, f.tbTextures.Value,
            f.chkUseExtraLayer.Checked, f.chkFromImage.Checked, f.chkFromFont.Checked, f.Slider1.Value, f.Slider2.Value, f.Slider3.Value})
    End Function

    Private Function Png(w As Integer, h As Integer, col As Color) As Bitmap
        Dim b As New Bitmap(w, h), ms As New MemoryStream
        ' The image is saved as PNG and read back, so it is decoded like one loaded from a file.
        ' The stream stays undisposed because Image.FromStream needs it open for the image's
        ' lifetime.
        Using g = Graphics.FromImage(b) : g.Clear(col) : End Using
        b.Save(ms, Imaging.ImageFormat.Png)
        Return Image.FromStream(ms)
    End Function

    ''' <summary>A design unlike the start's in every part that a template keeps, saved as Red_Sox.xml.</summary>
    Private Function Changed() As Form1
        Dim f = App.MainForm()
        ' The design starts from the reset state, so each change below is relative to the start.
        f.ResetAllControls()
        originalLogo1 = Png(60, 30, Color.Lime)
        f.chkFromImage.Checked = True
        f.Slider1.Value = 80
        logoLocation1.Location = New Point(300, 320)
        c1 = Color.FromArgb(10, 20, 30) : c2 = Color.Olive : c5 = Color.Gold : c6 = Color.FromArgb(1, 2, 3)
        c7 = Color.Pink : c8 = Color.Teal : c10 = Color.Navy : c11 = Color.Orange : c12 = Color.Purple
        selFontSize = 90 : selFontStyle = FontStyle.Bold : selFont = New Font("DejaVu Serif", 90, FontStyle.Bold)
        f.txtSelectedFont.Text = selFont.Name
        f.txtTeamName.Text = "Red Sox"
        f.txtLetter1.Text = "XY"
        f.txtLetter2.Text = "Z"
        f.nudOutlineSize1.Value = 2
        f.nudOutlineSize2.Value = 1
        f.nudTextAngle1.Value = 30
        f.chkLockText.Checked = False
        f.Slider2.Value = 150
        logoLocation3.Location = New Point(200, 60)
        f.cboPinstripes.Text = "Wide"
        f.cboBillElements.Text = "Curved"
        f.cboTextures.Text = "Mesh"
        f.chkBiColor.Checked = True
        f.chkEyelets.Checked = False
        f.chkLight.Checked = False
        f.tbDark.Value = 60
        f.tbTextures.Value = 70
        f.chkUseExtraLayer.Checked = True
        ' Two 512 x 512 layers the size of the cap, one blue and one red, each partly transparent.
        ImportedLayer = {Png(512, 512, Color.FromArgb(60, Color.Blue)), Png(512, 512, Color.FromArgb(90, Color.Red))}
        layerCount = 1
        ' Pending repaints run before the template is saved.
        App.Pump()
        ' GetTempPath ends with a separator. CreateDirectory does nothing when the folder already
        ' exists, so every test shares this one folder.
        SelectedTemplateSaveFolder = Path.GetTempPath() & "TemplateTests/"
        Directory.CreateDirectory(SelectedTemplateSaveFolder)
        saveTemplateXML()
        Return f
    End Function

    ''' <summary>Open Template as the user does it: file name typed in the dialog, then Open.</summary>
    Private Sub OpenTemplate(f As Form1, name As String)
        Assert.Equal({"Open Template"}, App.Answering(Sub() f.btnOpenTemplate.PerformClick(),
            Sub(d)
                ' The dialog's ComboBox whose text ends in ".xml" is taken as the file name box.
                ' First throws if there is none.
                d.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".xml")).Text = name
                App.Click(d, "Open")
            End Sub))
        App.Pump()
    End Sub

    Private Function Differ(a As Bitmap, b As Bitmap) As Integer
        Dim n = 0
        ' The loops are fixed to the 512 x 512 cap, so both bitmaps must be at least that size.
        For x = 0 To 511
            For y = 0 To 511
                If a.GetPixel(x, y).ToArgb() <> b.GetPixel(x, y).ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub OpenTemplateBringsTheSavedDesignBack()
        Dim f = Changed()
        Dim saved = Design(f), cap = App.Cap()
        f.ResetAllControls()
        App.Pump()
        ' The reset must change more than 1000 pixels, so that the 0 after loading shows the
        ' template really restored the cap.
        Assert.True(Differ(cap, App.Cap()) > 1000)
        OpenTemplate(f, "Red_Sox.xml")
        Assert.Equal(saved, Design(f))
        Assert.Equal(0, Differ(cap, App.Cap()))
        ' The logo comes back as the 60 x 30 image set in Changed.
        Assert.Equal(New Size(60, 30), f.pbLogo.Image.Size)
        Assert.Equal(2, ImportedLayer.Length)
        Assert.Equal("2", f.txtExtraLayers.Text)
        Assert.Equal("Template ""Red_Sox"" Loaded", f.ToolStripStatusLabel1.Text)
        ' A file that is no template: the error is shown, then the cursor and the repaints come back.
        IO.File.WriteAllText(SelectedTemplateSaveFolder & "Broken.xml", "no template")
        Assert.Equal({"Open Template", "Error"}, App.Answering(Sub() f.btnOpenTemplate.PerformClick(),
            Sub(d)
                ' One handler serves both dialogs: Error gets OK, and the file dialog gets
                ' Broken.xml and Open.
                If d.Text = "Error" Then App.Click(d, "OK") Else d.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".xml")).Text = "Broken.xml" : App.Click(d, "Open")
            End Sub))
        ' DoNotLoad is private and is read by reflection. It must be False after the error so
        ' repaints go on.
        Assert.False(CBool(GetType(Form1).GetField("DoNotLoad", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)))
        Assert.Equal(Cursors.Default, f.Cursor)
    End Sub

    <Fact>
    Public Sub TemplateWrittenBackToBackNamingAFontNotInstalledLoadsAllButKeepsTheFont()
        Dim f = Changed()
        Dim file = SelectedTemplateSaveFolder & "Red_Sox.xml"
        ' The regex strips whitespace between tags, so loading cannot depend on line breaks. The
        ' saved font is then renamed to one that is not installed.
        IO.File.WriteAllText(file, Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(file), ">\s+<", "><").Replace("DejaVu Serif", "No Such Font"))
        f.ResetAllControls()
        ' The font in use after the reset is expected to survive the load.
        Dim current = selFont.Name
        OpenTemplate(f, "Red_Sox.xml")
        Assert.Equal({current, current}, {selFont.Name, f.txtSelectedFont.Text})
        Assert.Equal({"Red_Sox", "XY", "Z", "90", "Bold", "Mesh", "70"}, {TempTeamName, strLetter1, strLetter2, selFontSize.ToString(), selFontStyle.ToString(), f.cboTextures.Text, f.tbTextures.Value.ToString()})
        ' Slider1 at 80 sizes the 60 x 30 logo by its larger side, 60 to 80, and keeps the ratio,
        ' 30 to 40. The location is the one set in Changed.
        Assert.Equal(New Rectangle(300, 320, 80, 40), logoLocation1)
        Assert.Equal(1, layerCount)
    End Sub

    <Fact>
    Public Sub ClearAllAfterYesBringsTheStartBack()
        Dim f = Changed()
        Dim before = Design(f)
        ' Answering "No" leaves every design value as it was.
        Assert.Equal({"Clear all controls?"}, App.Answering(Sub() f.btnResetAllControls.PerformClick(), Sub(d) App.Click(d, "No")))
        Assert.Equal(before, Design(f))
        App.Answering(Sub() f.btnResetAllControls.PerformClick(), Sub(d) App.Click(d, "Yes"))
        App.Pump()
        Assert.Equal(0, Differ(App.StartCap, App.Cap()))
        Assert.Equal(App.StartText1, logoLocation2)
        ' The expected font name goes through New Font, because GDI+ substitutes another family
        ' when Arial Black is not installed.
        Assert.Equal({"Enter Team Name", "caps_Enter_Team_Name.png", "0", New Font("Arial Black", 10).Name}, {f.txtTeamName.Text, f.txtNewTeamName.Text, f.txtExtraLayers.Text, f.txtSelectedFont.Text})
        ' And evaluates all four parts, so each must hold.
        Assert.True(ImportedLayer Is Nothing And Not UseExtraLayer And f.chkFromFont.Checked And Not f.chkFromImage.Checked)
    End Sub

End Class
