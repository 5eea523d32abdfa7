Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>Issue 8: the design jobs (logo source, Add Image, font, colours, shading, textures,
''' pinstripes and bill, Bi-Color and Eyelets, extra layers) through Form1, and the rules under them.</summary>
Public Class DesignJobTests
    Implements IDisposable

    ''' <summary>
    ''' Every test class shares the one form that App starts only once, so each test must leave it
    ''' reset, which the constructor and Dispose both do.
    ''' </summary>
    Private ReadOnly f As Form1 = App.MainForm()
    ''' <summary>
    ''' Saturated green and magenta, which the tests set as part colours and then count on the
    ''' painted cap.
    ''' </summary>
    Private ReadOnly lime As Color = Color.FromArgb(0, 255, 0), pink As Color = Color.FromArgb(255, 0, 255)

    ' Each test starts from and leaves a fresh design (the program's own Clear All).
    Public Sub New()
        f.ResetAllControls()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.ResetAllControls()
    End Sub

    ''' <summary>The cap's pixels as ARGB.</summary>
    Private Shared Function Px(cap As Bitmap) As Integer()
        ' Locking as Format32bppArgb gives one Integer per pixel, row after row. Copying 512 * 512
        ' values relies on a stride of 2048 bytes, which 512 pixels of 4 bytes make with no row
        ' padding.
        Dim d = cap.LockBits(New Rectangle(0, 0, 512, 512), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim a(512 * 512 - 1) As Integer
        Marshal.Copy(d.Scan0, a, 0, a.Length)
        cap.UnlockBits(d)
        Return a
    End Function

    ''' <summary>Pixels inside r (default the whole cap) that differ between two caps.</summary>
    Private Shared Function Diff(a As Bitmap, b As Bitmap, Optional r As Rectangle = Nothing) As Integer
        ' A Rectangle left as Nothing is empty, so leaving out r compares the whole 512 x 512 cap.
        ' The loops then clip r to the bitmap, so a rectangle that runs past an edge counts only
        ' its inside part.
        If r.IsEmpty Then r = New Rectangle(0, 0, 512, 512)
        Dim pa = Px(a), pb = Px(b), n = 0
        For y = Math.Max(r.Top, 0) To Math.Min(r.Bottom, 512) - 1
            For x = Math.Max(r.Left, 0) To Math.Min(r.Right, 512) - 1
                If pa(y * 512 + x) <> pb(y * 512 + x) Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>Pixels of the cap as painted now within 30 of col, inside r (default all).</summary>
    Private Shared Function Count(col As Color, Optional r As Rectangle = Nothing) As Integer
        If r.IsEmpty Then r = New Rectangle(0, 0, 512, 512)
        ' Each call captures the cap afresh, so the count is of the cap as painted at this moment.
        Dim p = Px(App.Cap()), n = 0
        For y = r.Top To r.Bottom - 1
            For x = r.Left To r.Right - 1
                Dim c = Color.FromArgb(p(y * 512 + x))
                ' This is the sum of absolute channel differences, with alpha ignored. For
                ' example, (10, 250, 5) against lime (0, 255, 0) gives 10 + 5 + 5 = 20, which
                ' counts; a sum of 30 or more does not.
                If Math.Abs(CInt(c.R) - col.R) + Math.Abs(CInt(c.G) - col.G) + Math.Abs(CInt(c.B) - col.B) < 30 Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>A PNG in the temp folder, transparent but for 'fill' in col.</summary>
    Private Shared Function Png(name As String, size As Size, fill As Rectangle, col As Color) As String
        Dim file = Path.Combine(Path.GetTempPath(), name)
        ' A new Bitmap starts fully transparent, so only 'fill' carries colour in the saved PNG.
        Using b As New Bitmap(size.Width, size.Height), g = Graphics.FromImage(b), br As New SolidBrush(col)
            g.FillRectangle(br, fill)
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>Answers Mono's file dialog: types the name(s) in its File name box and clicks Open.</summary>
    Private Shared Sub Pick(dialog As Form, names As String)
        ' The first drop-down-style combo box placed directly on the dialog is taken as its File
        ' name box. Several files are given as quoted, space-separated paths.
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = names
        App.Click(dialog, "Open")
    End Sub

    Private Sub NoShading()
        f.chkLight.Checked = False
        f.chkDark.Checked = False
    End Sub

    <Fact>
    Public Sub ImageAndFontCheckBoxesSwitchTheLogoAndTheText()
        ' With the text off, bare holds a cap with neither logo. Switching the image on must
        ' change over 1000 pixels inside logoLocation1, and switching it off must give the bare
        ' cap back pixel for pixel.
        f.chkFromFont.Checked = False
        Dim bare = App.Cap()
        f.chkFromImage.Checked = True
        Assert.True(fromImage And Not fromFont)
        Assert.True(Diff(bare, App.Cap(), logoLocation1) > 1000)
        f.chkFromImage.Checked = False
        Assert.Equal(0, Diff(bare, App.Cap()))
        f.chkFromFont.Checked = True
        Assert.True(fromFont And Not fromImage)
        Dim text = App.Cap()
        ' Each of the two text rectangles must change by more than 300 pixels when the font text
        ' comes back.
        Assert.True(Diff(bare, text, logoLocation2) > 300 And Diff(bare, text, logoLocation3) > 300)
    End Sub

    <Fact>
    Public Sub AddImageShowsThePickedFileOnTheCapAndNamesTheTeam()
        ' A solid lime 40 x 20 image; its file name without the extension is what the team name
        ' box is expected to take.
        Dim file = Png("Tigers.png", New Size(40, 20), New Rectangle(0, 0, 40, 20), lime)
        f.chkFromFont.Checked = False
        f.chkFromImage.Checked = True
        ' The click opens the file dialog modally, so Answering's timer fills it in and clicks
        ' Open while PerformClick is still waiting.
        Dim answered = App.Answering(Sub() f.btnSelectFile.PerformClick(), Sub(d) Pick(d, file))
        Assert.Equal({"Open Cap Logo"}, answered)
        Assert.Equal(New Size(40, 20), f.pbLogo.Image.Size)
        Assert.Equal(lime.ToArgb(), DirectCast(f.pbLogo.Image, Bitmap).GetPixel(20, 10).ToArgb())
        Assert.True(Count(lime, logoLocation1) > 3000)
        Assert.Equal("Tigers", f.txtTeamName.Text)
    End Sub

    <Fact>
    Public Sub SelectFontRedrawsBothTextsInTheChosenFont()
        ' The old curLogo2 and curLogo3 references are kept so that NotSame can show both text
        ' images were rebuilt as new objects.
        Dim before = App.Cap(), was2 = curLogo2, was3 = curLogo3, chosen As String = Nothing
        App.Answering(Sub() f.btnFont.PerformClick(),
                      Sub(d)
                          Dim list = DirectCast(d.Controls("lstFonts"), ListBox)
                          ' Any family other than the current one is taken, so the choice is sure
                          ' to change; the stub dialog lists recently used families first.
                          chosen = list.Items.Cast(Of String)().First(Function(n) n <> selFont.Name)
                          list.SelectedItem = chosen
                          DirectCast(d.Controls("chkItalic"), CheckBox).Checked = True
                          App.Click(d, "OK")
                      End Sub)
        Assert.Equal(chosen, selFont.Name)
        Assert.Equal(chosen, f.txtSelectedFont.Text)
        ' Only Italic is ticked here, while Bold keeps the state the dialog opened with, so Italic
        ' alone is expected after a reset.
        Assert.Equal(FontStyle.Italic, selFontStyle)
        Assert.NotSame(was2, curLogo2)
        Assert.NotSame(was3, curLogo3)
        Dim after = App.Cap()
        Assert.True(Diff(before, after, logoLocation2) > 100 And Diff(before, after, logoLocation3) > 100)
    End Sub

    <Fact>
    Public Sub ColourMenuPicksThePartThatColourButtonAndEyeDropperColour()
        ' Shading is off so that plain part colours are counted with no light or dark layer over
        ' them.
        NoShading()
        f.dbSelectColorItem.PerformClick()
        ' PerformDropDown shows the menu under the drop button. Clicking a radio item closes it
        ' and puts that part's name on the button.
        Assert.True(f.KryptonContextMenu1.Visible)
        f.KryptonContextMenuRadioButton2.PerformClick()
        Assert.False(f.KryptonContextMenu1.Visible)
        Assert.Equal("Bill", f.dbSelectColorItem.Text)
        f.KryptonColorButton1.SelectedColor = lime
        Assert.Equal(lime, c2)
        Assert.True(Count(lime, New Rectangle(208, 119, 221, 159)) > 20000)
        ' The eye dropper takes the colour under the pointer (the bill) for the part now chosen.
        f.KryptonContextMenuRadioButton4.PerformClick()
        Assert.Equal("Button", f.dbSelectColorItem.Text)
        ' Pumping lets the menu close and the cap repaint before any pixel is read under the
        ' pointer.
        App.Pump(200)
        Cursor.Position = f.pbBallcap.PointToScreen(New Point(300, 200))
        ' OnMouseUp is protected, so it is raised by reflection, with the pointer already placed
        ' on cap point (300, 200).
        Dim up = GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic)
        up.Invoke(f.GEyeDropper1, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        ' The chosen part, Button with slot c4, must take the exact pixel there, and the colour
        ' button must follow it.
        Assert.Equal(App.Cap().GetPixel(300, 200).ToArgb(), c4.ToArgb())
        Assert.Equal(c4, f.KryptonColorButton1.SelectedColor)
        Assert.True(Count(lime, New Rectangle(473, 487, 24, 24)) > 300)
    End Sub

    <Fact>
    Public Sub ShadingCheckBoxesAndTrackBarsSetEachShadesOpacity()
        NoShading()
        Dim bare = App.Cap()
        ' Each tuple is one shade (its check box, track bar and percent box), and both shades go
        ' through the same steps.
        For Each s In {(f.chkLight, f.tbLight, f.txtOpacityPercentLight), (f.chkDark, f.tbDark, f.txtOpacityPercentDark)}
            s.Item1.Checked = True
            Assert.True(s.Item2.Enabled)
            ' At opacity 0 a checked shade must leave the cap unchanged, and unchecking it at 50
            ' must restore the bare cap too.
            s.Item2.Value = 0
            Assert.Equal(0, Diff(bare, App.Cap()))
            s.Item2.Value = 50
            Assert.Equal("50%", s.Item3.Text)
            Assert.True(Diff(bare, App.Cap()) > 5000, s.Item1.Text)
            s.Item1.Checked = False
            Assert.Equal(0, Diff(bare, App.Cap()))
        Next
        ' The track bar value 50 is expected to be stored as the fraction 0.5, and it stays after
        ' the shade is unchecked.
        Assert.Equal(0.5F, imgOpacityLight)
        Assert.Equal(0.5F, imgOpacityDark)
    End Sub

    <Fact>
    Public Sub TextureComboPicksTheTextureAndItsTrackBarTheOpacity()
        NoShading()
        Dim bare = App.Cap()
        ' The opacity is set to 100 first so that each texture, index 1 to 4, is fully visible;
        ' selTexture is expected to equal the index as a Byte.
        f.tbTextures.Value = 100
        For i = 1 To 4
            f.cboTextures.SelectedIndex = i
            Assert.Equal(CByte(i), selTexture)
            Assert.True(Diff(bare, App.Cap()) > 5000, f.cboTextures.Text)
        Next
        Assert.True(f.tbTextures.Enabled)
        Assert.Equal("100%", f.txtOpacityPercentTextures.Text)
        f.tbTextures.Value = 0
        ' With texture 4 still selected, opacity 0 must leave the cap exactly as bare.
        Assert.Equal(0, Diff(bare, App.Cap()))
    End Sub

    <Fact>
    Public Sub PinstripesAndBillElementsAreColouredThroughTheirOwnSlot()
        NoShading()
        ' Choosing a pinstripe style is expected to switch the colour target to Pinstripes, so the
        ' colour button then sets c7.
        f.cboPinstripes.SelectedItem = "Narrow"
        Assert.Equal(1, CInt(selPinstripes))
        Assert.Equal("Pinstripes", f.dbSelectColorItem.Text)
        f.KryptonColorButton1.SelectedColor = lime
        Assert.Equal(lime, c7)
        Assert.True(Count(lime) > 2000)
        ' The bill elements then become the target in the same way, so pink lands in c11 without
        ' the menu being used.
        f.cboBillElements.SelectedItem = "Curved"
        Assert.Equal(1, CInt(selBill))
        f.KryptonColorButton1.SelectedColor = pink
        Assert.Equal(pink, c11)
        Assert.True(Count(pink, New Rectangle(208, 119, 221, 159)) > 1000)
        f.cboPinstripes.SelectedItem = "None"
        f.cboBillElements.SelectedItem = "None"
        ' With both set back to None, the target falls back to Main and no lime or pink pixel may
        ' remain anywhere.
        Assert.Equal("Main", f.dbSelectColorItem.Text)
        Assert.Equal(0, Count(lime) + Count(pink))
    End Sub

    <Fact>
    Public Sub BiColorSidesAndEyeletsAreDrawnInTheirColours()
        NoShading()
        f.chkEyelets.Checked = False
        ' Ticking Bi-Color makes its colour, c8, the colour button's target, as ticking eyelets
        ' does with c9 below.
        f.chkBiColor.Checked = True
        Assert.True(selBiColor)
        f.KryptonColorButton1.SelectedColor = lime
        Assert.Equal(lime, c8)
        Assert.True(Count(lime) > 20000)
        f.chkBiColor.Checked = False
        Assert.Equal(0, Count(lime))
        Dim plain = App.Cap()
        f.chkEyelets.Checked = True
        Assert.True(selEyelets)
        f.KryptonColorButton1.SelectedColor = pink
        Assert.Equal(pink, c9)
        Assert.True(Count(pink, New Rectangle(65, 240, 85, 25)) > 50)
        f.chkEyelets.Checked = False
        ' Turning the eyelets off must restore exactly the cap captured before they were shown.
        Assert.Equal(0, Diff(plain, App.Cap()))
    End Sub

    <Fact>
    Public Sub ImportLayerDrawsSeveralPngsOverTheCap()
        NoShading()
        ' Two full-size layers, each holding one 40 x 40 square at a different place, so each can
        ' be counted on its own.
        Dim a = Png("layerA.png", New Size(512, 512), New Rectangle(300, 380, 40, 40), lime)
        Dim b = Png("layerB.png", New Size(512, 512), New Rectangle(360, 380, 40, 40), pink)
        f.chkUseExtraLayer.Checked = True
        Assert.True(f.btnImportLayer.Enabled)
        ' Both paths are typed into the box together, so one dialog returns two files and the
        ' layer count shows 2.
        App.Answering(Sub() f.btnImportLayer.PerformClick(), Sub(d) Pick(d, """" & a & """ """ & b & """"))
        Assert.Equal("2", f.txtExtraLayers.Text)
        Assert.True(Count(lime, New Rectangle(300, 380, 40, 40)) > 1000)
        Assert.True(Count(pink, New Rectangle(360, 380, 40, 40)) > 1000)
        f.chkUseExtraLayer.Checked = False
        Assert.Equal(0, Count(lime) + Count(pink))
    End Sub

    <Fact>
    Public Sub AngleBoxesWrapAround()
        ' For each angle box, 360 must wrap to 0 and -1 to 359; the last value, 359, is expected
        ' in selTextAngle1 and selTextAngle2 as a Single.
        For Each box In {f.nudTextAngle1, f.nudTextAngle2}
            ' Starting from 10 makes setting 360 a real change, so the box's value handler runs.
            box.Value = 10
            box.Value = 360
            Assert.Equal(0D, box.Value)
            box.Value = -1
            Assert.Equal(359D, box.Value)
        Next
        Assert.Equal(359.0F, selTextAngle1)
        Assert.Equal(359.0F, selTextAngle2)
    End Sub

    <Fact>
    Public Sub TransparentPartOfTheLogoIsNotHit()
        f.chkFromImage.Checked = True
        Dim logo As New Bitmap(100, 100)
        Using g = Graphics.FromImage(logo)
            g.FillRectangle(Brushes.Red, 50, 0, 50, 100)
        End Using
        ' A 100 x 100 logo, transparent on its left half and red on its right, is set directly as
        ' the source and scaled at 1.
        originalLogo1 = logo
        scaleImage(logo, 1)
        ' PointIsOverPicture1 is private, so it is called by reflection with points on the logo's
        ' middle row, dx pixels from its left edge.
        Dim hit = Function(dx As Integer) CBool(GetType(Form1).GetMethod("PointIsOverPicture1", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {logoLocation1.X + dx, logoLocation1.Y + 50}))
        Assert.False(hit(10))
        Assert.True(hit(90))
        ' A dx equal to the full width lands on Right, which a Rectangle excludes, so that point
        ' is outside even though the column beside it is red.
        Assert.False(hit(logoLocation1.Width))
    End Sub

    <Fact>
    Public Sub MouseWheelStopsAt20And200()
        f.chkLockText.Checked = False
        For Each flag In {"overpic1", "overpic2", "overpic3"}
            ' Only overpic2 is set True, so the wheel acts on Text 1 and its rectangle
            ' logoLocation2.
            GetType(Form1).GetField(flag, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, flag = "overpic2")
        Next
        Dim wheel = GetType(Control).GetMethod("OnMouseWheel", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' Each tuple gives a start size, a wheel delta and the expected bound. From 198, two steps
        ' up stop at 200; from 22, two steps down stop at 20. The larger side of the rectangle
        ' must never pass either bound.
        For Each s In {(198, 120, 200), (22, -120, 20)}
            f.Slider2.Value = s.Item1
            wheel.Invoke(f, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, s.Item2)})
            wheel.Invoke(f, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, s.Item2)})
            Assert.Equal(s.Item3, Math.Max(logoLocation2.Width, logoLocation2.Height))
        Next
    End Sub

End Class
