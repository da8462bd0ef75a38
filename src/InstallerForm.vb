Imports System.IO
Imports System.Net.Http
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Text

Public Class InstallerForm

    ' Konstanten für das Download-Archiv und die Anwendung
    ' INSTALLER_ZIP_URL ersetzt, wenn gesetzt, die URL des Archivs
    Private ReadOnly zipUrl As String = If(Environment.GetEnvironmentVariable("INSTALLER_ZIP_URL"), "https://downloads.example/jaegertool/jaegerTool.zip")
    ''' <summary>
    ''' The installer looks for this file directly in the target folder (targetPath plus this name),
    ''' so the archive must hold it at its root, not in a subfolder; otherwise installation ends in
    ''' a FileNotFoundException.
    ''' </summary>
    Private ReadOnly exeFileName As String = "jaegerTool®.exe"
    ''' <summary>
    ''' Used both as the desktop link file name, with ".lnk" appended, and inside the link's
    ''' description text.
    ''' </summary>
    Private ReadOnly shortcutName As String = "jaegerTool®"
    ''' <summary>
    ''' Holds the full, unshortened install path. The text box only shows a compacted version for
    ''' display, so the install step reads this field rather than TxtTargetPath.Text, and every path
    ''' button sets both together.
    ''' </summary>
    Public txbfullpath As String

    ''' <summary>
    ''' Shortens the StringBuilder contents in place so they fit into dx pixels on the given device
    ''' context. The builder must already be at least as long as the path, because the call only
    ''' shortens text.
    ''' </summary>
    Private Declare Auto Function PathCompactPath Lib "shlwapi.dll" (
        hDC As IntPtr, ByVal pszPath As StringBuilder, ByVal dx As Integer) As Boolean

#Region "Formular-Eigenschaften"

    Private Sub InstallerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Dokumente-Pfad zum Zielordner hinzufügen
        Dim targetPathFull As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "jaegerTool")
        ' The default target is a fixed subfolder under Documents; the text box gets the display
        ' version and txbfullpath keeps the real path.
        SetPathToTextBox(TxtTargetPath, targetPathFull)
        txbfullpath = targetPathFull ' Variable auch setzen

        Panel5.Select()
    End Sub

#End Region

#Region "Funktionen für GoUI"

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click

        Panel5.Select()

        ' Erstelle und konfiguriere den Ordnerdialog
        Using folderDialog As New FolderBrowserDialog()
            If folderDialog.ShowDialog() = DialogResult.OK Then
                ' The fixed subfolder is always appended, so picking C:\Tools yields
                ' C:\Tools\jaegerTool; files never land directly in the chosen folder.
                txbfullpath = Path.Combine(folderDialog.SelectedPath, "jaegerTool")
                SetPathToTextBox(TxtTargetPath, txbfullpath)
            End If
        End Using
    End Sub

    Private Sub BtnQuickDesktop_Click(sender As Object, e As EventArgs) Handles BtnQuickDesktop.Click
        Panel5.Select()
        txbfullpath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "jaegerTool")
        SetPathToTextBox(TxtTargetPath, txbfullpath)
    End Sub

    Private Sub BtnQuickDocuments_Click(sender As Object, e As EventArgs) Handles BtnQuickDocuments.Click
        Panel5.Select()
        txbfullpath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "jaegerTool")
        SetPathToTextBox(TxtTargetPath, txbfullpath)
    End Sub

    Private Sub BtnQuickDownloads_Click(sender As Object, e As EventArgs) Handles BtnQuickDownloads.Click
        Panel5.Select()
        ' Environment.SpecialFolder has no Downloads entry, so the path is built as
        ' UserProfile\Downloads, e.g. C:\Users\x\Downloads\jaegerTool.
        txbfullpath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads", "jaegerTool")
        SetPathToTextBox(TxtTargetPath, txbfullpath)
    End Sub

    Private Sub CreateDesktopShortcut(targetExePath As String, linkName As String)
        ' Any failure here is swallowed and only written to the debug output, so the installation
        ' carries on without a shortcut.
        Try
            ' Ermitteln des Desktop-Pfades des Benutzers
            Dim desktopFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim shortcutPath As String = Path.Combine(desktopFolderPath, linkName & ".lnk")

            ' Verwenden des WScript.Shell-COM-Objekts
            Dim wsh = CreateObject("WScript.Shell")
            Dim shortcut = wsh.CreateShortcut(shortcutPath)

            ' Die Eigenschaften der Verknüpfung festlegen
            shortcut.TargetPath = targetExePath ' Pfad zum Ziel (deine Anwendung)
            ' With the working directory set to the exe's folder, the application resolves
            ' relative file paths against the install folder when started from the link.
            shortcut.WorkingDirectory = Path.GetDirectoryName(targetExePath) ' Arbeitsverzeichnis setzen
            shortcut.Description = $"Starte {linkName}" ' Beschreibung der Verknüpfung

            ' Speichern der Verknüpfung
            shortcut.Save()
        Catch ex As Exception
            ' Fehlerbehandlung: Meldung im Debug-Ausgabefenster
            Debug.WriteLine($"Verknüpfung konnte nicht erstellt werden: {ex.Message}")
        End Try
    End Sub

#End Region

#Region "Help Funktionen"

    ''' <summary>
    ''' Can be called from any thread. Invoke runs it synchronously on the UI thread, so the caller
    ''' waits until the label and bar are updated.
    ''' </summary>
    Private Sub UpdateStatus(text As String, progressValue As Integer)
        If Me.InvokeRequired Then
            Me.Invoke(Sub() UpdateStatus(text, progressValue))
        Else
            LblStatus.Text = text
            ' Clamps the value to the 0–100 range the callers use, e.g. 105 becomes 100 and -3
            ' becomes 0.
            pgrStatus.Value = Math.Min(100, Math.Max(0, progressValue)) ' Begrenzt den Wert zwischen 0 und 100
        End If
    End Sub

    ''' <summary>
    ''' Disabled while installing so the path cannot change and the install cannot be started twice.
    ''' Only the failure path turns the controls back on, because success exits the application.
    ''' </summary>
    Private Sub SetControlsEnabled(enabled As Boolean)
        BtnInstall.Enabled = enabled
        BtnBrowse.Enabled = enabled
        BtnQuickDesktop.Enabled = enabled
        BtnQuickDocuments.Enabled = enabled
        BtnQuickDownloads.Enabled = enabled
        TxtTargetPath.Enabled = enabled
        ChkCreateShortcut.Enabled = enabled
        chkDeleteInstaller.Enabled = enabled
    End Sub

#Region "PathCompactPath"
    ''' <summary>
    ''' nimmt einen Pfad, überprüft, ob er zu lang ist.
    ''' Wenn er das ist, kürzt er den Pfad zu "Laufwerk:\...\<Ordneranfang>...\<Ordnerende>".
    ''' Falls der Pfad nach dieser Kürzung immer noch zu lang ist wird "Laufwerk:\...\<Dateiname>" zurückgegeben.
    ''' Falls das immer noch zu lang ist, liefert die Methode nur den Dateinamen, der eventuell gekürzt werden muss.
    ''' </summary>
    Private Function CompactPathForLabel(lbl As Label, longPath As String) As String
        If String.IsNullOrEmpty(longPath) Then Return String.Empty

        ' The builder starts with the full path, so its capacity already covers the text that
        ' PathCompactPath shortens in place.
        Dim builder As New StringBuilder(longPath)
        Using g As Graphics = lbl.CreateGraphics()
            ' The device context taken from g has to be released before g is disposed at the end
            ' of the Using block.
            Dim hdc As IntPtr = g.GetHdc()
            PathCompactPath(hdc, builder, lbl.Width)
            g.ReleaseHdc(hdc)
        End Using
        Return builder.ToString()
    End Function

    ''' <summary>
    ''' nimmt einen Pfad, überprüft, ob er zu lang ist.
    ''' Wenn er das ist, kürzt er den Pfad zu "Laufwerk:\...\<Dateiname>".
    ''' Falls der Pfad nach dieser Kürzung immer noch zu lang ist, liefert
    ''' die Methode nur den Dateinamen.
    ''' </summary>
    Private Sub SetPathToTextBox(tbx As TextBox, pathText As String)
        tbx.AutoSize = False
        ' Only the display text is shortened; the full path for installing lives in txbfullpath.
        tbx.Text = CompactPathForTextBox(tbx, pathText)
    End Sub

    Private Function CompactPathForTextBox(tbx As TextBox, fullPath As String) As String
        If String.IsNullOrEmpty(fullPath) Then Return String.Empty

        ' Leaves 12 pixels for border and margins, e.g. a box 300 pixels wide allows 288. A box of
        ' 12 pixels or less falls back to 100.
        Dim maxLen As Integer = tbx.Width - 12
        If maxLen <= 0 Then maxLen = 100

        If TextRenderer.MeasureText(fullPath, tbx.Font).Width <= maxLen Then Return fullPath

        ' Erstelle einen vereinfachten Pfad, der nur wichtige Teile des Pfads enthält
        Dim root As String = Path.GetPathRoot(fullPath)
        Dim fileName As String = Path.GetFileName(fullPath)
        ' Example: D:\Data\Projects\jaegerTool becomes "D:\" & "...\" & "jaegerTool" =
        ' "D:\...\jaegerTool". Because every stored path ends in the fixed folder, fileName is
        ' that folder name.
        Dim simplifiedPath As String = root & "...\" & fileName
        If TextRenderer.MeasureText(simplifiedPath, tbx.Font).Width <= maxLen Then Return simplifiedPath

        ' The last segment is returned as it is, without being measured again.
        Return fileName
    End Function
#End Region

    Private Sub ShowWindowsToast(title As String, message As String)
        If Me.InvokeRequired Then
            Me.Invoke(Sub() ShowWindowsToast(title, message))
        Else
            ' A temporary tray icon is created only to carry the balloon. It is removed after five
            ' seconds or when the application exits.
            Dim trayIcon As New NotifyIcon()
            trayIcon.Icon = Me.Icon ' Verwendet das Anwendungsicon
            trayIcon.Visible = True
            trayIcon.ShowBalloonTip(3000, title, message, ToolTipIcon.Info)
            AddHandler Application.ApplicationExit, Sub() trayIcon.Dispose()

            ' Verzögerung nutzen, um NotifyIcon nach einer bestimmten Zeit zu schließen
            Task.Delay(5000).ContinueWith(Sub()
                                              trayIcon.Visible = False
                                              trayIcon.Dispose()
                                          End Sub)
        End If
    End Sub

#End Region

#Region "Installationsprozess"

    ''' <summary>
    ''' Der zentrale Ablauf der Installation.
    ''' </summary>
    Private Async Sub BtnInstall_Click(sender As Object, e As EventArgs) Handles BtnInstall.Click

        Panel5.Select()

        ' Reads the full path from the field, not the compacted text shown in the box.
        Dim targetPath As String = txbfullpath
        ' The archive always goes to the same name in the temp folder; FileMode.Create in the
        ' download overwrites a leftover from an earlier run.
        Dim zipFilePath As String = Path.Combine(Path.GetTempPath(), "jaegerTool.zip")
        SetControlsEnabled(False)

        ' This is an Async Sub that nobody awaits, so every step stays inside this Try. The Catch
        ' reports the error and restores the controls.
        Try
            ' Schritt 1: Vorbereitung
            UpdateStatus("Erstelle Zielordner...", 5)
            ' Does nothing if the folder already exists. Files already there are kept, unless the
            ' archive overwrites them during extraction.
            Directory.CreateDirectory(targetPath)

            ' Schritt 2: Download
            UpdateStatus("Lade Dateien herunter...", 10)
            ' Download progress fills 10 to 70 percent; extraction is then shown as 75.
            Await DownloadZipWithProgressAsync(zipUrl, zipFilePath)

            ' Schritt 3: Entpacken im Hintergrundthread
            UpdateStatus("Entpacke Dateien...", 75)
            ' Extraction runs on a pool thread so the window stays responsive; this block does not
            ' touch any controls.
            Await Task.Run(Sub()
                               Dim baseFullPath As String = Path.GetFullPath(targetPath)
                               ' The trailing separator makes the prefix check exact. Without it,
                               ' base C:\App would also match C:\AppX\file.
                               If Not baseFullPath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                                   baseFullPath &= Path.DirectorySeparatorChar
                               End If

                               Using archive As ZipArchive = ZipFile.OpenRead(zipFilePath)
                                   For Each entry As ZipArchiveEntry In archive.Entries
                                       ' GetFullPath resolves ".." segments. With base C:\App\,
                                       ' the entry "..\x.dll" becomes C:\x.dll, fails the
                                       ' StartsWith check and aborts the whole install. Files
                                       ' extracted before it stay on disk.
                                       Dim fullPath As String = Path.GetFullPath(Path.Combine(baseFullPath, entry.FullName))

                                       ' Einträge müssen innerhalb des Zielordners liegen
                                       If Not fullPath.StartsWith(baseFullPath, StringComparison.OrdinalIgnoreCase) Then
                                           Throw New IOException($"Der Archiveintrag '{entry.FullName}' liegt außerhalb des Zielordners.")
                                       End If

                                       ' Überprüfen, ob der Zielordner existiert
                                       Dim directoryPath As String = Path.GetDirectoryName(fullPath)
                                       ' For a folder entry such as "bin/", fullPath ends in a
                                       ' separator and GetDirectoryName returns C:\App\bin itself,
                                       ' so empty folders are created too.
                                       If Not Directory.Exists(directoryPath) Then
                                           Directory.CreateDirectory(directoryPath)
                                       End If

                                       ' Folder entries have an empty Name and cannot be extracted
                                       ' as files.
                                       If Not String.IsNullOrEmpty(entry.Name) Then
                                           entry.ExtractToFile(fullPath, True)
                                       End If
                                   Next
                               End Using
                           End Sub)

            ' Schritt 4: Aufräumen
            UpdateStatus("Räume temporäre Dateien auf...", 85)
            If File.Exists(zipFilePath) Then File.Delete(zipFilePath)

            ' Schritt 5: Verknüpfung erstellen
            Dim exePath As String = Path.Combine(targetPath, exeFileName)
            ' The shortcut is only created when the exe exists; if it is missing, the check below
            ' throws.
            If ChkCreateShortcut.Checked AndAlso File.Exists(exePath) Then
                UpdateStatus("Erstelle Desktop-Verknüpfung...", 92)
                CreateDesktopShortcut(exePath, shortcutName)
            End If

            ' Schritt 6: Start
            UpdateStatus("Starte Anwendung...", 100)
            If File.Exists(exePath) Then
                ShowWindowsToast("jaegerTool® Installation", "Die Anwendung wurde erfolgreich installiert!")

                Dim psi As New ProcessStartInfo(exePath)
                psi.WorkingDirectory = targetPath ' Arbeitsverzeichnis auf das Ziel setzen
                ' The exe is started through the shell, and the working directory is set
                ' explicitly.
                psi.UseShellExecute = True
                ' The installer does not wait for the started application; it exits right away.
                Process.Start(psi)

                ' Installationsprozess beenden oder selbstlöschen
                If chkDeleteInstaller.Checked Then
                    ' Installationsdatei selbstständig löschen
                    InstallerHelper.SelfDeleteAndExit()
                Else
                    Application.Exit()
                End If
            Else
                ' Leads into the Catch: the error is shown and the controls are enabled again.
                ' Extracted files are left in place.
                Throw New FileNotFoundException($"Die Startdatei '{exeFileName}' wurde im entpackten Archiv nicht gefunden.")
            End If

        Catch ex As Exception
            ' Allgemeine Fehlerbehandlung, auch die Temp-Datei löschen
            If File.Exists(zipFilePath) Then File.Delete(zipFilePath)
            MessageBox.Show($"Fehler bei der Installation: {ex.Message}", "Installationsfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            UpdateStatus("Installation abgebrochen.", 0)
            ' Only the failure path gets here, so the user can pick another folder and retry.
            SetControlsEnabled(True)
        End Try
    End Sub

    ''' <summary>
    ''' Asynchroner Download-Manager mit Fortschrittsberichterstattung.
    ''' </summary>
    Private Async Function DownloadZipWithProgressAsync(url As String, destinationPath As String) As Task
        Using client As New HttpClient()
            ' ResponseHeadersRead returns once the headers arrive, so the body is streamed below
            ' and progress follows the real transfer.
            Using response As HttpResponseMessage = Await client.GetAsync(url, HttpCompletionOption.ResponseHeadersRead)
                ' A non-success status throws HttpRequestException, which BtnInstall_Click
                ' catches.
                response.EnsureSuccessStatusCode()
                ' This is Nothing when the server sends no length. In that case no progress is
                ' reported while downloading, and the bar stays at 10.
                Dim totalBytes As Long? = response.Content.Headers.ContentLength

                Using contentStream As Stream = Await response.Content.ReadAsStreamAsync()
                    Using fileStream As New FileStream(destinationPath, FileMode.Create, FileAccess.Write, FileShare.None, 8192, True)
                        Dim buffer(8191) As Byte
                        Dim bytesRead As Integer
                        Dim totalBytesRead As Long = 0
                        Dim progressPercentage As Double

                        Do
                            bytesRead = Await contentStream.ReadAsync(buffer, 0, buffer.Length)
                            ' A read of 0 bytes marks the end of the stream.
                            If bytesRead = 0 Then Exit Do

                            Await fileStream.WriteAsync(buffer, 0, bytesRead)
                            totalBytesRead += bytesRead

                            ' The check skips both a missing length and a length of 0, which would
                            ' divide by zero.
                            If totalBytes.HasValue AndAlso totalBytes.Value > 0 Then
                                progressPercentage = totalBytesRead / totalBytes.Value
                                ' Skaliere den Fortschritt von 10% bis 70%
                                Dim currentProgress As Integer = CInt(10 + (progressPercentage * 60))
                                Dim downloadedMB As Double = totalBytesRead / 1024 / 1024
                                Dim totalMB As Double = totalBytes.Value / 1024 / 1024
                                ' The message is formatted with the current culture, e.g.
                                ' "Download: 30.0 MB von 60.0 MB (50%)", or with comma decimals.
                                ' Without ConfigureAwait(False), the loop resumes on the UI thread
                                ' here.
                                UpdateStatus($"Download: {downloadedMB:F1} MB von {totalMB:F1} MB ({CInt(progressPercentage * 100)}%)", currentProgress)
                            End If
                        Loop
                    End Using
                End Using
            End Using
        End Using
    End Function

#End Region

End Class
