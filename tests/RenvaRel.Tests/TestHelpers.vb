Imports System.Runtime.ExceptionServices

' Hilfen der Tests: Temp-Ordner, UI-Thread, Nachrichtenschleife und Bedienung über xdotool wie ein Benutzer.
Public Module TestHelpers

    Public ReadOnly Property RepoRoot As String
        Get
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            While Not Directory.Exists(Path.Combine(folder, "stubs"))
                folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
            End While
            Return folder
        End Get
    End Property

    Public Function NewTempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "renvarel-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' Alle Fenster der Tests entstehen auf einem einzigen STA-Thread: Monos WinForms stellt
    ' Fortsetzungen nach Await immer dem Thread zu, der als erster ein Steuerelement erzeugt hat.
    Private ReadOnly uiWork As New Concurrent.BlockingCollection(Of Action)

    Sub New()
        Dim ui As New Thread(Sub()
                                 For Each work In uiWork.GetConsumingEnumerable()
                                     work()
                                 Next
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    Public Sub OnUiThread(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        uiWork.Add(Sub()
                       Try
                           body()
                       Catch ex As Exception
                           failure = ExceptionDispatchInfo.Capture(ex)
                       End Try
                       Application.DoEvents() ' schickt das Schließen der Fenster an den X-Server
                       done.Set()
                   End Sub)
        done.Wait()
        failure?.Throw()
    End Sub

    Public Sub PumpUntil(condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(60)
        While Not condition() AndAlso Date.Now < deadline
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ' Ruft xdotool auf und liefert seine Ausgabe; Nothing, wenn es scheitert oder nach 30 s nichts gefunden hat.
    Public Function Xdo(arguments As String) As String
        Using xdotool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim output As Threading.Tasks.Task(Of String) = xdotool.StandardOutput.ReadToEndAsync()
            If Not xdotool.WaitForExit(30000) Then xdotool.Kill() : Return Nothing
            Return If(xdotool.ExitCode = 0, output.Result, Nothing)
        End Using
    End Function

    ' Wartet im Hintergrund auf ein neues Fenster mit diesem Titel und bedient es mit xdotool ({0}: das Fenster); liefert das Fenster oder Nothing.
    Public Function UseWindow(title As String, actions As String) As Threading.Tasks.Task(Of String)
        Dim before As String = If(Xdo($"search --name ""{title}"""), "")
        Return Threading.Tasks.Task.Run(Function()
                                            For attempt As Integer = 1 To 30
                                                Thread.Sleep(2500)
                                                For Each window In If(Xdo($"search --onlyvisible --name ""{title}"""), "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                                                    If Not before.Contains(window) Then
                                                        Xdo(String.Format(actions, window)) ' scheitert am Loslassen einer Taste, wenn das Fenster schon zu ist
                                                        Return window
                                                    End If
                                                Next
                                            Next
                                            Return Nothing
                                        End Function)
    End Function

    ' Wartet auf das Fenster (auch ein Steuerelement) mit diesem Namen und klickt fromRight Pixel vor seinem rechten Rand.
    Public Sub ClickWindow(name As String, fromRight As Integer)
        Xdo($"search --sync --onlyvisible --name ""{name}""")
        Thread.Sleep(1000)
        Dim geometry As String = Xdo($"search --onlyvisible --name ""{name}"" getwindowgeometry --shell %1")
        Dim values = geometry.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split("="c)).ToDictionary(Function(p) p(0), Function(p) p(1))
        Xdo($"mousemove --window {values("WINDOW")} {CInt(values("WIDTH")) - fromRight} {CInt(values("HEIGHT")) \ 2} click 1")
    End Sub

End Module

' Der Stand-in-Server aus stubs/download_host.py, einmal für alle Tests gestartet.
Public Class DownloadHost
    Implements IDisposable

    Public ReadOnly Folder As String = NewTempFolder()
    Public ReadOnly ZipUrl As String
    Private ReadOnly server As Process

    Public Sub New()
        Dim script As String = Path.Combine(RepoRoot, "stubs", "download_host.py")
        server = Process.Start(New ProcessStartInfo("python3", $"""{script}"" --port 0 --dir ""{Folder}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ZipUrl = server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub

End Class
