''' <summary>
''' Lets the user edit the save folder, the template folder, exit confirmation and automatic
''' updates, all held in shared variables. On load, the form copies those values into its controls.
''' The folder buttons change only the text boxes and their tooltips. OK writes the control values
''' back to the shared variables, calls setOptions and closes the form. Cancel closes without
''' copying anything back, so any edits are discarded.
''' </summary>
Public Class Options

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSaveLocation.Text = SelectedSaveFolder
        txtTemplatesLocation.Text = SelectedTemplateSaveFolder

        If ConfirmExit = True Then
            chkConfirmExit.Checked = True
        Else
            chkConfirmExit.Checked = False
        End If
        If AutoUpdateOn = True Then
            chkAutoUpdates.Checked = True
        Else
            chkAutoUpdates.Checked = False
        End If

        ' Each path becomes the tooltip of both the control and its inner TextBox, so hovering
        ' over either part shows the full path.
        ToolTip1.SetToolTip(txtSaveLocation, txtSaveLocation.Text.Trim)
        ToolTip1.SetToolTip(txtSaveLocation.TextBox, ToolTip1.GetToolTip(txtSaveLocation))

        ToolTip1.SetToolTip(txtTemplatesLocation, txtTemplatesLocation.Text.Trim)
        ToolTip1.SetToolTip(txtTemplatesLocation.TextBox, ToolTip1.GetToolTip(txtTemplatesLocation))
    End Sub

    Private Sub btnSelSaveLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelSaveLocation.Click
        Dim fBrowse As New FolderBrowserDialog()
        ' The browser starts at the saved folder, not at the text box, so a folder picked earlier
        ' but not yet confirmed with OK is not the starting point.
        fBrowse.SelectedPath = SelectedSaveFolder
        fBrowse.Description = "Select Default Ballcap Save Folder"
        Try
            If fBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A trailing backslash is appended, so picking C:\Caps gives C:\Caps\ in the text
                ' box.
                txtSaveLocation.Text = fBrowse.SelectedPath & "\"
                ToolTip1.SetToolTip(txtSaveLocation, txtSaveLocation.Text.Trim)
                ToolTip1.SetToolTip(txtSaveLocation.TextBox, ToolTip1.GetToolTip(txtSaveLocation))
            End If
        Catch ex As Exception
            ' Any error from the dialog or the tooltip update is shown in a message box instead of
            ' being propagated.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSelTemplatesLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelTemplatesLocation.Click
        Dim fBrowse As New FolderBrowserDialog()
        fBrowse.SelectedPath = SelectedTemplateSaveFolder
        fBrowse.Description = "Select Default Template Folder"
        Try
            If fBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtTemplatesLocation.Text = fBrowse.SelectedPath & "\"
                ToolTip1.SetToolTip(txtTemplatesLocation, txtTemplatesLocation.Text.Trim)
                ToolTip1.SetToolTip(txtTemplatesLocation.TextBox, ToolTip1.GetToolTip(txtTemplatesLocation))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SelectedSaveFolder = txtSaveLocation.Text
        SelectedTemplateSaveFolder = txtTemplatesLocation.Text

        If chkConfirmExit.Checked = True Then
            ConfirmExit = True
        Else
            ConfirmExit = False
        End If
        If chkAutoUpdates.Checked = True Then
            AutoUpdateOn = True
        Else
            AutoUpdateOn = False
        End If

        ' setOptions runs only after all four shared values have been assigned from the controls.
        setOptions()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCheckNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckNow.Click
        ' The check runs on demand whatever the auto-update checkbox shows, and this handler
        ' neither reads nor saves that checkbox.
        AutoUpdaterDotNET.AutoUpdater.Start("https://updates.example/Ballcap_Creator_cast.xml", True)
    End Sub
End Class
