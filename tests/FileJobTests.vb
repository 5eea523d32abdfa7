Imports System.IO
Imports System.Reflection

''' <summary>Issue 8: team name, Save Cap, Save Template, Options and Exit, and the rules under them.</summary>
Public Class FileJobTests

    ''' <summary>A folder name under the temp folder that does not exist yet, ending with "/".</summary>
    Private Function NewTemp() As String
        ' Guid "N" format gives 32 hex digits without hyphens, so each call names a different
        ' folder. Nothing creates it here. The trailing "/" lets callers append a file name
        ' directly.
        Return Path.Combine(Path.GetTempPath(), "bcjob" & Guid.NewGuid().ToString("N")) & "/"
    End Function

    ''' <summary>
    ''' Answers each dialog by its title: the overwrite question with overwrite, a missing folder with
    ''' Create Folder Now, any other with OK. A dialog without that button is closed, so none waits.
    ''' </summary>
    Private Function Reply(Optional overwrite As String = "Yes") As Action(Of Form)
        ' The tests hand this lambda to App.Answering along with the action that raises the
        ' dialogs, then compare what Answering returns with the dialog titles they expect.
        Return Sub(frm)
                   Try
                       ' The choice goes by title. Exactly "Overwrite file?" takes the overwrite
                       ' argument, "Yes" or "No". A title ending "not found!" takes Create Folder
                       ' Now, which covers both the save-location and the template-location
                       ' messages. Anything else, such as Information or Error, takes OK.
                       App.Click(frm, If(frm.Text = "Overwrite file?", overwrite, If(frm.Text.EndsWith("not found!"), "Create Folder Now", "OK")))
                   Catch ex As InvalidOperationException
                       ' Only InvalidOperationException is caught here; any other failure from
                       ' App.Click still reaches the test.
                       frm.Close()
                   End Try
               End Sub
    End Function

    ''' <summary>
    ''' Depth-first search that returns the first CheckBox in Controls order, or Nothing if there is
    ''' none. It is used on the exit dialog, where the box can sit inside a nested container.
    ''' </summary>
    Private Function CheckBoxIn(c As Control) As CheckBox
        For Each child As Control In c.Controls
            ' A child that is itself a CheckBox is returned without looking inside it. Otherwise
            ' the child's own descendants are searched.
            Dim box = If(TryCast(child, CheckBox), CheckBoxIn(child))
            If box IsNot Nothing Then Return box
        Next
        Return Nothing
    End Function

    ''' <summary>Runs test with bc.xml and the options it holds put back afterwards.</summary>
    Private Sub KeepingOptions(test As Action)
        ' MyDocumentsPath is joined straight to "bc.xml", so it must end with a separator. A kept
        ' value of Nothing records that no file existed, so the Finally block deletes whatever the
        ' test wrote instead of restoring it.
        Dim bc = MyDocumentsPath & "bc.xml", kept = If(File.Exists(bc), File.ReadAllBytes(bc), Nothing)
        ' The in-memory option values are saved on their own because a test can change them
        ' without touching bc.xml, and getOptions can overwrite them from the file.
        Dim save = SelectedSaveFolder, templates = SelectedTemplateSaveFolder, confirm = ConfirmExit, auto = AutoUpdateOn
        Try
            test()
        Finally
            ' This runs even when the test throws. File.Delete does nothing for a missing file, so
            ' a test that never wrote bc.xml still ends cleanly.
            If kept Is Nothing Then File.Delete(bc) Else File.WriteAllBytes(bc, kept)
            SelectedSaveFolder = save : SelectedTemplateSaveFolder = templates : ConfirmExit = confirm : AutoUpdateOn = auto
        End Try
    End Sub

    <Fact>
    Public Sub TeamNameSetsOutputAndTemplateNames()
        ' StartTest checks that this same form is the application's main form. Module values
        ' changed here stay changed for later tests, which is why each test puts back what it
        ' alters.
        Dim f = App.MainForm()
        ' No App.Pump comes before the asserts, so the derived names are expected to follow the
        ' text as soon as it is set.
        f.txtTeamName.Text = "Red Sox"
        ' Spaces become underscores in the derived names: "Red Sox" gives "caps_Red_Sox.png" and
        ' "Red_Sox". The typed text keeps its space.
        Assert.Equal("caps_Red_Sox.png", f.txtNewTeamName.Text)
        Assert.Equal("Red_Sox", TemplateName)
        Assert.Equal("Red Sox", f.txtTeamName.Text)
        ' An empty team name falls back to "Unnamed" in both the file name and the template name.
        f.txtTeamName.Text = ""
        Assert.Equal("caps_Unnamed.png", f.txtNewTeamName.Text)
        Assert.Equal("Unnamed", TemplateName)
    End Sub

    <Fact>
    Public Sub SaveCapWritesPngAndAsksBeforeOverwriting()
        ' Only SelectedSaveFolder is put back here and bc.xml is not guarded, so this test relies
        ' on never reaching the Options path.
        Dim f = App.MainForm(), keep = SelectedSaveFolder, dir = NewTemp()
        Directory.CreateDirectory(dir)
        Try
            ' Written as the program writes its own folders, ending with "\"; the file must land inside.
            SelectedSaveFolder = dir.TrimEnd("/"c) & "\"
            f.txtTeamName.Text = "Cubs"
            ' The file is looked up under the "/" form of the folder, so the assert checks that
            ' the name built from the "\" form reaches the same file.
            Dim file = dir & "caps_Cubs.png"
            ' The first save into an empty folder raises no overwrite question, only the
            ' Information dialog.
            Assert.Equal({"Information"}, App.Answering(Sub() f.btnSave.PerformClick(), Reply()))
            ' Reading the bytes into a MemoryStream keeps GDI+ from holding the file open through
            ' the Bitmap, so the file can be rewritten to "old" next.
            Dim saved As New Bitmap(New MemoryStream(IO.File.ReadAllBytes(file)))
            ' The centre pixel of the 512 x 512 cap is compared between the saved file and
            ' App.Cap.
            Assert.Equal(App.Cap().GetPixel(256, 256), saved.GetPixel(256, 256))
            IO.File.WriteAllText(file, "old")
            ' Answering "No" shows only the question, with no Information afterwards, and the next
            ' assert confirms the file still holds "old".
            Assert.Equal({"Overwrite file?"}, App.Answering(Sub() f.btnSave.PerformClick(), Reply("No")))
            Assert.Equal("old", IO.File.ReadAllText(file))
            ' Answering "Yes" shows the question and then the Information dialog.
            Assert.Equal({"Overwrite file?", "Information"}, App.Answering(Sub() f.btnSave.PerformClick(), Reply("Yes")))
            ' Every PNG file opens with &H89, while the "old" text starts with "o", so this shows
            ' that the overwrite replaced the file.
            Assert.Equal(&H89, IO.File.ReadAllBytes(file)(0))
            ' The texture is the 512 x 512 cap.
            Assert.Equal(New Size(512, 512), saved.Size)
        Finally
            SelectedSaveFolder = keep
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub SaveCapIntoMissingFolderCreatesItOnCreateFolderNow()
        ' No separate keep is needed here, because KeepingOptions restores SelectedSaveFolder.
        Dim f = App.MainForm(), dir = NewTemp()
        ' Kept: a wrong turn to "Change Path in Options" would write bc.xml.
        Try
            KeepingOptions(
                Sub()
                    ' NewTemp does not create dir, so neither dir nor its sub folder exists.
                    ' Create Folder Now has to make both levels before the cap is written.
                    SelectedSaveFolder = dir & "sub\"
                    f.txtTeamName.Text = "Mets"
                    ' The dialogs come in order: the missing-folder question first, then
                    ' Information once the file is saved.
                    Assert.Equal({"Save location in Options not found!", "Information"}, App.Answering(Sub() f.btnSave.PerformClick(), Reply()))
                    Assert.True(File.Exists(dir & "sub/caps_Mets.png"))
                End Sub)
        Finally
            ' If the save made nothing, the folder is absent and Directory.Delete would throw
            ' DirectoryNotFoundException, hence the check.
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub SaveTemplateWritesXmlAsksBeforeOverwritingAndCreatesMissingFolder()
        ' dir is not created, so the first template save has to pass through "Template location
        ' not found!".
        Dim f = App.MainForm(), keep = SelectedTemplateSaveFolder, dir = NewTemp()
        Try
            SelectedTemplateSaveFolder = dir
            f.txtTeamName.Text = "Blue Jays"
            ' The template file name is the underscored team name plus ".xml", placed right after
            ' the folder's trailing "/".
            Dim file = dir & "Blue_Jays.xml"
            Assert.Equal({"Template location not found!", "Information"}, App.Answering(Sub() f.btnSaveTemplate.PerformClick(), Reply()))
            ' Inside the XML the team name is kept as typed, with its space, unlike in the file
            ' name.
            Assert.Contains("<TempTeamName>Blue Jays</TempTeamName>", IO.File.ReadAllText(file))
            IO.File.WriteAllText(file, "old")
            Assert.Equal({"Overwrite file?"}, App.Answering(Sub() f.btnSaveTemplate.PerformClick(), Reply("No")))
            Assert.Equal("old", IO.File.ReadAllText(file))
            ' A save that fails keeps the old file and says no "Template Saved". Here Text 2 holds a line
            ' break pasted from a word processor (a vertical tab), which XML cannot hold.
            Dim text2 = f.txtLetter2.Text
            f.txtLetter2.Text = "C" & ChrW(11) & "D"
            ' After "Yes" the answer is Error instead of Information, and the next assert shows
            ' the failed save left "old" in place.
            Assert.Equal({"Overwrite file?", "Error"}, App.Answering(Sub() f.btnSaveTemplate.PerformClick(), Reply("Yes")))
            Assert.Equal("old", IO.File.ReadAllText(file))
            ' Text 2 is put back so the next save can succeed.
            f.txtLetter2.Text = text2
            Assert.Equal({"Overwrite file?", "Information"}, App.Answering(Sub() f.btnSaveTemplate.PerformClick(), Reply("Yes")))
            Assert.Contains("<TempTeamName>Blue Jays</TempTeamName>", IO.File.ReadAllText(file))
            f.txtTeamName.Text = "Reds"
            ' A new team name means a new file, so there is no overwrite question, and the folder
            ' now exists, so there is no missing-folder question.
            Assert.Equal({"Information"}, App.Answering(Sub() f.btnSaveTemplate.PerformClick(), Reply()))
            Assert.True(IO.File.Exists(dir & "Reds.xml"))
        Finally
            SelectedTemplateSaveFolder = keep
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub OptionsOkWritesBcXmlThatGetOptionsReadsAndCancelChangesNothing()
        ' The Options values and bc.xml are restored by KeepingOptions after this test.
        Dim f = App.MainForm()
        KeepingOptions(
            Sub()
                ' Both flags start True so that unchecked boxes saved by OK show up as False.
                ConfirmExit = True : AutoUpdateOn = True
                ' The dialog opened by ToolStripMenuItem2 is cast to Options. Any other form would
                ' make DirectCast throw InvalidCastException.
                App.Answering(Sub() f.ToolStripMenuItem2.PerformClick(),
                              Sub(frm)
                                  Dim o = DirectCast(frm, Options)
                                  o.txtSaveLocation.Text = "/tmp/caps/"
                                  o.txtTemplatesLocation.Text = "/tmp/templates/"
                                  o.chkConfirmExit.Checked = False
                                  o.chkAutoUpdates.Checked = False
                                  App.Click(o, "OK")
                              End Sub)
                ' The in-memory values are cleared before getOptions, so the asserts can only pass
                ' on values read back from bc.xml.
                SelectedSaveFolder = "" : SelectedTemplateSaveFolder = "" : ConfirmExit = True : AutoUpdateOn = True
                getOptions()
                Assert.Equal({"/tmp/caps/", "/tmp/templates/"}, {SelectedSaveFolder, SelectedTemplateSaveFolder})
                ' Or on Booleans passes only when both values are False.
                Assert.False(ConfirmExit Or AutoUpdateOn)

                ' The file text is kept to show later that Cancel wrote nothing.
                Dim written = File.ReadAllText(MyDocumentsPath & "bc.xml"), shown As Object() = Nothing
                App.Answering(Sub() f.ToolStripMenuItem2.PerformClick(),
                              Sub(frm)
                                  Dim o = DirectCast(frm, Options)
                                  ' The values are read inside the handler, while the dialog is
                                  ' open, to show that it opened with what OK saved.
                                  shown = {o.txtSaveLocation.Text, o.txtTemplatesLocation.Text, o.chkConfirmExit.Checked, o.chkAutoUpdates.Checked}
                                  o.txtSaveLocation.Text = "/elsewhere/"
                                  o.chkConfirmExit.Checked = True
                                  App.Click(o, "Cancel")
                              End Sub)
                ' Checked values are boxed Booleans, so the expected array needs False and not
                ' "False".
                Assert.Equal(New Object() {"/tmp/caps/", "/tmp/templates/", False, False}, shown)
                Assert.Equal("/tmp/caps/", SelectedSaveFolder)
                Assert.False(ConfirmExit)
                ' Although a folder and a box were changed before Cancel, both the in-memory
                ' values and bc.xml stay as they were.
                Assert.Equal(written, File.ReadAllText(MyDocumentsPath & "bc.xml"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksAndDontAskAgainTurnsConfirmExitOff()
        Dim f = App.MainForm()
        ' letThrough records whether the program's own handler left the close uncancelled. reason
        ' records the CloseReason it saw.
        Dim letThrough As Boolean, reason As CloseReason
        ' Runs after the program's handler and keeps the default instance open for the other tests.
        Dim keepOpen As FormClosingEventHandler = Sub(s, e)
                                                      letThrough = Not e.Cancel
                                                      reason = e.CloseReason
                                                      ' Cancel is read before being set, so the program's
                                                      ' decision is recorded and then the close is blocked
                                                      ' in every case.
                                                      e.Cancel = True
                                                  End Sub
        AddHandler f.FormClosing, keepOpen
        Try
            KeepingOptions(
                Sub()
                    ConfirmExit = True
                    Dim box As CheckBox = Nothing
                    ' Answering "No" in Confirm Exit makes the program cancel the close.
                    Assert.Equal({"Confirm Exit"}, App.Answering(Sub() f.btnExit.PerformClick(), Sub(frm) App.Click(frm, "No")))
                    Assert.False(letThrough)
                    ' f.Close() takes the same path as the Exit button, and the close must be
                    ' reported as UserClosing.
                    Assert.Equal({"Confirm Exit"}, App.Answering(Sub() f.Close(),
                                                                 Sub(frm)
                                                                     ' The box is kept in a variable declared outside the
                                                                     ' handler, so its Text can be checked after the
                                                                     ' dialog is gone.
                                                                     box = CheckBoxIn(frm)
                                                                     box.Checked = True
                                                                     App.Click(frm, "Yes")
                                                                 End Sub))
                    Assert.Equal("Don't ask me this again.", box.Text)
                    Assert.True(letThrough)
                    Assert.Equal(CloseReason.UserClosing, reason)
                    Assert.False(ConfirmExit)
                    ' ConfirmExit is set back to True before getOptions, so the False that follows
                    ' can only come from bc.xml, which shows the choice was saved.
                    ConfirmExit = True
                    getOptions()
                    Assert.False(ConfirmExit)
                    ' Now Exit closes without asking.
                    letThrough = False
                    ' The handler closes any form that appears so a stray question cannot hang the
                    ' test. Assert.Empty shows that none appeared.
                    Assert.Empty(App.Answering(Sub() f.btnExit.PerformClick(), Sub(frm) frm.Close()))
                    Assert.True(letThrough)
                End Sub)
        Finally
            ' The handler is removed even on failure, so later tests and the final shutdown can
            ' close the form.
            RemoveHandler f.FormClosing, keepOpen
        End Try
        ' The form is still shown because keepOpen cancelled every close.
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub DragBoundsClampEachEdgeAndCorner()
        Dim f = App.MainForm(), b = f.pbBallcap.Bounds, item As New Rectangle(0, 0, 50, 40)
        ' moveIsInBounds is private and is reached by reflection. It takes the proposed location,
        ' the item's rectangle and the cap picture box, and returns the location to use.
        Dim m = GetType(Form1).GetMethod("moveIsInBounds", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim move = Function(x As Integer, y As Integer) DirectCast(m.Invoke(f, {New Point(x, y), item, f.pbBallcap}), Point)
        ' The limits are worked out for the 50 x 40 item. A point past a limit snaps to Left-12,
        ' Top-26, Right-63 or Bottom-68, not to the last accepted value.
        Dim minX = b.Left - 12, minY = b.Top - 26, maxX = b.Right - 50 - 13, maxY = b.Bottom - 40 - 28
        Assert.Equal(New Point(100, 200), move(100, 200))
        ' Up to 40 pixels past the left edge is let through; right and bottom hold at the edge.
        Assert.Equal(New Point(b.Left - 40, b.Bottom - 40), move(b.Left - 40, b.Bottom - 40))
        ' x = Right-50 puts the item's right side exactly on the edge, and that value is accepted.
        Assert.Equal(New Point(b.Right - 50, b.Top), move(b.Right - 50, b.Top))
        ' One pixel beyond the accepted Left-40 snaps to Left-12.
        Assert.Equal(New Point(minX, 200), move(b.Left - 41, 200))
        ' x = Right-49 puts the item one pixel over the right edge, and it snaps to Right-63.
        Assert.Equal(New Point(maxX, 200), move(b.Right - 49, 200))
        ' y = Top-1 snaps to Top-26, and y = Bottom-39 snaps to Bottom-68.
        Assert.Equal(New Point(100, minY), move(100, b.Top - 1))
        Assert.Equal(New Point(100, maxY), move(100, b.Bottom - 39))
        ' Each axis is clamped on its own, so a corner combines the two single-edge results.
        Assert.Equal(New Point(minX, minY), move(-100, -100))
        Assert.Equal(New Point(minX, maxY), move(-100, 900))
        Assert.Equal(New Point(maxX, minY), move(900, -100))
        Assert.Equal(New Point(maxX, maxY), move(b.Right - 49, b.Bottom - 39))
    End Sub

    <Fact>
    Public Sub GetOptionsKeepsDefaultsForMissingFileOrElement()
        App.MainForm()
        Dim keep = MyDocumentsPath, dir = NewTemp()
        Directory.CreateDirectory(dir)
        KeepingOptions(
            Sub()
                Try
                    ' setDefaultSaveFolder supplies the folder values, which are captured as what
                    ' getOptions must leave alone.
                    setDefaultSaveFolder()
                    Dim save = SelectedSaveFolder, templates = SelectedTemplateSaveFolder
                    ' The temp folder holds no bc.xml, so getOptions finds no file.
                    MyDocumentsPath = dir
                    ConfirmExit = True : AutoUpdateOn = True
                    getOptions()
                    Assert.Equal({save, templates}, {SelectedSaveFolder, SelectedTemplateSaveFolder})
                    Assert.True(ConfirmExit And AutoUpdateOn)
                    ' A file holding only Confirm_Exit changes that one value, while the two
                    ' folders and AutoUpdateOn keep theirs.
                    File.WriteAllText(dir & "bc.xml", "<Data>" & vbLf & "<Options>" & vbLf & "<Confirm_Exit>False</Confirm_Exit>" & vbLf & "</Options>" & vbLf & "</Data>")
                    getOptions()
                    Assert.Equal({save, templates}, {SelectedSaveFolder, SelectedTemplateSaveFolder})
                    Assert.False(ConfirmExit)
                    Assert.True(AutoUpdateOn)
                Finally
                    ' MyDocumentsPath is restored inside the lambda, before KeepingOptions'
                    ' Finally, so that restore writes bc.xml back to the real folder and not the
                    ' temp one.
                    MyDocumentsPath = keep
                    Directory.Delete(dir, True)
                End Try
            End Sub)
    End Sub

End Class
