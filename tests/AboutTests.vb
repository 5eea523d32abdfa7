''' <summary>
''' Opens the About box through Form1's first menu item, reads its version label while the modal box
''' is up and clicks OK, then expects exactly one dialog whose label matches the assembly version.
''' </summary>
Public Class AboutTests

    <Fact>
    Public Sub AboutMenuShowsVersionAndOkCloses()
        Dim f = App.MainForm()
        Dim shown As String = Nothing
        Dim answered = App.Answering(Sub() f.ToolStripMenuItem1.PerformClick(),
                                     Sub(frm)
                                         shown = DirectCast(frm, AboutBox1).lblVersion.Values.Text
                                         App.Click(frm, "OK")
                                     End Sub)
        Assert.Equal(1, answered.Count)
        Assert.Equal("Version " & Ballcap_Creator.My.MyProject.Application.Info.Version.ToString, shown)
    End Sub

End Class
