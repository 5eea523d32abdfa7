' Drives the cap preview's color-slot menu, logo nudging, logo size sliders, team-name entry and
' the two collapsible option headers, all through form-level state such as selColor, the c1–c12
' colors, logoLocation1–3, the newWidth/newHeight pairs and the fromImage/fromFont mode flags.
' Most handlers change that state and then invalidate pbBallcap so the preview redraws, unless
' DoNotLoad is set. A click on a nudge button moves the chosen logo one pixel, while holding it
' lets Timer1 repeat the same move on each tick until mouse-up. Size and angle changes call
' scaleImage with an original logo and a slot number, 1 for the image logo and 2 or 3 for the two
' text logos.
Partial Public Class Form1
    ''' <summary>
    ''' Wraps the second text angle into 0–359: going past 359 writes 0 and going below 0 writes
    ''' 359, and since each write raises ValueChanged again, the second pass falls into the Else
    ''' branch and applies the wrapped angle. Nothing happens until the form is loaded and in font
    ''' mode.
    ''' </summary>
    Private Sub nudTextAngle2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTextAngle2.ValueChanged
        If FormIsLoaded And fromFont Then
            If nudTextAngle2.Value > 359 Then
                nudTextAngle2.Value = 0
            ElseIf nudTextAngle2.Value < 0 Then
                nudTextAngle2.Value = 359
            Else
                ' Rebuilds text logo 2 from its original at the new angle, keeping the size last
                ' stored in newWidth3/newHeight3 by Slider3.
                selTextAngle2 = nudTextAngle2.Value
                scaleImage(originalLogo3, 3, selTextAngle2)
                If DoNotLoad = False Then pbBallcap.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the checkbox state in UseText2 before SetFromFontControls runs, so that call sees the
    ''' new value; ignored until loaded and in font mode.
    ''' </summary>
    Private Sub chkUseText2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseText2.CheckedChanged
        If FormIsLoaded And fromFont Then
            If chkUseText2.Checked Then
                UseText2 = True
            Else
                UseText2 = False
            End If
            SetFromFontControls()
        End If
    End Sub

    ''' <summary>
    ''' lockText is read by every nudge path: while set, moving either text logo moves the other by
    ''' the same step, keeping their offset fixed. Unlike most handlers here it has no load or mode
    ''' guard.
    ''' </summary>
    Private Sub chkLockText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLockText.CheckedChanged
        If chkLockText.Checked Then
            lockText = True
        Else
            lockText = False
        End If
    End Sub

    ''' <summary>
    ''' Each color-menu item stores its slot number in selColor and loads the matching stored color
    ''' into the color button with its label, e.g. item 10 sets selColor 10 and shows c10. The menu
    ''' is closed by hand after each pick.
    ''' </summary>
    Private Sub KryptonContextMenuRadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton1.Click
        selColor = 1
        KryptonColorButton1.Text = "Main Color"
        KryptonColorButton1.SelectedColor = c1
        dbSelectColorItem.Text = "Main"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton2.Click
        selColor = 2
        KryptonColorButton1.Text = "Bill Color"
        KryptonColorButton1.SelectedColor = c2
        dbSelectColorItem.Text = "Bill"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton3.Click
        selColor = 3
        KryptonColorButton1.Text = "Bill Under Color"
        KryptonColorButton1.SelectedColor = c3
        dbSelectColorItem.Text = "Bill Under"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton4.Click
        selColor = 4
        KryptonColorButton1.Text = "Button Color"
        KryptonColorButton1.SelectedColor = c4
        dbSelectColorItem.Text = "Button"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton5.Click
        selColor = 5
        KryptonColorButton1.Text = "Font Color"
        KryptonColorButton1.SelectedColor = c5
        dbSelectColorItem.Text = "Font"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton6.Click
        selColor = 6
        KryptonColorButton1.Text = "Font Outline 1 Color"
        KryptonColorButton1.SelectedColor = c6
        dbSelectColorItem.Text = "Font Outline 1"
        KryptonContextMenu1.Close()
    End Sub
    ''' <summary>
    ''' Slot 10 is the second font outline, so numbers do not follow the label order; code that maps
    ''' selColor to a color must go by the number.
    ''' </summary>
    Private Sub KryptonContextMenuRadioButton10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton10.Click
        selColor = 10
        KryptonColorButton1.Text = "Font Outline 2 Color"
        KryptonColorButton1.SelectedColor = c10
        dbSelectColorItem.Text = "Font Outline 2"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton7.Click
        selColor = 7
        KryptonColorButton1.Text = "Pinstripes Color"
        KryptonColorButton1.SelectedColor = c7
        dbSelectColorItem.Text = "Pinstripes"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton8.Click
        selColor = 8
        KryptonColorButton1.Text = "Bi-Color (Sides) Color"
        KryptonColorButton1.SelectedColor = c8
        dbSelectColorItem.Text = "Bi-Color (Sides)"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton9.Click
        selColor = 9
        KryptonColorButton1.Text = "Eyelets Color"
        KryptonColorButton1.SelectedColor = c9
        dbSelectColorItem.Text = "Eyelets"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton11.Click
        selColor = 11
        KryptonColorButton1.Text = "Bill Element 1 Color"
        KryptonColorButton1.SelectedColor = c11
        dbSelectColorItem.Text = "Bill Element 1"
        KryptonContextMenu1.Close()
    End Sub
    Private Sub KryptonContextMenuRadioButton12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonContextMenuRadioButton12.Click
        selColor = 12
        KryptonColorButton1.Text = "Bill Element 2 Color"
        KryptonColorButton1.SelectedColor = c12
        dbSelectColorItem.Text = "Bill Element 2"
        KryptonContextMenu1.Close()
    End Sub

    ''' <summary>
    ''' One-pixel move per click. Which logo moves depends on both the mode flag and the nudge
    ''' radio: image mode with rdoNudgeImage moves logoLocation1, font mode moves logoLocation2 or
    ''' logoLocation3 for text 1 or 2. Any other combination moves nothing but still repaints. Y
    ''' grows downward, so up subtracts.
    ''' </summary>
    Private Sub btnNudgeUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNudgeUp.Click
        If fromImage And rdoNudgeImage.Checked Then
            logoLocation1.Y -= 1
        ElseIf fromFont And rdoNudgeText1.Checked Then
            logoLocation2.Y -= 1
            ' With lockText set the partner text moves too: texts at (50,80) and (50,110) become
            ' (50,79) and (50,109).
            If lockText Then logoLocation3.Y -= 1
        ElseIf fromFont And rdoNudgeText2.Checked Then
            logoLocation3.Y -= 1
            If lockText Then logoLocation2.Y -= 1
        End If
        ' DoNotLoad only holds back the repaint; the new position is kept and shows at the next
        ' redraw.
        If DoNotLoad = False Then pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' Same selection rules as btnNudgeUp_Click, with Y increased.
    ''' </summary>
    Private Sub btnNudgeDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNudgeDown.Click
        If fromImage And rdoNudgeImage.Checked Then
            logoLocation1.Y += 1
        ElseIf fromFont And rdoNudgeText1.Checked Then
            logoLocation2.Y += 1
            If lockText Then logoLocation3.Y += 1
        ElseIf fromFont And rdoNudgeText2.Checked Then
            logoLocation3.Y += 1
            If lockText Then logoLocation2.Y += 1
        End If
        If DoNotLoad = False Then pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' Same rules on X; left subtracts.
    ''' </summary>
    Private Sub btnNudgeLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNudgeLeft.Click
        If fromImage And rdoNudgeImage.Checked Then
            logoLocation1.X -= 1
        ElseIf fromFont And rdoNudgeText1.Checked Then
            logoLocation2.X -= 1
            If lockText Then logoLocation3.X -= 1
        ElseIf fromFont And rdoNudgeText2.Checked Then
            logoLocation3.X -= 1
            If lockText Then logoLocation2.X -= 1
        End If
        If DoNotLoad = False Then pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' Same rules on X; right adds.
    ''' </summary>
    Private Sub btnNudgeRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNudgeRight.Click
        If fromImage And rdoNudgeImage.Checked Then
            logoLocation1.X += 1
        ElseIf fromFont And rdoNudgeText1.Checked Then
            logoLocation2.X += 1
            If lockText Then logoLocation3.X += 1
        ElseIf fromFont And rdoNudgeText2.Checked Then
            logoLocation3.X += 1
            If lockText Then logoLocation2.X += 1
        End If
        If DoNotLoad = False Then pbBallcap.Invalidate()
    End Sub
    ''' <summary>
    ''' Pressing starts the auto-repeat, with nudgeButton telling Timer1_Tick which direction to
    ''' apply. The Click raised by the same press adds one more move, so three ticks and a release
    ''' move the logo 4 pixels.
    ''' </summary>
    Private Sub btnNudgeUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeUp.MouseDown
        nudgeButton = "NudgeUP"
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Releasing stops the repeat; nudgeButton is not cleared, and the next MouseDown overwrites it
    ''' before enabling the timer again.
    ''' </summary>
    Private Sub btnNudgeUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeUp.MouseUp
        Timer1.Enabled = False
    End Sub
    Private Sub btnNudgeDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeDown.MouseDown
        nudgeButton = "NudgeDown"
        Timer1.Enabled = True
    End Sub
    Private Sub btnNudgeDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeDown.MouseUp
        Timer1.Enabled = False
    End Sub
    Private Sub btnNudgeLeft_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeLeft.MouseDown
        nudgeButton = "NudgeLeft"
        Timer1.Enabled = True
    End Sub

    Private Sub btnNudgeLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeLeft.MouseUp
        Timer1.Enabled = False
    End Sub

    Private Sub btnNudgeRight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeRight.MouseDown
        nudgeButton = "NudgeRight"
        Timer1.Enabled = True
    End Sub
    Private Sub btnNudgeRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNudgeRight.MouseUp
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Applies one nudge step per tick in the direction stored by the last MouseDown. The case
    ''' strings must match those handlers letter for letter ("NudgeUP" has a capital P), or no
    ''' branch runs and only the repaint happens. Each branch repeats the matching Click handler,
    ''' lockText pairing included, so a change to one must be copied to the other.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Select Case nudgeButton
            Case "NudgeUP"
                If fromImage And rdoNudgeImage.Checked Then
                    logoLocation1.Y -= 1
                ElseIf fromFont And rdoNudgeText1.Checked Then
                    logoLocation2.Y -= 1
                    If lockText Then logoLocation3.Y -= 1
                ElseIf fromFont And rdoNudgeText2.Checked Then
                    logoLocation3.Y -= 1
                    If lockText Then logoLocation2.Y -= 1
                End If
            Case "NudgeDown"
                If fromImage And rdoNudgeImage.Checked Then
                    logoLocation1.Y += 1
                ElseIf fromFont And rdoNudgeText1.Checked Then
                    logoLocation2.Y += 1
                    If lockText Then logoLocation3.Y += 1
                ElseIf fromFont And rdoNudgeText2.Checked Then
                    logoLocation3.Y += 1
                    If lockText Then logoLocation2.Y += 1
                End If
            Case "NudgeLeft"
                If fromImage And rdoNudgeImage.Checked Then
                    logoLocation1.X -= 1
                ElseIf fromFont And rdoNudgeText1.Checked Then
                    logoLocation2.X -= 1
                    If lockText Then logoLocation3.X -= 1
                ElseIf fromFont And rdoNudgeText2.Checked Then
                    logoLocation3.X -= 1
                    If lockText Then logoLocation2.X -= 1
                End If
            Case "NudgeRight"
                If fromImage And rdoNudgeImage.Checked Then
                    logoLocation1.X += 1
                ElseIf fromFont And rdoNudgeText1.Checked Then
                    logoLocation2.X += 1
                    If lockText Then logoLocation3.X += 1
                ElseIf fromFont And rdoNudgeText2.Checked Then
                    logoLocation3.X += 1
                    If lockText Then logoLocation2.X += 1
                End If
        End Select
        If DoNotLoad = False Then pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' Clamps the image logo to a square from 20 to 200: 250 gives 200×200, 10 gives 20×20, 75
    ''' gives 75×75, then scaleImage rebuilds slot 1 from originalLogo1. The repaint sits outside
    ''' the guard, so it runs even when not loaded or not in image mode.
    ''' </summary>
    Private Sub Slider1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slider1.ValueChanged
        If fromImage AndAlso FormIsLoaded Then
            If Slider1.Value > 200 Then
                newWidth1 = 200
                newHeight1 = 200
            ElseIf Slider1.Value < 20 Then
                newWidth1 = 20
                newHeight1 = 20
            Else
                newWidth1 = Slider1.Value
                newHeight1 = Slider1.Value
            End If
            scaleImage(originalLogo1, 1)
        End If
        If DoNotLoad = False Then pbBallcap.Invalidate()
    End Sub

    ''' <summary>
    ''' Same 20–200 square clamp for text logo 1, but rescaling is skipped while txtLetter1 is
    ''' empty, so the size is only stored for later; the logo keeps its angle through selTextAngle1.
    ''' </summary>
    Private Sub Slider2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slider2.ValueChanged
        If fromFont AndAlso FormIsLoaded Then
            If Slider2.Value > 200 Then
                newWidth2 = 200
                newHeight2 = 200
            ElseIf Slider2.Value < 20 Then
                newWidth2 = 20
                newHeight2 = 20
            Else
                newWidth2 = Slider2.Value
                newHeight2 = Slider2.Value
            End If
            If Not txtLetter1.Text = String.Empty Then
                scaleImage(originalLogo2, 2, selTextAngle1)
            End If
            If DoNotLoad = False Then pbBallcap.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' As Slider2, for text logo 2, gated on txtLetter2 and drawn at selTextAngle2.
    ''' </summary>
    Private Sub Slider3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slider3.ValueChanged
        If fromFont AndAlso FormIsLoaded Then
            If Slider3.Value > 200 Then
                newWidth3 = 200
                newHeight3 = 200
            ElseIf Slider3.Value < 20 Then
                newWidth3 = 20
                newHeight3 = 20
            Else
                newWidth3 = Slider3.Value
                newHeight3 = Slider3.Value
            End If
            If Not txtLetter2.Text = String.Empty Then
                scaleImage(originalLogo3, 3, selTextAngle2)
            End If
            If DoNotLoad = False Then pbBallcap.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Spaces become underscores for TemplateName and the output file name, while the box itself
    ''' shows spaces, so a typed underscore turns into a space in the box. When that write changes
    ''' the text this handler runs again and yields the same names. "Red Sox" gives TemplateName
    ''' "Red_Sox" and "caps_Red_Sox.png"; an empty box gives "Unnamed" and "caps_Unnamed.png".
    ''' </summary>
    Private Sub txtTeamName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTeamName.TextChanged
        TempTeamName = txtTeamName.Text.Replace(" ", "_")
        txtTeamName.Text = TempTeamName.Replace("_", " ")

        If Not txtTeamName.Text = String.Empty Then
            TemplateName = TempTeamName
            txtNewTeamName.Text = "caps_" & TempTeamName & ".png"
        Else
            TemplateName = "Unnamed"
            txtNewTeamName.Text = "caps_" & TemplateName & ".png"
        End If

    End Sub
    ''' <summary>
    ''' Returns where objMoving should go so a move to futurePosition stays near the container's
    ''' bounds. Corners are tested first, then single edges, then the point is taken as is;
    ''' objMoving is a structure passed ByVal, so only the returned location carries the result. The
    ''' left test trips 40 pixels past Left yet snaps to Left−12, and the other edges snap with
    ''' their own offsets. Example: Left 100, Top 50, future (50, 40) is past left and top, giving
    ''' (88, 24).
    ''' </summary>
    Private Function moveIsInBounds(ByVal futurePosition As System.Drawing.Point, ByVal objMoving As System.Drawing.Rectangle, ByVal container As System.Windows.Forms.PictureBox) As System.Drawing.Point
        If futurePosition.X < container.Bounds.Left - 40 AndAlso futurePosition.Y < container.Bounds.Top Then
            objMoving.X = container.Bounds.Left - 12
            objMoving.Y = container.Bounds.Top - 26
        ElseIf futurePosition.X < container.Bounds.Left - 40 AndAlso futurePosition.Y + objMoving.Height > container.Bounds.Bottom Then
            objMoving.X = container.Bounds.Left - 12
            objMoving.Y = container.Bounds.Bottom - objMoving.Height - 28
        ElseIf futurePosition.Y < container.Bounds.Top AndAlso futurePosition.X + objMoving.Width > container.Bounds.Right Then
            objMoving.X = container.Bounds.Right - objMoving.Width - 13
            objMoving.Y = container.Bounds.Top - 26
        ElseIf futurePosition.Y + objMoving.Height > container.Bounds.Bottom AndAlso futurePosition.X + objMoving.Width > container.Bounds.Right Then
            objMoving.X = container.Bounds.Right - objMoving.Width - 13
            objMoving.Y = container.Bounds.Bottom - objMoving.Height - 28
        ElseIf futurePosition.X < container.Bounds.Left - 40 Then
            objMoving.X = container.Bounds.Left - 12
            objMoving.Y = futurePosition.Y
        ElseIf futurePosition.X + objMoving.Width > container.Bounds.Right Then
            objMoving.X = container.Bounds.Right - objMoving.Width - 13
            objMoving.Y = futurePosition.Y
        ElseIf futurePosition.Y < container.Bounds.Top Then
            objMoving.X = futurePosition.X
            objMoving.Y = container.Bounds.Top - 26
        ElseIf futurePosition.Y + objMoving.Height > container.Bounds.Bottom Then
            objMoving.X = futurePosition.X
            objMoving.Y = container.Bounds.Bottom - objMoving.Height - 28
        Else
            objMoving.X = futurePosition.X
            objMoving.Y = futurePosition.Y
        End If
        Return objMoving.Location
    End Function
    ''' <summary>
    ''' Opens the first header, collapses the second and swaps their pin glyphs. It then points the
    ''' color button at the slot that fits cboPinstripes: "None" sets selPinstripes 0, falls back to
    ''' the Main color and disables the pinstripe item; "Narrow", "Wide" and "Wider" set 1–3 and
    ''' select the pinstripe color. Any other combo text leaves the color selection unchanged.
    ''' </summary>
    Private Sub Header1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Header1.Click
        Header1.Collapsed = False
        Header2.Collapsed = True

        ButtonSpecHeader1.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinVertical
        ButtonSpecHeader2.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal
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
    End Sub

    ''' <summary>
    ''' Mirror of Header1_Click for the bill options, mapping cboBillElements to selBill 0–3.
    ''' "Curved" is the only style that enables both bill-element items; "Peak Band" and "Top Brim"
    ''' still select slot 11 and check its item, yet disable both items. "None" returns to the Main
    ''' color.
    ''' </summary>
    Private Sub Header2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Header2.Click
        Header1.Collapsed = True
        Header2.Collapsed = False
        ButtonSpecHeader1.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal
        ButtonSpecHeader2.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinVertical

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
    End Sub
End Class
