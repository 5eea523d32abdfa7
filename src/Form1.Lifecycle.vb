Imports AutoUpdaterDotNET
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The save folder is set and the saved options are read before any control is set up from
        ' state.
        setDefaultSaveFolder()
        getOptions()


        originalLogo1 = My.Resources.ballcap_creator
        pbLogo.Image = originalLogo1

        txtSelectedFont.Text = selFont.Name
        strLetter1 = txtLetter1.Text
        strLetter2 = txtLetter2.Text

        ' This runs while FormIsLoaded is still False, so the text-change and trackbar handlers
        ' that check that flag ignore any values changed here.
        SetFromImageControls()

        scaleImage(originalLogo1, 1)
        ' The slider shows the larger side of the logo, as the mouse-wheel handler does.
        Slider1.Value = Math.Max(logoLocation1.Width, logoLocation1.Height)
        DoNotLoad = False
        pbBallcap.Invalidate()
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The flag is set before the checkboxes are changed, so their CheckedChanged handlers, and
        ' any that check FormIsLoaded, act on these settings rather than skipping them.
        FormIsLoaded = True
        chkFromImage.Checked = False
        chkFromFont.Checked = True
        chkEyelets.Checked = True

        KryptonContextMenuRadioButton1.Checked = True
        If AutoUpdateOn Then
            AutoUpdater.Start("https://updates.example/ballcap/Ballcap_Creator_cast.xml", False)
        End If
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only when confirmation is enabled and the user closed the window;
        ' closes for any other reason go ahead without asking.
        If ConfirmExit Then
            If e.CloseReason = CloseReason.UserClosing Then

                KryptonTaskDialog.WindowTitle = "Confirm Exit"
                KryptonTaskDialog.MainInstruction = "Exiting Ballcap Creator"
                KryptonTaskDialog.Content = "Are you sure you want to exit?"
                KryptonTaskDialog.Icon = MessageBoxIcon.Question
                KryptonTaskDialog.CheckboxText = "Don't ask me this again."
                KryptonTaskDialog.CommonButtons = TaskDialogButtons.Yes Or TaskDialogButtons.No

                Select Case KryptonTaskDialog.ShowDialog(Me)
                    Case DialogResult.Yes
                        ' A ticked "Don't ask" box turns confirmation off, and setOptions stores
                        ' that choice.
                        If KryptonTaskDialog.CheckboxState Then
                            ConfirmExit = False
                        Else
                            ConfirmExit = True
                        End If
                        setOptions()
                    Case Else
                        'do not exit,
                        e.Cancel = True
                        Exit Sub
                End Select
                KryptonTaskDialog.Dispose()
            End If
        End If
    End Sub

    Private Sub SetFromImageControls()
        ' DoNotLoad is held True so the handlers that check it skip their repaints while controls
        ' change, and the single Invalidate at the end redraws once.
        DoNotLoad = True
        If fromImage Then
            Slider1.Enabled = True
            Slider1.Value = Math.Max(logoLocation1.Width, logoLocation1.Height)
            rdoNudgeImage.Enabled = True
            rdoNudgeImage.Checked = True

            btnNudgeUp.Enabled = True
            btnNudgeDown.Enabled = True
            btnNudgeLeft.Enabled = True
            btnNudgeRight.Enabled = True
        Else
            Slider1.Enabled = False
            Slider1.Value = 0
            rdoNudgeImage.Enabled = False

            ' The nudge target falls to text 1 if it has text, otherwise to text 2 if it has text
            ' and is in use.
            If fromFont Then
                If Not noText Then
                    rdoNudgeText1.Checked = True
                Else
                    If Not noText2 And UseText2 Then
                        rdoNudgeText2.Checked = True
                    End If
                End If

            End If

            ' This test and the one below are exact opposites, so the nudge buttons always end up
            ' in one state. Example: font mode with no text 1 and UseText2 False disables them.
            If fromFont And ((Not noText) Or (Not noText2 And UseText2)) Then
                btnNudgeUp.Enabled = True
                btnNudgeDown.Enabled = True
                btnNudgeLeft.Enabled = True
                btnNudgeRight.Enabled = True
            End If

            If (fromFont = False) Or (noText And (noText2 Or Not UseText2)) Then
                btnNudgeUp.Enabled = False
                btnNudgeDown.Enabled = False
                btnNudgeLeft.Enabled = False
                btnNudgeRight.Enabled = False
            End If
        End If
        DoNotLoad = False
        pbBallcap.Invalidate()
    End Sub

End Class
