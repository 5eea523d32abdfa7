' Stand-in for the CustomFontDialog library (its FontDialog), with only the members Form1 uses:
' Font, ShowDialog() and AddFontToRecentList. ShowDialog builds a plain dialog that lists the
' installed font families, the recently used ones first, with a size box and Bold / Italic.
Imports System.Drawing.Text

Namespace CustomFontDialog

    Public Class FontDialog

        ''' <summary>The font the dialog starts on, and the one chosen after OK.</summary>
        Public Property Font As Font

        Private recentFonts As New List(Of String)

        ''' <summary>Puts the family at the top of the list the next time the dialog opens.</summary>
        Public Sub AddFontToRecentList(family As FontFamily)
            recentFonts.Remove(family.Name)
            recentFonts.Insert(0, family.Name)
        End Sub

        Public Function ShowDialog() As DialogResult
            Using dialog As New Form With {.Text = "Select Font", .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                           .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(300, 310)}
                Dim lstFonts As New ListBox With {.Name = "lstFonts", .Bounds = New Rectangle(10, 10, 280, 225)}
                Dim numSize As New NumericUpDown With {.Name = "numSize", .Bounds = New Rectangle(10, 243, 60, 20), .Minimum = 1, .Maximum = 500, .Value = CDec(Font.Size)}
                Dim chkBold As New CheckBox With {.Name = "chkBold", .Text = "Bold", .Bounds = New Rectangle(85, 243, 70, 20), .Checked = Font.Bold}
                Dim chkItalic As New CheckBox With {.Name = "chkItalic", .Text = "Italic", .Bounds = New Rectangle(160, 243, 70, 20), .Checked = Font.Italic}
                Dim btnOK As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(130, 275, 75, 25)}
                Dim btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .DialogResult = DialogResult.Cancel, .Bounds = New Rectangle(215, 275, 75, 25)}
                lstFonts.Items.AddRange(recentFonts.Concat(New InstalledFontCollection().Families.Select(Function(family) family.Name).OrderBy(Function(name) name)).Distinct().ToArray())
                lstFonts.SelectedItem = Font.Name
                dialog.Controls.AddRange(New Control() {lstFonts, numSize, chkBold, chkItalic, btnOK, btnCancel})
                dialog.AcceptButton = btnOK
                dialog.CancelButton = btnCancel
                Dim result As DialogResult = dialog.ShowDialog()
                If result = DialogResult.OK Then
                    Font = New Font(CStr(lstFonts.SelectedItem), numSize.Value, If(chkBold.Checked, FontStyle.Bold, FontStyle.Regular) Or If(chkItalic.Checked, FontStyle.Italic, FontStyle.Regular))
                End If
                Return result
            End Using
        End Function

    End Class

End Namespace
