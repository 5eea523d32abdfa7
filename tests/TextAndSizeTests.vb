Imports System.Reflection

''' <summary>Issue 5: the texts drawn by TextOnPath, and sizing/moving by scaleImage, through Form1.</summary>
Public Class TextAndSizeTests

    ''' <summary>
    ''' Both texts are drawn from the font, unlocked, unturned and without outlines, at size 100,
    ''' and placed apart so their pixels do not overlap. The final Pump lets the cap repaint.
    ''' </summary>
    Private Function Ready(t1 As String, t2 As String) As Form1
        Dim f = App.MainForm()
        f.chkFromImage.Checked = False
        f.chkFromFont.Checked = True
        f.chkUseText2.Checked = True
        f.chkLockText.Checked = False
        f.nudTextAngle1.Value = 0
        f.nudOutlineSize1.Value = 0
        f.nudOutlineSize2.Value = 0
        f.txtLetter1.Text = t1
        f.txtLetter2.Text = t2
        f.Slider2.Value = 100
        f.Slider3.Value = 100
        logoLocation2.Location = New Point(10, 300)
        logoLocation3.Location = New Point(250, 300)
        App.Pump()
        Return f
    End Function

    ''' <summary>Cap pixels near col where the item drawn at 'at' is opaque.</summary>
    Private Function OnCap(item As Bitmap, at As Rectangle, col As Color) As Integer
        ' A pixel counts only where the item's own bitmap is fully opaque and the summed RGB
        ' distance to col is under 40. For example, (200,0,50) against (213,0,50) gives 13, so it
        ' counts.
        Dim cap = App.Cap(), n = 0
        For x = 0 To at.Width - 1
            For y = 0 To at.Height - 1
                Dim p = cap.GetPixel(at.X + x, at.Y + y)
                ' The bytes are widened with CInt before subtracting, because a Byte result cannot
                ' hold a negative difference.
                If item.GetPixel(x, y).A = 255 AndAlso Math.Abs(CInt(p.R) - col.R) + Math.Abs(CInt(p.G) - col.G) + Math.Abs(CInt(p.B) - col.B) < 40 Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>Size of the opaque part of an item's bitmap.</summary>
    Private Function Ink(item As Bitmap) As Size
        ' The box grows by union from the first pixel over alpha 128. If there is none it stays
        ' empty and the size is 0 x 0.
        Dim r = Rectangle.Empty
        For x = 0 To item.Width - 1
            For y = 0 To item.Height - 1
                If item.GetPixel(x, y).A > 128 Then r = If(r.IsEmpty, New Rectangle(x, y, 1, 1), Rectangle.Union(r, New Rectangle(x, y, 1, 1)))
            Next
        Next
        Return r.Size
    End Function

    ''' <summary>A cap point over an opaque pixel of the item.</summary>
    Private Function Over(item As Bitmap, at As Rectangle) As Point
        ' The search starts at the middle row and goes downward, left to right. The first fully
        ' opaque pixel is returned in cap coordinates.
        For y = item.Height \ 2 To item.Height - 1
            For x = 0 To item.Width - 1
                If item.GetPixel(x, y).A = 255 Then Return New Point(at.X + x, at.Y + y)
            Next
        Next
        Throw New InvalidOperationException("no opaque pixel")
    End Function

    Private Sub Mouse(f As Form1, handler As String, p As Point, Optional delta As Integer = 0)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, delta)
        ' The handlers are private and are invoked by reflection with pbBallcap as sender, as if
        ' the event came from the picture box.
        GetType(Form1).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.pbBallcap, e})
    End Sub

    <Fact>
    Public Sub TypedTextsGoOnTheCapWithOutlinesInTheirColours()
        Dim f = Ready("XY", "Z")
        Dim fill = Color.FromArgb(c5.R, c5.G, c5.B)
        Assert.True(OnCap(curLogo2, logoLocation2, fill) > 300)
        Assert.True(OnCap(curLogo3, logoLocation3, fill) > 300)
        f.nudOutlineSize1.Value = 3
        f.nudOutlineSize2.Value = 3
        App.Pump()
        Assert.True(OnCap(curLogo2, logoLocation2, c6) > 100, "outline 1")
        Assert.True(OnCap(curLogo2, logoLocation2, c10) > 100, "outline 2")
        Assert.True(OnCap(curLogo3, logoLocation3, c6) > 50 And OnCap(curLogo3, logoLocation3, c10) > 50)
    End Sub

    <Fact>
    Public Sub AnAngleTurnsTheText()
        Dim f = Ready("XYZ", "C")
        Dim flat = Ink(curLogo2)
        ' "XYZ" lies flat, wider than twice its height. At 90 degrees the ratio must flip.
        Assert.True(flat.Width > 2 * flat.Height)
        f.nudTextAngle1.Value = 90
        Dim turned = Ink(curLogo2)
        Assert.True(turned.Height > 2 * turned.Width, turned.ToString)
        ' A square turned by 45 degrees keeps its corners: its ink spans the square's diagonal, 141.
        Dim square As New Bitmap(100, 100)
        Using g = Graphics.FromImage(square) : g.Clear(Color.Red) : End Using
        Dim diamond = Ink(RotateImage(square, 45))
        Assert.True(diamond.Width >= 138 And diamond.Height >= 138, diamond.ToString)
    End Sub

    <Fact>
    Public Sub EachSliderSizesItsItemsLargerSideWithin20To200()
        Dim f = Ready("XY", "CD")
        ' 10 is below the floor and gives 20, while 150 and 200 are kept as they are.
        For Each v In {150, 10, 200}
            f.Slider2.Value = v
            f.Slider3.Value = v
            Assert.Equal(Math.Max(v, 20), Math.Max(logoLocation2.Width, logoLocation2.Height))
            Assert.Equal(Math.Max(v, 20), Math.Max(logoLocation3.Width, logoLocation3.Height))
        Next
        ' Typing Text 2 keeps each text at its own slider's size.
        f.Slider2.Value = 150
        f.Slider3.Value = 60
        f.txtLetter2.Text = "CE"
        ' Text 2 keeps Slider3's 60 after its text changes, even though Slider2 is at 150.
        Assert.Equal(60, Math.Max(logoLocation3.Width, logoLocation3.Height))
        f.chkFromImage.Checked = True
        f.Slider1.Value = 150
        ' With Image checked, logo 1 follows Slider1.
        Assert.Equal(150, Math.Max(logoLocation1.Width, logoLocation1.Height))
    End Sub

    <Fact>
    Public Sub MouseWheelOverTextGrowsAndShrinksIt()
        Dim f = Ready("XY", "C")
        ' The pointer is moved over an opaque pixel of text 1 first, so the wheel acts on that
        ' item.
        Mouse(f, "pbBallcap_MouseMove", Over(curLogo2, logoLocation2))
        Dim wheel = GetType(Control).GetMethod("OnMouseWheel", BindingFlags.Instance Or BindingFlags.NonPublic)
        wheel.Invoke(f, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
        ' One notch up, delta 120, grows the larger side from 100 to 102. Two notches down then
        ' give 98.
        Assert.Equal(102, Math.Max(logoLocation2.Width, logoLocation2.Height))
        wheel.Invoke(f, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)})
        wheel.Invoke(f, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)})
        Assert.Equal(98, Math.Max(logoLocation2.Width, logoLocation2.Height))
    End Sub

    <Fact>
    Public Sub DragAndNudgeMoveTheTextUnderThem()
        Dim f = Ready("B", "C")
        Dim start = logoLocation2.Location, p = Over(curLogo2, logoLocation2)
        Mouse(f, "pbBallcap_MouseDown", p)
        Mouse(f, "pbBallcap_MouseMove", p + New Size(30, 20))
        Mouse(f, "pbBallcap_MouseUp", p + New Size(30, 20))
        ' The text moves by the same 30 x 20 as the drag.
        Assert.Equal(start + New Size(30, 20), logoLocation2.Location)
        f.rdoNudgeText1.Checked = True
        f.btnNudgeRight.PerformClick()
        f.btnNudgeUp.PerformClick()
        ' Each nudge moves one pixel, right then up: 30+1 and 20-1.
        Assert.Equal(start + New Size(31, 19), logoLocation2.Location)
    End Sub

    <Fact>
    Public Sub EmptyText1LeavesTheCap()
        Dim f = Ready("XY", "C")
        ' The old bitmap and rectangle are kept because clearing the text may replace curLogo2 and
        ' logoLocation2.
        Dim fill = Color.FromArgb(c5.R, c5.G, c5.B), was = curLogo2, at = logoLocation2
        Dim before = OnCap(was, at, fill)
        f.txtLetter1.Text = ""
        App.Pump()
        ' Fewer than a tenth of the text-coloured pixels may remain where the text was.
        Assert.True(OnCap(was, at, fill) < before \ 10, before.ToString)
        Assert.True(noText)
    End Sub

End Class
