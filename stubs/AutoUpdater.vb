' Stand-in for AutoUpdater.NET (AutoUpdaterDotNET.AutoUpdater), with only the member the program uses:
' Start(appCast, flag). Its appcast is this stand-in's own plain XML, for example
'   <items><item><version>1.1.0.0</version><url>https://updates.example/ballcap/file.txt</url></item></items>
' (stubs/updates/ holds the one the program asks for).
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Xml

Namespace AutoUpdaterDotNET

    Public Class AutoUpdater

        ''' <summary>
        ''' Fetches the appcast on a background thread and, when it lists a version newer than the running
        ''' program's, offers to download its file to the temporary folder. With flag True it also says
        ''' when the program is up to date and shows errors; with False those stay silent.
        ''' </summary>
        Public Shared Sub Start(appCast As String, flag As Boolean)
            Dim ui As SynchronizationContext = SynchronizationContext.Current
            Dim current As Version = If(Assembly.GetEntryAssembly(), Assembly.GetCallingAssembly()).GetName().Version
            Dim worker As New Thread(Sub() Check(appCast, flag, ui, current)) With {.IsBackground = True}
            worker.Start()
        End Sub

        Private Shared Sub Check(appCast As String, flag As Boolean, ui As SynchronizationContext, current As Version)
            Dim wanted As Boolean = False
            Try
                Using client As New WebClient
                    Dim cast As New XmlDocument
                    cast.LoadXml(client.DownloadString(appCast))
                    Dim newest As Version = Nothing, url As String = Nothing
                    For Each item As XmlNode In cast.SelectNodes("//item")
                        Dim version As New Version(item("version").InnerText)
                        If newest Is Nothing OrElse version > newest Then
                            newest = version
                            url = item("url").InnerText
                        End If
                    Next
                    If newest Is Nothing Then Throw New FormatException("The appcast lists no version.")
                    If newest <= current Then
                        If flag Then Show(ui, "You are using the latest version (" & current.ToString() & ").", "No Update Available", MessageBoxButtons.OK)
                        Return
                    End If
                    wanted = Show(ui, "Version " & newest.ToString() & " is available; you are using version " & current.ToString() & "." & vbCrLf &
                                  "Do you want to download it now?", "Update Available", MessageBoxButtons.YesNo) = DialogResult.Yes
                    If Not wanted Then Return
                    Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetFileName(New Uri(url).LocalPath))
                    client.DownloadFile(url, file)
                    Show(ui, "The update was downloaded to " & file, "Update Downloaded", MessageBoxButtons.OK)
                End Using
            Catch ex As Exception
                If flag OrElse wanted Then Show(ui, If(wanted, "Could not download the update: ", "Could not check for updates: ") & ex.Message, "Update Error", MessageBoxButtons.OK)
            End Try
        End Sub

        ''' <summary>Shows a message box on the UI thread and waits for its answer.</summary>
        Private Shared Function Show(ui As SynchronizationContext, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Dim answer As DialogResult
            ui.Send(Sub() answer = MessageBox.Show(text, caption, buttons), Nothing)
            Return answer
        End Function

    End Class

End Namespace
