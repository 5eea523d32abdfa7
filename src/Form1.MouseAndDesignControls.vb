' Lets the user place and size up to three overlays on the pbBallcap preview (one image logo and
' two rendered text lines), and reacts to the option controls that change the cap's design. Mouse
' handlers share the Dragging, OffsetX/Y, overpic and logoLocation fields: MouseMove records which
' overlay is under the cursor, MouseWheel resizes whatever MouseMove last flagged, and
' MouseDown/MouseMove/MouseUp drag it. When lockText is set, the two text overlays move and resize
' together. Option handlers update sel* state and the active color slot, and most end by
' invalidating pbBallcap unless DoNotLoad is set. Text bitmaps come from getText1/getText2 and
' pass through scaleImage.
Partial Public Class Form1

    ''' <summary>
    ''' Each overlay flagged by MouseMove is resized on its own, so overlapping overlays all change
    ''' together. Width and height each step by 2 and only when both are inside the limits. For
    ''' example, 198 grows to 200 and then stops because 200 is not below 199, and 22 shrinks to 20
    ''' and then stops. The matching slider is then set to the larger dimension.
    ''' </summary>
    Private Sub Form1_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel


        If overpic1 = True Then
            If e.Delta > 0 Then
                If newWidth1 < 199 And newHeight1 < 199 Then
                    newWidth1 = newWidth1 + 2
                    newHeight1 = newHeight1 + 2
                End If
            ElseIf e.Delta < 0 Then
                If newWidth1 > 21 And newHeight1 > 21 Then
                    newWidth1 = newWidth1 - 2
                    newHeight1 = newHeight1 - 2
                End If
            End If

            Slider1.Value = Math.Max(newWidth1, newHeight1)
        End If

        If overpic2 = True Then
            If e.Delta > 0 Then
                If newWidth2 < 199 And newHeight2 < 199 Then
                    newWidth2 = newWidth2 + 2
                    newHeight2 = newHeight2 + 2
                End If
            ElseIf e.Delta < 0 Then
                If newWidth2 > 21 And newHeight2 > 21 Then
                    newWidth2 = newWidth2 - 2
                    newHeight2 = newHeight2 - 2
                End If
            End If

            Slider2.Value = Math.Max(newWidth2, newHeight2)

            ' With lockText set, the second text slider copies the first, so both text overlays
            ' keep one size.
            If lockText Then
                Slider3.Value = Slider2.Value
            End If

        End If


        If overpic3 = True Then
            If e.Delta > 0 Then
                If newWidth3 < 199 And newHeight3 < 199 Then
                    newWidth3 = newWidth3 + 2
                    newHeight3 = newHeight3 + 2
                End If
            ElseIf e.Delta < 0 Then
                If newWidth3 > 21 And newHeight3 > 21 Then
                    newWidth3 = newWidth3 - 2
                    newHeight3 = newHeight3 - 2
                End If
            End If

            Slider3.Value = Math.Max(newWidth3, newHeight3)

            If lockText Then
                Slider2.Value = Slider3.Value
            End If

        End If

    End Sub
#Region "Picture Dragging"


    ''' <summary>
    ''' Each offset is the logo's corner minus the press point. MouseMove adds it back so the
    ''' grabbed spot stays under the cursor. For example, a logo at (100,50) pressed at (120,60)
    ''' gives an offset of (-20,-10).
    ''' </summary>
    Private Sub pbBallcap_MouseDown(sender As Object, e As MouseEventArgs) Handles pbBallcap.MouseDown



        If fromImage = True Then

            If PointIsOverPicture1(e.X, e.Y) Then
                Dragging1 = True
                OffsetX1 = logoLocation1.X - e.X
                OffsetY1 = logoLocation1.Y - e.Y
            End If

        End If

        ' Both text tests run, so a press over overlapping text sets both drag flags. MouseMove
        ' then moves only the first one unless lockText is set.
        If fromFont = True Then

            ' An empty text box skips the hit test, so a leftover bitmap for a cleared text cannot
            ' be grabbed.
            If txtLetter1.Text <> String.Empty Then
                If PointIsOverPicture2(e.X, e.Y) Then
                    Dragging2 = True
                    OffsetX2 = logoLocation2.X - e.X
                    OffsetY2 = logoLocation2.Y - e.Y

                    If lockText = True Then
                        Dragging3 = True
                        OffsetX3 = logoLocation3.X - e.X
                        OffsetY3 = logoLocation3.Y - e.Y
                    End If

                End If
            End If

            If txtLetter2.Text <> String.Empty Then
                If PointIsOverPicture3(e.X, e.Y) Then
                    Dragging3 = True
                    OffsetX3 = logoLocation3.X - e.X
                    OffsetY3 = logoLocation3.Y - e.Y

                    If lockText Then
                        Dragging2 = True
                        OffsetX2 = logoLocation2.X - e.X
                        OffsetY2 = logoLocation2.Y - e.Y
                    End If


                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' While a drag flag is set, only the location changes, and ElseIf gives priority to overlay 1,
    ''' then 2, then 3. With no drag in progress, the method only hit-tests to choose the cursor and
    ''' to set the overpic flags that MouseWheel reads.
    ''' </summary>
    Private Sub pbBallcap_MouseMove(sender As Object, e As MouseEventArgs) Handles pbBallcap.MouseMove

        Dim newLocation As Point

        If Dragging1 = True And fromImage = True Then
            ' The requested corner is the mouse position plus the MouseDown offset. Continuing the
            ' example, moving to (150,80) requests (130,70), and whatever point moveIsInBounds
            ' returns is stored.
            newLocation = moveIsInBounds(New Point(e.X + OffsetX1, e.Y + OffsetY1), logoLocation1, pbBallcap)
            logoLocation1.X = newLocation.X
            logoLocation1.Y = newLocation.Y
            ' DoNotLoad suppresses only the repaint. The new location is already stored and
            ' appears on the next paint.
            If DoNotLoad = True Then Exit Sub
            pbBallcap.Invalidate()

        ElseIf Dragging2 = True And fromFont = True Then
            newLocation = moveIsInBounds(New Point(e.X + OffsetX2, e.Y + OffsetY2), logoLocation2, pbBallcap)
            logoLocation2.X = newLocation.X
            logoLocation2.Y = newLocation.Y

            If lockText Then
                ' Each text keeps its own offset, so a locked pair moves by the same amount while
                ' keeping its spacing.
                newLocation = moveIsInBounds(New Point(e.X + OffsetX3, e.Y + OffsetY3), logoLocation3, pbBallcap)
                logoLocation3.X = newLocation.X
                logoLocation3.Y = newLocation.Y
            End If
            If DoNotLoad = True Then Exit Sub
            pbBallcap.Invalidate()

        ElseIf Dragging3 = True And fromFont = True Then
            newLocation = moveIsInBounds(New Point(e.X + OffsetX3, e.Y + OffsetY3), logoLocation3, pbBallcap)
            logoLocation3.X = newLocation.X
            logoLocation3.Y = newLocation.Y

            If lockText Then
                newLocation = moveIsInBounds(New Point(e.X + OffsetX2, e.Y + OffsetY2), logoLocation2, pbBallcap)
                logoLocation2.X = newLocation.X
                logoLocation2.Y = newLocation.Y
            End If
            If DoNotLoad = True Then Exit Sub
            pbBallcap.Invalidate()

        Else

            ' The cursor starts as Default and becomes SizeAll if any overlay hit-test succeeds,
            ' so the last matching test decides nothing more than the shape.
            Dim mouse_cursor As Cursor = Cursors.Default

            If PointIsOverPicture1(e.X, e.Y) And fromImage = True Then
                mouse_cursor = Cursors.SizeAll
                overpic1 = True
            Else
                overpic1 = False
            End If

            ' When there is no text, or the font mode is off, the overpic2 and overpic3 flags are
            ' cleared, so the wheel does not resize a text that is not shown.
            If fromFont = True And noText = False Then
                If PointIsOverPicture2(e.X, e.Y) Then
                    mouse_cursor = Cursors.SizeAll
                    overpic2 = True
                Else
                    overpic2 = False
                End If
            Else
                overpic2 = False
            End If

            If fromFont = True And noText2 = False Then
                If PointIsOverPicture3(e.X, e.Y) Then
                    mouse_cursor = Cursors.SizeAll
                    overpic3 = True
                Else
                    overpic3 = False
                End If
            Else
                overpic3 = False
            End If


            ' The cursor is assigned only when it differs, which avoids resetting it on every
            ' mouse move.
            If pbBallcap.Cursor <> mouse_cursor Then pbBallcap.Cursor = mouse_cursor

        End If


    End Sub
    ''' <summary>
    ''' All three flags are cleared together, since a press may have set two of them through
    ''' lockText.
    ''' </summary>
    Private Sub pbBallcap_MouseUp(sender As Object, e As MouseEventArgs) Handles pbBallcap.MouseUp


        Dragging1 = False
        Dragging2 = False
        Dragging3 = False
    End Sub
    ''' <summary>
    ''' The test is a bounds check followed by an alpha check. A point inside the rectangle but on a
    ''' fully transparent pixel returns False. The point is converted to bitmap coordinates, so
    ''' curLogo1 must be at least as large as logoLocation1 or GetPixel goes out of range. For
    ''' example, (120,60) over a logo at (100,50) reads pixel (20,10).
    ''' </summary>
    Private Function PointIsOverPicture1(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' If the point is outside the image, then
        ' it is outside the PictureBox's image.


        If x < logoLocation1.Left OrElse y < logoLocation1.Top OrElse _
                x >= logoLocation1.Right OrElse y >= logoLocation1.Bottom Then
            Return False
        End If

        x -= logoLocation1.X
        y -= logoLocation1.Y

        ' Once the point is inside the rectangle, focus moves to Slider1 even if the pixel turns
        ' out to be transparent.
        Slider1.Select()

        ' Any alpha above zero counts as a hit, so semi-transparent edges are grabbable.
        Return curLogo1.GetPixel(x, y).A > 0
    End Function
    ''' <summary>
    ''' Works like PointIsOverPicture1, but for the first text overlay, curLogo2 and Slider2.
    ''' </summary>
    Private Function PointIsOverPicture2(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' If the point is outside the image, then
        ' it is outside the PictureBox's image.


        If x < logoLocation2.Left OrElse y < logoLocation2.Top OrElse _
                x >= logoLocation2.Right OrElse y >= logoLocation2.Bottom Then
            Return False
        End If

        x -= logoLocation2.X
        y -= logoLocation2.Y

        Slider2.Select()

        Return curLogo2.GetPixel(x, y).A > 0
    End Function
    ''' <summary>
    ''' Works like PointIsOverPicture1, but for the second text overlay, curLogo3 and Slider3.
    ''' </summary>
    Private Function PointIsOverPicture3(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' If the point is outside the image, then
        ' it is outside the PictureBox's image.

        If x < logoLocation3.Left OrElse y < logoLocation3.Top OrElse _
                x >= logoLocation3.Right OrElse y >= logoLocation3.Bottom Then
            Return False
        End If

        x -= logoLocation3.X
        y -= logoLocation3.Y

        Slider3.Select()


        Return curLogo3.GetPixel(x, y).A > 0
    End Function
#End Region
    ''' <summary>
    ''' The flag is stored before SetFromImageControls runs, so that method sees the new state.
    ''' </summary>
    Private Sub chkFromImage_CheckedChanged(sender As Object, e As EventArgs) Handles chkFromImage.CheckedChanged

        If chkFromImage.Checked = True Then
            fromImage = True

        Else
            fromImage = False

        End If
        SetFromImageControls()

    End Sub

    ''' <summary>
    ''' The flag is stored before SetFromFontControls runs. Many text handlers below also do nothing
    ''' while fromFont is False.
    ''' </summary>
    Private Sub chkFromFont_CheckedChanged(sender As Object, e As EventArgs) Handles chkFromFont.CheckedChanged
        If chkFromFont.Checked = True Then
            fromFont = True

        Else
            fromFont = False

        End If

        SetFromFontControls()

    End Sub


    ''' <summary>
    ''' The opacity text box and trackbar are enabled only while light shading is on. The
    ''' dark-shading handler follows the same pattern.
    ''' </summary>
    Private Sub chkLight_CheckedChanged(sender As Object, e As EventArgs) Handles chkLight.CheckedChanged
        If chkLight.Checked = True Then
            selShadingLight = True
            txtOpacityPercentLight.Enabled = True
            tbLight.Enabled = True
        Else
            selShadingLight = False
            txtOpacityPercentLight.Enabled = False
            tbLight.Enabled = False
        End If
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()
    End Sub
    Private Sub chkDark_CheckedChanged(sender As Object, e As EventArgs) Handles chkDark.CheckedChanged
        If chkDark.Checked = True Then
            selShadingDark = True
            txtOpacityPercentDark.Enabled = True
            tbDark.Enabled = True
        Else
            selShadingDark = False
            txtOpacityPercentDark.Enabled = False
            tbDark.Enabled = False
        End If
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()

    End Sub

    ''' <summary>
    ''' The FormIsLoaded guard ignores trackbar changes made during form setup. A value of 35 gives
    ''' an opacity of 0.35, and the box shows that value times 100 followed by "%".
    ''' </summary>
    Private Sub tbLight_ValueChanged(sender As Object, e As EventArgs) Handles tbLight.ValueChanged
        If FormIsLoaded = False Then Exit Sub

        imgOpacityLight = tbLight.Value / 100
        txtOpacityPercentLight.Text = imgOpacityLight * 100 & "%"
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()
    End Sub

    Private Sub tbDark_ValueChanged(sender As Object, e As EventArgs) Handles tbDark.ValueChanged
        If FormIsLoaded = False Then Exit Sub

        imgOpacityDark = tbDark.Value / 100
        txtOpacityPercentDark.Text = imgOpacityDark * 100 & "%"
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' The option is chosen by the visible text, so items must match these strings exactly. Text
    ''' that matches no case leaves selPinstripes unchanged but still repaints. Any striped choice
    ''' makes slot 7 the active color and enables its radio item, while "None" returns to slot 1 and
    ''' disables that item.
    ''' </summary>
    Private Sub cboPinstripes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPinstripes.SelectedIndexChanged
        Select Case cboPinstripes.Text
            Case "None"
                selPinstripes = 0

                selColor = 1
                KryptonColorButton1.Text = "Main Color"

                KryptonColorButton1.SelectedColor = c1

                dbSelectColorItem.Text = "Main"
                KryptonContextMenuRadioButton1.Checked = True
                KryptonContextMenuRadioButton7.Enabled = False
            Case "Narrow"
                selPinstripes = 1

                selColor = 7
                KryptonColorButton1.Text = "Pinstripes Color"

                KryptonColorButton1.SelectedColor = c7

                dbSelectColorItem.Text = "Pinstripes"
                KryptonContextMenuRadioButton7.Enabled = True
                KryptonContextMenuRadioButton7.Checked = True
            Case "Wide"
                selPinstripes = 2

                selColor = 7
                KryptonColorButton1.Text = "Pinstripes Color"

                KryptonColorButton1.SelectedColor = c7

                dbSelectColorItem.Text = "Pinstripes"
                KryptonContextMenuRadioButton7.Enabled = True
                KryptonContextMenuRadioButton7.Checked = True
            Case "Wider"
                selPinstripes = 3

                selColor = 7
                KryptonColorButton1.Text = "Pinstripes Color"

                KryptonColorButton1.SelectedColor = c7

                dbSelectColorItem.Text = "Pinstripes"
                KryptonContextMenuRadioButton7.Enabled = True
                KryptonContextMenuRadioButton7.Checked = True

        End Select
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' Every bill option except "None" makes slot 11 the active color. Only "Curved" enables radio
    ''' items 11 and 12. "Peak Band" and "Top Brim" check item 11 while leaving it disabled.
    ''' </summary>
    Private Sub cboBillElements_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBillElements.SelectedIndexChanged
        Select Case cboBillElements.Text
            Case "None"
                selBill = 0

                selColor = 1
                KryptonColorButton1.Text = "Main Color"
                KryptonColorButton1.SelectedColor = c1

                dbSelectColorItem.Text = "Main"
                KryptonContextMenuRadioButton1.Checked = True
                KryptonContextMenuRadioButton11.Enabled = False
                KryptonContextMenuRadioButton12.Enabled = False
            Case "Curved"
                selBill = 1

                selColor = 11
                KryptonColorButton1.Text = "Bill Element 1 Color"

                KryptonColorButton1.SelectedColor = c11

                dbSelectColorItem.Text = "Bill Element 1"
                KryptonContextMenuRadioButton11.Enabled = True
                KryptonContextMenuRadioButton12.Enabled = True
                KryptonContextMenuRadioButton11.Checked = True
            Case "Peak Band"
                selBill = 2

                selColor = 11
                KryptonColorButton1.Text = "Bill Element 1 Color"

                KryptonColorButton1.SelectedColor = c11

                dbSelectColorItem.Text = "Bill Element 1"
                KryptonContextMenuRadioButton11.Enabled = False
                KryptonContextMenuRadioButton12.Enabled = False
                KryptonContextMenuRadioButton11.Checked = True
            Case "Top Brim"
                selBill = 3

                selColor = 11
                KryptonColorButton1.Text = "Bill Element 1 Color"
                KryptonColorButton1.SelectedColor = c11

                dbSelectColorItem.Text = "Bill Element 1"
                KryptonContextMenuRadioButton11.Enabled = False
                KryptonContextMenuRadioButton12.Enabled = False
                KryptonContextMenuRadioButton11.Checked = True
        End Select
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()

    End Sub

    ''' <summary>
    ''' The opacity controls are enabled for any item after the first, so the first item is expected
    ''' to be "None".
    ''' </summary>
    Private Sub cboTextures_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTextures.SelectedIndexChanged
        If cboTextures.SelectedIndex > 0 Then
            txtOpacityPercentTextures.Enabled = True
            tbTextures.Enabled = True
        Else
            txtOpacityPercentTextures.Enabled = False
            tbTextures.Enabled = False
        End If

        Select Case cboTextures.Text
            Case "None"
                selTexture = 0
            Case "Knit"
                selTexture = 1
            Case "Mesh"
                selTexture = 2
            Case "Motted"
                selTexture = 3
            Case "Grain"
                selTexture = 4
        End Select
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' Uses the same scaling as tbLight: the trackbar value divided by 100 gives the opacity, shown
    ''' again as a percentage.
    ''' </summary>
    Private Sub tbTextures_ValueChanged(sender As Object, e As EventArgs) Handles tbTextures.ValueChanged
        If FormIsLoaded = False Then Exit Sub

        textureOpacity = tbTextures.Value / 100
        txtOpacityPercentTextures.Text = textureOpacity * 100 & "%"
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()


    End Sub

    ''' <summary>
    ''' Turning the option on makes slot 8 the active color and enables its radio item. Turning it
    ''' off returns to slot 1 and disables item 8.
    ''' </summary>
    Private Sub chkBiColor_CheckedChanged(sender As Object, e As EventArgs) Handles chkBiColor.CheckedChanged


        If chkBiColor.Checked = True Then
            selBiColor = True
            selColor = 8
            KryptonColorButton1.Text = "Bi-Color (Sides) Color"

            KryptonColorButton1.SelectedColor = c8

            dbSelectColorItem.Text = "Bi-Color (Sides)"
            KryptonContextMenuRadioButton8.Checked = True
            KryptonContextMenuRadioButton8.Enabled = True
        Else
            selBiColor = False
            selColor = 1
            KryptonColorButton1.Text = "Main Color"

            KryptonColorButton1.SelectedColor = c1

            dbSelectColorItem.Text = "Main"

            KryptonContextMenuRadioButton1.Checked = True
            KryptonContextMenuRadioButton8.Enabled = False
        End If

        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()

    End Sub


    ''' <summary>
    ''' Same pattern as chkBiColor but for slot 9. When turned off, item 9 is also unchecked.
    ''' </summary>
    Private Sub chkEyelets_CheckedChanged(sender As Object, e As EventArgs) Handles chkEyelets.CheckedChanged

        If chkEyelets.Checked = True Then
            selEyelets = True

            selColor = 9
            KryptonColorButton1.Text = "Eyelets Color"

            KryptonColorButton1.SelectedColor = c9

            dbSelectColorItem.Text = "Eyelets"
            KryptonContextMenuRadioButton9.Enabled = True

            KryptonContextMenuRadioButton9.Checked = True

        Else
            selEyelets = False

            selColor = 1
            KryptonColorButton1.Text = "Main Color"
            KryptonColorButton1.SelectedColor = c1

            dbSelectColorItem.Text = "Main"
            KryptonContextMenuRadioButton1.Checked = True
            KryptonContextMenuRadioButton9.Enabled = False
            KryptonContextMenuRadioButton9.Checked = False
        End If


        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()

    End Sub

    ''' <summary>
    ''' Unlike the other checkboxes, this one is ignored before FormIsLoaded, so its checked state
    ''' at load does not change btnImportLayer or txtExtraLayers.
    ''' </summary>
    Private Sub chkUseExtraLayer_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseExtraLayer.CheckedChanged
        If FormIsLoaded = False Then Exit Sub

        If chkUseExtraLayer.Checked = True Then
            UseExtraLayer = True
            btnImportLayer.Enabled = True
            txtExtraLayers.Enabled = True
        Else
            UseExtraLayer = False
            btnImportLayer.Enabled = False
            txtExtraLayers.Enabled = False

        End If
        If DoNotLoad = True Then Exit Sub
        pbBallcap.Invalidate()
    End Sub


    ''' <summary>
    ''' Renders strLetter1 along a horizontal line at y=300 whose length grows with the font size
    ''' and letter count. For example, size 20 and 5 letters end the line at x=220. Colors are
    ''' rebuilt from RGB only, so each one is fully opaque whatever alpha its source has. The caller
    ''' owns the returned bitmap.
    ''' </summary>
    Function getText1() As Bitmap

        Dim TextPath As New System.Drawing.Drawing2D.GraphicsPath

        Dim t As New TextOnPath
        Dim TextLength As Integer = strLetter1.Length
        TextPath.AddLine(New System.Drawing.Point(1, 300), New System.Drawing.Point(CInt(selFontSize * TextLength + 120), 300))
        t.PathDataTOP = TextPath.PathData()


        t.FontTOP = New Font(selFont.Name, selFontSize, selFontStyle)
        t.FillColorTOP = Color.FromArgb(c5.R, c5.G, c5.B)
        t.ColorTOP1 = Color.FromArgb(c6.R, c6.G, c6.B)
        t.ColorTOP2 = Color.FromArgb(c10.R, c10.G, c10.B)
        t.TextTOP = strLetter1

        t.ShowPath = False
        t.PathAlignTOP = PathAlign.Center
        t.LetterSpacePercentage = LetterSpacePercentage
        t.TextPathPosition = TextPosition.CenterPath

        Dim Bm As Bitmap


        Bm = t.TextOnPathBitmap()

        TextPath.Dispose()
        ' The font is disposed only after TextOnPathBitmap has produced the bitmap, because
        ' rendering still needs it.
        t.FontTOP.Dispose()

        Return Bm

    End Function

    ''' <summary>
    ''' Same rendering as getText1, applied to strLetter2 with the same font, colors and spacing, so
    ''' both text lines match in style.
    ''' </summary>
    Function getText2() As Bitmap

        Dim TextPath As New System.Drawing.Drawing2D.GraphicsPath

        Dim t As New TextOnPath
        Dim TextLength As Integer = strLetter2.Length
        TextPath.AddLine(New System.Drawing.Point(1, 300), New System.Drawing.Point(CInt(selFontSize * TextLength + 120), 300))
        t.PathDataTOP = TextPath.PathData()


        t.FontTOP = New Font(selFont.Name, selFontSize, selFontStyle)
        t.FillColorTOP = Color.FromArgb(c5.R, c5.G, c5.B)
        t.ColorTOP1 = Color.FromArgb(c6.R, c6.G, c6.B)
        t.ColorTOP2 = Color.FromArgb(c10.R, c10.G, c10.B)
        t.TextTOP = strLetter2

        t.ShowPath = False
        t.PathAlignTOP = PathAlign.Center
        t.LetterSpacePercentage = LetterSpacePercentage
        t.TextPathPosition = TextPosition.CenterPath

        Dim Bm As Bitmap


        Bm = t.TextOnPathBitmap()

        TextPath.Dispose()
        t.FontTOP.Dispose()

        Return Bm

    End Function

    ''' <summary>
    ''' Non-empty text re-renders the first text bitmap and rescales it as overlay 2 at the current
    ''' angle. The previous bitmap is disposed first.
    ''' </summary>
    Private Sub txtLetter1_TextChanged(sender As Object, e As EventArgs) Handles txtLetter1.TextChanged
        If FormIsLoaded = True And fromFont = True Then


            If txtLetter1.Text <> String.Empty Then
                noText = False


                strLetter1 = txtLetter1.Text

                If originalLogo2 IsNot Nothing Then originalLogo2.Dispose()
                originalLogo2 = getText1()
                Call scaleImage(originalLogo2, 2, CInt(selTextAngle1))

            Else
                ' Clearing the text sets noText, which stops MouseMove from flagging overlay 2. It
                ' also resets the slider and restores the stored base size bmpW2 by bmpH2.
                noText = True
                strLetter1 = txtLetter1.Text
                Slider2.Value = 0


                newWidth2 = bmpW2
                newHeight2 = bmpH2

            End If

            SetFromFontControls()

        End If

    End Sub

    ''' <summary>
    ''' Mirrors txtLetter1_TextChanged for the second text, using overlay 3, noText2, Slider3 and
    ''' bmpW3 by bmpH3.
    ''' </summary>
    Private Sub txtLetter2_TextChanged(sender As Object, e As EventArgs) Handles txtLetter2.TextChanged
        If FormIsLoaded = True And fromFont = True Then


            If txtLetter2.Text <> String.Empty Then
                noText2 = False

                strLetter2 = txtLetter2.Text

                originalLogo3 = getText2()
                Call scaleImage(originalLogo3, 3, CInt(selTextAngle2))

            Else
                noText2 = True
                strLetter2 = txtLetter2.Text
                Slider3.Value = 0


                newWidth3 = bmpW3
                newHeight3 = bmpH3

            End If

            SetFromFontControls()

        End If

    End Sub

    ''' <summary>
    ''' Outline sizes are doubled, and the second one adds the first. With values 3 and 2, the sizes
    ''' become 6 and 10, so the second outline is measured from the glyph outward past the first.
    ''' </summary>
    Private Sub nudOutlineSize1_ValueChanged(sender As Object, e As EventArgs) Handles nudOutlineSize1.ValueChanged
        If FormIsLoaded = False Then Exit Sub
        If fromFont = True Then
            FontOutlineSize1 = nudOutlineSize1.Value * 2
            FontOutlineSize2 = (nudOutlineSize2.Value * 2) + (nudOutlineSize1.Value * 2)

            ' A non-zero outline makes slot 6 the active color. Zero disables and unchecks its
            ' radio item without changing selColor.
            If nudOutlineSize1.Value > 0 Then
                selColor = 6
                KryptonColorButton1.Text = "Font Outline 1 Color"
                KryptonColorButton1.SelectedColor = c6
                dbSelectColorItem.Text = "Font Outline 1"

                KryptonContextMenuRadioButton6.Enabled = True
                KryptonContextMenuRadioButton6.Checked = True
            Else

                KryptonContextMenuRadioButton6.Enabled = False
                KryptonContextMenuRadioButton6.Checked = False

            End If

            ' Both texts are re-rendered because the outline settings affect both bitmaps. Empty
            ' boxes are skipped.
            If txtLetter1.Text <> String.Empty Then
                originalLogo2 = getText1()
                Call scaleImage(originalLogo2, 2, CInt(selTextAngle1))
            End If

            If txtLetter2.Text <> String.Empty Then
                originalLogo3 = getText2()
                Call scaleImage(originalLogo3, 3, CInt(selTextAngle2))
            End If


            If DoNotLoad = True Then Exit Sub

            pbBallcap.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Only the cumulative second size is recomputed, using the same formula as
    ''' nudOutlineSize1_ValueChanged. Slot 10 becomes active when the value is non-zero.
    ''' </summary>
    Private Sub nudOutlineSize2_ValueChanged(sender As Object, e As EventArgs) Handles nudOutlineSize2.ValueChanged
        If FormIsLoaded = False Then Exit Sub
        If fromFont = True Then
            FontOutlineSize2 = (nudOutlineSize2.Value * 2) + (nudOutlineSize1.Value * 2)

            If nudOutlineSize2.Value > 0 Then
                selColor = 10
                KryptonColorButton1.Text = "Font Outline 2 Color"
                KryptonColorButton1.SelectedColor = c10
                dbSelectColorItem.Text = "Font Outline 2"

                KryptonContextMenuRadioButton10.Enabled = True
                KryptonContextMenuRadioButton10.Checked = True
            Else

                KryptonContextMenuRadioButton10.Enabled = False
                KryptonContextMenuRadioButton10.Checked = False

            End If


            If txtLetter1.Text <> String.Empty Then
                originalLogo2 = getText1()
                Call scaleImage(originalLogo2, 2, CInt(selTextAngle1))
            End If

            If txtLetter2.Text <> String.Empty Then
                originalLogo3 = getText2()
                Call scaleImage(originalLogo3, 3, CInt(selTextAngle2))
            End If

            If DoNotLoad = True Then Exit Sub

            pbBallcap.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Angles wrap: above 359 becomes 0 and below 0 becomes 359. Setting Value raises ValueChanged
    ''' again, and that second call applies the wrapped angle, which is why this call exits early.
    ''' </summary>
    Private Sub nudTextAngle1_ValueChanged(sender As Object, e As EventArgs) Handles nudTextAngle1.ValueChanged
        If FormIsLoaded = False Then Exit Sub
        If fromFont = True Then
            If nudTextAngle1.Value > 359 Then
                nudTextAngle1.Value = 0
                Exit Sub
            ElseIf nudTextAngle1.Value < 0 Then
                nudTextAngle1.Value = 359

                Exit Sub
            End If

            selTextAngle1 = nudTextAngle1.Value
            ' The existing originalLogo2 is rotated again without re-rendering, so the text, font
            ' and outline stay as last rendered.
            Call scaleImage(originalLogo2, 2, CInt(selTextAngle1))

            If DoNotLoad = True Then Exit Sub

            pbBallcap.Invalidate()
        End If
    End Sub

End Class
