Imports System.IO

Public Class StartTest

    <Fact>
    Public Sub StartOpensForm1DefaultInstanceWithTextOnTheCap()
        Dim f = App.MainForm()
        Dim myApp = Ballcap_Creator.My.MyProject.Application
        ' The application's MainForm property is non-public and is read by reflection. Assert.Same
        ' checks that it is the same object App.MainForm returns.
        Assert.Same(f, myApp.GetType().GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(myApp))
        Assert.True(f.Visible)
        ' And evaluates both checks, so both folders must exist at start.
        Assert.True(Directory.Exists(SelectedSaveFolder) And Directory.Exists(SelectedTemplateSaveFolder))
        ' Text 1 is painted in the text colour c5 inside its rectangle.
        Dim hits = 0
        ' Right and Bottom lie just outside the rectangle, hence the -1.
        For x = App.StartText1.Left To App.StartText1.Right - 1
            For y = App.StartText1.Top To App.StartText1.Bottom - 1
                If App.StartCap.GetPixel(x, y).ToArgb() = Color.FromArgb(213, 0, 50).ToArgb() Then hits += 1
            Next
        Next
        Assert.True(hits > 1000, "Text 1 not painted: " & hits)
    End Sub

End Class
