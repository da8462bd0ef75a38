Imports System.Net.Http
Imports System.IO
Imports System.Diagnostics
Imports System.IO.Compression
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Public Class InstallerForm2

    ' Konfiguration für die Installation
    Private ReadOnly zipUrl As String = "https://downloads.installer-host.example/tool/JaegerTool.zip"
    ''' <summary>
    ''' The archive must contain this file at its root, because the install joins it directly to the
    ''' target folder; if it is missing there, the install ends in the error path instead of
    ''' creating a shortcut or launching anything.
    ''' </summary>
    Private ReadOnly exeFileName As String = "JaegerTool.exe"
    ''' <summary>
    ''' Used both as the .lnk file name on the desktop and inside the shortcut's description text.
    ''' </summary>
    Private ReadOnly shortcutName As String = "JaegerTool®"
    ''' <summary>
    ''' Passed as both ellipse width and height to CreateRoundRectRgn, so each corner is a quarter
    ''' circle of this pixel size.
    ''' </summary>
    Private ReadOnly cornerRadius As Integer = 20


    ''' <summary>
    ''' Holds the full, uncompacted target path. The label only shows a shortened form, so the
    ''' install reads this field and never the label text; every path choice below writes it first.
    ''' </summary>
    Public lblfullpath As String

    ' Für Dragging des Fensters
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    ''' <summary>
    ''' With WM_NCLBUTTONDOWN this makes Windows treat a client-area press as a press on the title
    ''' bar.
    ''' </summary>
    Private Const HT_CAPTION As Integer = &H2

    <DllImport("user32.dll")>
    Private Shared Function SendMessage(hWnd As IntPtr, Msg As Integer, wParam As Integer, lParam As Integer) As Integer
    End Function

    <DllImport("user32.dll")>
    Private Shared Function ReleaseCapture() As Boolean
    End Function

    <DllImport("gdi32.dll")>
    Private Shared Function CreateRoundRectRgn(ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer, ByVal nWidthEllipse As Integer, ByVal nHeightEllipse As Integer) As IntPtr
    End Function

    <DllImport("gdi32.dll")>
    Private Shared Function DeleteObject(hObject As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Shortens a path in place to fit a pixel width by replacing middle segments with an ellipsis;
    ''' the buffer is both input and output.
    ''' </summary>
    <DllImport("shlwapi.dll", CharSet:=CharSet.Auto)>
    Private Shared Function PathCompactPath(hDC As IntPtr, pszPath As StringBuilder, dx As Integer) As Boolean
    End Function

    ' Beim Laden der Form
    Private Sub InstallerForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run on load and again on every resize, because the region is fixed to the window
        ' size at the moment it is built.
        ApplyRoundedCorners(cornerRadius)

        ' Standardzielpfad vorbereiten
        Dim defaultPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "JaegerTool")
        ' Set directly here without going through SetPathToLabel, so the initial text is not
        ' compacted to the label width.
        LblTargetPath.Text = defaultPath
        lblfullpath = defaultPath
    End Sub
    ' Runde Ecken
    Private Sub ApplyRoundedCorners(radius As Integer)
        ' The region covers the full current window rectangle; anything outside the rounded shape
        ' is clipped and receives no input.
        Dim rgn As IntPtr = CreateRoundRectRgn(0, 0, Me.Width, Me.Height, radius, radius)
        Me.Region = Region.FromHrgn(rgn)
        DeleteObject(rgn) ' FromHrgn kopiert die Region, das GDI-Handle wird nicht mehr gebraucht
    End Sub


    ''' <summary>
    ''' Without this the old region keeps the previous size, cutting off or leaving square parts of
    ''' the window after a size change.
    ''' </summary>
    Private Sub InstallerForm2_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ApplyRoundedCorners(cornerRadius)
    End Sub

    ' Fenster verschieben
    Private Sub HeaderPanel_MouseDown(sender As Object, e As MouseEventArgs) Handles HeaderPanel.MouseDown, LblTitle1.MouseDown, LblSubtitle1.MouseDown, LblTitle2.MouseDown
        ' ReleaseCapture drops the mouse capture the control took on mouse-down, so the faked
        ' title-bar press can start the system move loop and the window follows the mouse. The
        ' labels are wired in too, so dragging works on the header text as well as the panel.
        If e.Button = MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
        End If
    End Sub

    ' UI-Steuerungen
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        ' Closes every open form and ends the message loop, not just this window.
        Application.Exit()
    End Sub

    Private Sub BtnMinimize_Click(sender As Object, e As EventArgs) Handles BtnMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub BtnQuickDesktop_Click(sender As Object, e As EventArgs) Handles BtnQuickDesktop.Click
        lblfullpath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "JaegerTool")
        ' Each quick pick appends the same app folder name to a known folder and then shows it
        ' compacted.
        SetPathToLabel(LblTargetPath, lblfullpath)
    End Sub

    Private Sub BtnQuickDocuments_Click(sender As Object, e As EventArgs) Handles BtnQuickDocuments.Click
        lblfullpath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "JaegerTool")
        SetPathToLabel(LblTargetPath, lblfullpath)
    End Sub

    Private Sub BtnQuickDownloads_Click(sender As Object, e As EventArgs) Handles BtnQuickDownloads.Click
        ' Downloads is built from the user profile plus a literal "Downloads", because
        ' SpecialFolder has no entry for it.
        lblfullpath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads", "JaegerTool")
        SetPathToLabel(LblTargetPath, lblfullpath)
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        Using fbd As New FolderBrowserDialog()
            If fbd.ShowDialog() = DialogResult.OK Then
                ' The app folder name is always appended, so picking D:\ yields D:\ followed by
                ' that folder. Cancel leaves both the field and the label unchanged.
                lblfullpath = Path.Combine(fbd.SelectedPath, "JaegerTool")
                SetPathToLabel(LblTargetPath, lblfullpath)
            End If
        End Using
    End Sub

    ' --- Installations-Logik ---
    Private Async Sub BtnInstall_Click(sender As Object, e As EventArgs) Handles BtnInstall.Click
        ' Taken once at the start; the path controls are disabled right after, so the user cannot
        ' change it mid-install.
        Dim targetFolder As String = lblfullpath
        ' A fixed name in the temp folder, so a leftover from an earlier run is overwritten by
        ' FileMode.Create during the download.
        Dim tempZipPath As String = Path.Combine(Path.GetTempPath(), "JaegerTool.zip")

        ' UI vorbereiten
        SetControlsEnabled(False)

        ' Every failure below, whether HTTP status, path escape, I/O, a missing exe or
        ' Process.Start, lands in the single catch, which is the only place the controls are
        ' enabled again.
        Try
            UpdateStatus("Erstelle Zielordner...", 5)
            ' Creates any missing parents too and does nothing if the folder already exists.
            Directory.CreateDirectory(targetFolder)

            ' 10% bis 70% Fortschritt für den Download
            UpdateStatus("Lade Dateien herunter...", 10)
            ' Runs on the UI context, so its progress updates after each Await touch controls on
            ' the UI thread.
            Await DownloadZipWithProgressAsync(zipUrl, tempZipPath)

            ' Entpacken (75%)
            UpdateStatus("Entpacke Dateien...", 75)
            ' Extraction runs on a pool thread, so nothing in this lambda may touch controls;
            ' status stays at 75 until it returns.
            Await Task.Run(Sub()
                               ' Einträge einzeln entpacken, vorhandene Dateien überschreiben, nur innerhalb des Zielordners
                               Dim baseFullPath As String = Path.GetFullPath(targetFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                               ' The trailing separator keeps a sibling such as C:\A\Bx from
                               ' passing the prefix test for C:\A\B\.
                               Using archive As ZipArchive = ZipFile.OpenRead(tempZipPath)
                                   For Each entry As ZipArchiveEntry In archive.Entries
                                       ' Example: with base C:\A\B\, the entry ../x.txt resolves
                                       ' to C:\A\x.txt, fails the prefix check and aborts the
                                       ' install. Entries extracted before it stay on disk.
                                       Dim fullPath As String = Path.GetFullPath(Path.Combine(baseFullPath, entry.FullName))
                                       If Not fullPath.StartsWith(baseFullPath, StringComparison.OrdinalIgnoreCase) Then
                                           Throw New IOException($"Der Archiveintrag '{entry.FullName}' liegt außerhalb des Zielordners.")
                                       End If
                                       ' Folder-only entries and files in nested folders both get
                                       ' their folder created here first.
                                       Directory.CreateDirectory(Path.GetDirectoryName(fullPath))
                                       ' An entry with an empty Name is a directory entry, ending
                                       ' in a slash, so it has nothing to write. Existing files
                                       ' are overwritten.
                                       If Not String.IsNullOrEmpty(entry.Name) Then entry.ExtractToFile(fullPath, True)
                                   Next
                               End Using
                           End Sub)

            ' Temp-Datei löschen (85%)
            UpdateStatus("Räume temporäre Dateien auf...", 85)
            ' The archive is removed before launch, because on success the app exits and the catch
            ' never runs.
            If File.Exists(tempZipPath) Then File.Delete(tempZipPath)

            ' Pfad zur ausführbaren Datei ermitteln
            Dim exePath As String = Path.Combine(targetFolder, exeFileName)

            ' Verknüpfung erstellen, falls gewünscht (92%)
            If ChkCreateShortcut.Checked AndAlso File.Exists(exePath) Then
                ' Shortcut failures are swallowed inside CreateDesktopShortcut, so they never
                ' abort the install.
                UpdateStatus("Erstelle Desktop-Verknüpfung...", 92)
                CreateDesktopShortcut(exePath, shortcutName)
            End If

            ' Anwendung starten (100%)
            UpdateStatus("Starte Anwendung...", 100)
            ' Checked again because the shortcut step is skipped silently when the file is
            ' missing, but launching needs it.
            If File.Exists(exePath) Then
                Dim psi As New ProcessStartInfo(exePath)
                psi.WorkingDirectory = targetFolder
                ' Shell execute launches the exe as a separate process, and the working directory
                ' makes relative paths in the app resolve inside the install folder.
                psi.UseShellExecute = True
                Process.Start(psi)

                ' Installierfenster schließen
                Application.Exit()
            Else
                ' Thrown so the missing exe takes the same error path as other failures: message,
                ' status reset, controls enabled.
                Throw New FileNotFoundException($"Die Startdatei '{exeFileName}' wurde im entpackten Archiv nicht gefunden.")
            End If

        Catch ex As Exception
            ' Fehler melden, Temp-Datei löschen und die Steuerelemente wieder freigeben
            If File.Exists(tempZipPath) Then File.Delete(tempZipPath)
            ' On error the temp archive has been removed; files already extracted into the target
            ' folder remain.
            MessageBox.Show($"Fehler bei der Installation: {ex.Message}", "Installationsfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            UpdateStatus("Installation abgebrochen.", 0)
            ' Re-enabled only here; on success the app exits instead.
            SetControlsEnabled(True)
        End Try

    End Sub


    ' Herunterladen der Zip-Datei
    Private Async Function DownloadZipWithProgressAsync(url As String, destinationPath As String) As Task
        ' A new HttpClient per call, disposed when the download ends.
        Using client As New HttpClient()
            ' ResponseHeadersRead returns once the headers arrive, so the body streams through the
            ' loop and progress can be shown instead of buffering it all first.
            Using response As HttpResponseMessage = Await client.GetAsync(url, HttpCompletionOption.ResponseHeadersRead)
                ' Any non-success status throws here, before the destination file is created.
                response.EnsureSuccessStatusCode()
                ' Null when the server sends no Content-Length; progress then stays at 10 until
                ' extraction sets 75.
                Dim totalBytes As Long? = response.Content.Headers.ContentLength
                Using contentStream As Stream = Await response.Content.ReadAsStreamAsync()
                    ' The last argument opens the file for asynchronous I/O, matching the awaited
                    ' writes.
                    Using fileStream As New FileStream(destinationPath, FileMode.Create, FileAccess.Write, FileShare.None, 8192, True)
                        Dim buffer(8191) As Byte
                        Dim totalRead As Long = 0
                        Dim bytesRead As Integer
                        Do
                            bytesRead = Await contentStream.ReadAsync(buffer, 0, buffer.Length)
                            ' A zero-byte read is the end of the body.
                            If bytesRead = 0 Then Exit Do
                            Await fileStream.WriteAsync(buffer, 0, bytesRead)
                            totalRead += bytesRead

                            ' Progress 10% bis 70%
                            If totalBytes.HasValue AndAlso totalBytes.Value > 0 Then
                                ' Example: 5 MB read of 10 MB gives pct 0.5, the bar shows 10 +
                                ' 0.5 * 60 = 40, and the text reports 50%.
                                Dim pct As Double = totalRead / totalBytes.Value
                                Dim uiPercent As Integer = CInt(10 + (pct * 60))

                                Dim readMB As Double = totalRead / 1024 / 1024
                                Dim totalMB As Double = totalBytes.Value / 1024 / 1024

                                UpdateStatus($"Download: {readMB:F1} MB von {totalMB:F1} MB ({CInt(pct * 100)}%)", uiPercent)
                            End If
                        Loop
                    End Using
                End Using
            End Using
        End Using
    End Function

    ' Erstellung Desktop Verknüpfung über WScript.Shell
    Private Sub CreateDesktopShortcut(targetExePath As String, linkName As String)
        ' Any failure, including CreateObject when the ProgId is unknown, only goes to debug
        ' output, so the install continues without a shortcut.
        Try
            Dim desktopDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim lnkPath As String = Path.Combine(desktopDir, linkName & ".lnk")

            ' Late-bound COM; the member calls below resolve at run time.
            Dim WshShell As Object = CreateObject("WScript.Shell")
            With WshShell.CreateShortcut(lnkPath)
                .TargetPath = targetExePath
                .WorkingDirectory = Path.GetDirectoryName(targetExePath)
                .Description = $"Starte {linkName}"
                .Save()
            End With
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine($"Verknüpfung konnte nicht erstellt werden: {ex.Message}")
        End Try
    End Sub

    ' Helfer Methoden für die UI
    Private Sub UpdateStatus(text As String, progressValue As Integer)
        LblStatus.Text = text
        ' Clamps values into 0 to 100 before they are set on the progress bar.
        ProgressBar1.Value = Math.Min(100, Math.Max(0, progressValue))
    End Sub

    ''' <summary>
    ''' Covers every control that starts an install or changes the target, so a running install
    ''' cannot be restarted or redirected.
    ''' </summary>
    Private Sub SetControlsEnabled(enabled As Boolean)
        BtnInstall.Enabled = enabled
        BtnBrowse.Enabled = enabled
        BtnQuickDesktop.Enabled = enabled
        BtnQuickDocuments.Enabled = enabled
        BtnQuickDownloads.Enabled = enabled
        LblTargetPath.Enabled = enabled
        ChkCreateShortcut.Enabled = enabled
    End Sub

    ' Dynamisches Verkürzen von langen Pfaden innerhalb des Labels
    Private Function CompactPathForLabel(lbl As Label, longPath As String) As String
        ' Empty or null input returns an empty string without calling into shlwapi.
        If String.IsNullOrEmpty(longPath) Then Return String.Empty

        Dim p As New StringBuilder(longPath)
        Using g As Graphics = lbl.CreateGraphics()
            Dim hdc As IntPtr = g.GetHdc()
            ' The label width in pixels is the limit; the buffer already holds the full path, and
            ' the shortened result is never longer.
            PathCompactPath(hdc, p, lbl.Width)
            ' Must be paired with GetHdc before the Graphics is disposed, because the Graphics
            ' cannot be used while the device context is held.
            g.ReleaseHdc(hdc)
        End Using

        Return p.ToString()
    End Function

    Private Sub SetPathToLabel(lbl As Label, pathText As String)
        ' A fixed width gives compaction a stable target, and turning off the label's own ellipsis
        ' keeps it from truncating the already shortened text a second time.
        lbl.AutoSize = False
        lbl.AutoEllipsis = False
        lbl.Text = CompactPathForLabel(lbl, pathText)
    End Sub
End Class
