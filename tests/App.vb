Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as My.Application does (OnCreateMainForm, then the main form shown),
''' and helps tests answer the modal dialogs that a job opens.
''' </summary>
Public Module App

    Private started As Boolean

    ''' <summary>The cap and Text 1's rectangle as painted right after the start.</summary>
    Public StartCap As Bitmap, StartText1 As Rectangle

    ''' <summary>The Form1 default instance, loaded and shown as the start leaves it.</summary>
    Public Function MainForm() As Form1
        If Not started Then
            started = True
            Dim myApp = Ballcap_Creator.My.MyProject.Application
            myApp.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(myApp, Nothing)
            Dim f = DirectCast(myApp.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(myApp), Form1)
            f.Show()
            Pump(300)
            StartCap = Cap()
            StartText1 = logoLocation2
        End If
        Return Ballcap_Creator.My.MyProject.Forms.Form1
    End Function

    ''' <summary>Lets pending window messages and paints run.</summary>
    Public Sub Pump(Optional ms As Integer = 50)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>The cap as painted now.</summary>
    Public Function Cap() As Bitmap
        Dim f = MainForm()
        Dim b As New Bitmap(512, 512)
        f.pbBallcap.DrawToBitmap(b, New Rectangle(0, 0, 512, 512))
        Return b
    End Function

    ''' <summary>
    ''' Runs action; each modal form that opens meanwhile (message box, task dialog, file dialog) is
    ''' handed to answer, which must close it. Returns the titles of the forms answered, in order.
    ''' </summary>
    Public Function Answering(action As Action, answer As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not before.Contains(frm) AndAlso frm.Visible AndAlso Not seen.Contains(frm.Text & "#" & frm.GetHashCode()) Then
                        seen.Add(frm.Text & "#" & frm.GetHashCode())
                        answer(frm)
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen.Select(Function(s) s.Substring(0, s.LastIndexOf("#"c))).ToList()
    End Function

    ''' <summary>Clicks the button of a dialog whose text is given (e.g. "Yes", "OK", "Create Folder Now").</summary>
    Public Sub Click(dialog As Form, buttonText As String)
        Dim b = FindButton(dialog, buttonText)
        If b Is Nothing Then Throw New InvalidOperationException("No button '" & buttonText & "' in " & dialog.Text)
        b.PerformClick()
    End Sub

    Private Function FindButton(c As Control, text As String) As Button
        For Each child As Control In c.Controls
            Dim b = TryCast(child, Button)
            If b IsNot Nothing AndAlso b.Text.Replace("&", "") = text Then Return b
            Dim inner = FindButton(child, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

End Module
