Imports System.IO.Compression
Imports System.Reflection
Imports RenvaRel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' All tests share one download server through the class fixture, and parallel runs are turned off
''' because the tests drive real windows and share the temp archive name.
''' </summary>
Public Class InstallerFormTests
    Implements IClassFixture(Of DownloadHost)

    Private ReadOnly host As DownloadHost

    Public Sub New(host As DownloadHost)
        Me.host = host
    End Sub

    ''' <summary>
    ''' The expected folder name is lowercase here; the assertions compare it exactly with the paths
    ''' the form builds.
    ''' </summary>
    Private Shared Function InAppFolder(folder As Environment.SpecialFolder) As String
        Return Path.Combine(Environment.GetFolderPath(folder), "jaegerTool")
    End Function

    <Fact>
    Public Sub StartOpensInstallerFormWithDocumentsFolder()
        OnUiThread(Sub()
                       Dim app As New Global.RenvaRel.My.MyApplication()
                       Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                       ' Invoking the non-public form-creation hook gives the same main form the
                       ' application would start with, without running the application.
                       GetType(Global.RenvaRel.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
                       Using form As InstallerForm = GetType(Global.RenvaRel.My.MyApplication).GetProperty("MainForm", flags).GetValue(app)
                           form.Show()
                           ' Personal is the same folder as MyDocuments, so this checks the
                           ' default chosen on load.
                           Assert.Equal(InAppFolder(Environment.SpecialFolder.Personal), form.txbfullpath)
                           Assert.Equal(form.txbfullpath, form.TxtTargetPath.Text)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub QuickPicksSetTheirFolderAndCompactLongPaths()
        OnUiThread(Sub()
                       Using form As New InstallerForm()
                           form.Show()
                           Dim downloads As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads", "jaegerTool")
                           ' Each button must set both the full-path field and the label; at the
                           ' designer width the full path fits and is shown unchanged.
                           For Each pick In {(form.BtnQuickDesktop, InAppFolder(Environment.SpecialFolder.Desktop)),
                                             (form.BtnQuickDocuments, InAppFolder(Environment.SpecialFolder.Personal)),
                                             (form.BtnQuickDownloads, downloads)}
                               pick.Item1.PerformClick()
                               Assert.Equal(pick.Item2, form.txbfullpath)
                               Assert.Equal(pick.Item2, form.TxtTargetPath.Text)
                           Next

                           ' Zu lang: Wurzel + "...\" + Name, und wenn auch das zu lang ist, nur der Name
                           Dim shortened As String = Path.GetPathRoot(downloads) & "...\jaegerTool"
                           ' 12 extra pixels leave room for root plus ellipsis plus name but not
                           ' for any middle segment, so compaction drops all of them.
                           form.TxtTargetPath.Width = TextRenderer.MeasureText(shortened, form.TxtTargetPath.Font).Width + 12
                           form.BtnQuickDownloads.PerformClick()
                           Assert.Equal(shortened, form.TxtTargetPath.Text)
                           ' 13 pixels fits not even that, so only the last segment remains.
                           form.TxtTargetPath.Width = 13
                           form.BtnQuickDownloads.PerformClick()
                           Assert.Equal("jaegerTool", form.TxtTargetPath.Text)
                           ' The field keeps the full path whatever the label shows, since the
                           ' install reads it.
                           Assert.Equal(downloads, form.txbfullpath)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub BrowseTakesTheChosenFolderAndCancelKeepsThePath()
        OnUiThread(Sub()
                       Using form As New InstallerForm()
                           form.Show()
                           form.BtnQuickDesktop.PerformClick()

                           ' Im Baum unter "Desktop" auf "Personal" klicken, dann auf OK
                           Dim user = UseWindow("Browse For Folder", "mousemove --window {0} 100 87 click 1 sleep 0.5 mousemove --window {0} 175 296 click 1")
                           form.BtnBrowse.PerformClick()
                           ' Nothing means the dialog never appeared or could not be operated.
                           Assert.NotNull(user.Result)
                           Assert.Equal(InAppFolder(Environment.SpecialFolder.Personal), form.txbfullpath)
                           Assert.Equal(form.txbfullpath, form.TxtTargetPath.Text)

                           form.BtnQuickDesktop.PerformClick()
                           ' Escape cancels, so the path stays at the Desktop pick set just
                           ' before.
                           user = UseWindow("Browse For Folder", "key --window {0} Escape")
                           form.BtnBrowse.PerformClick()
                           Assert.NotNull(user.Result)
                           Assert.Equal(InAppFolder(Environment.SpecialFolder.Desktop), form.txbfullpath)
                       End Using
                   End Sub)
    End Sub

    ''' <summary>
    ''' Three failures: no archive on the server, an entry escaping the target, and an archive
    ''' without the exe. Each must end in the same reset state.
    ''' </summary>
    <Theory>
    <InlineData("")>
    <InlineData("jaegerTool®.exe|../draussen.txt")>
    <InlineData("daten/liesmich.txt")>
    Public Sub FailedInstallShowsErrorAndEnablesControlsAgain(entries As String)
        ' "" : der Server antwortet 404; sonst die Einträge des Archivs (außerhalb des Ziels, ohne exeFileName)
        Dim archive As String = Guid.NewGuid().ToString("N") & ".zip"
        If entries <> "" Then
            Using zip As ZipArchive = ZipFile.Open(Path.Combine(host.Folder, archive), ZipArchiveMode.Create)
                For Each entry In entries.Split("|"c)
                    zip.CreateEntry(entry)
                Next
            End Using
        End If
        ' Each run uses its own archive name, so cases cannot pick up one another's files.
        Environment.SetEnvironmentVariable("INSTALLER_ZIP_URL", host.ZipUrl.Replace("jaegerTool.zip", archive))
        Dim target As String = Path.Combine(NewTempFolder(), "jaegerTool")

        OnUiThread(Sub()
                       Using form As New InstallerForm()
                           form.Show()
                           form.txbfullpath = target
                           ' Confirms the error box with Return; without this the modal box would
                           ' block the UI thread and the test would hang.
                           Dim user = UseWindow("Installationsfehler", "key --window {0} Return")
                           form.BtnInstall.PerformClick()
                           ' The install is async, so the message loop must keep running for its
                           ' awaits to continue; the button comes back enabled only in the error
                           ' path.
                           PumpUntil(Function() form.BtnInstall.Enabled)
                           Assert.NotNull(user.Result)
                           Assert.Equal("Installation abgebrochen.", form.LblStatus.Text)
                           Assert.Equal(0, form.pgrStatus.Value)
                           Assert.True(form.BtnInstall.Enabled AndAlso form.BtnBrowse.Enabled AndAlso form.BtnQuickDesktop.Enabled AndAlso form.TxtTargetPath.Enabled AndAlso form.chkDeleteInstaller.Enabled)
                       End Using
                   End Sub)
        ' In the escape case the exe entry is extracted first, then the next entry fails the
        ' prefix check, so nothing may appear in the target's parent.
        Assert.False(File.Exists(Path.Combine(Path.GetDirectoryName(target), "draussen.txt")))
        ' The failure path must remove the temp archive.
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "jaegerTool.zip")))
    End Sub

    ' Das gebaute Programm läuft als eigener Prozess aus einer Kopie, da es sich selbst löschen und beenden kann.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub InstallUnpacksStartsTheAppAndExits(boxesChecked As Boolean)
        ' HOME and TMPDIR are redirected under this folder, so Mono resolves Documents, Desktop
        ' and the temp path inside it.
        Dim home As String = NewTempFolder()
        Dim temp As String = Directory.CreateDirectory(Path.Combine(home, "tmp")).FullName
        Directory.CreateDirectory(Path.Combine(home, "Desktop"))
        Dim built As String = AppDomain.CurrentDomain.BaseDirectory
        Dim installer As String = Path.Combine(NewTempFolder(), "RenvaRel.exe")
        ' The exe with its companion files and the System libraries are copied, so the copy runs
        ' on its own and can delete itself without touching the build output.
        For Each library In Directory.GetFiles(built, "RenvaRel.exe*").Concat(Directory.GetFiles(built, "System.*.dll"))
            File.Copy(library, Path.Combine(Path.GetDirectoryName(installer), Path.GetFileName(library)))
        Next

        Dim start As New ProcessStartInfo("mono", $"""{installer}""") With {.UseShellExecute = False}
        start.EnvironmentVariables("HOME") = home
        start.EnvironmentVariables("TMPDIR") = temp
        start.EnvironmentVariables("INSTALLER_ZIP_URL") = host.ZipUrl
        Using program As Process = Process.Start(start)
            ' When false, the two checkboxes are clicked to clear them: shortcut and deleting the
            ' installer.
            If Not boxesChecked Then
                ClickWindow("^Desktop-Verkn", 8)
                ClickWindow("^Das Installationsprogramm", 8)
            End If
            ' Starts the install by clicking the control found under this name; the 60-second wait
            ' covers a slow first window.
            ClickWindow("^ToolStrip5$", 60)
            ' The process must end by itself after launching the app, with exit code 0.
            Assert.True(program.WaitForExit(60000))
            Assert.Equal(0, program.ExitCode)
        End Using

        ' With HOME redirected, the default Documents-based target lies directly under home.
        Dim target As String = Path.Combine(home, "jaegerTool")
        Dim shortcut As String = Path.Combine(home, "Desktop", "jaegerTool®.lnk")
        Assert.True(File.Exists(Path.Combine(target, "jaegerTool®.exe")) AndAlso File.Exists(Path.Combine(target, "daten", "liesmich.txt")))
        Assert.False(File.Exists(Path.Combine(temp, "jaegerTool.zip")))
        ' The launched app runs as a separate process after the installer has gone, so the test
        ' waits up to 30 s for its marker file.
        SpinWait.SpinUntil(Function() File.Exists(Path.Combine(target, "gestartet.txt")), 30000)
        ' The marker holds the app's working directory, proving the launch set it to the install
        ' folder.
        Assert.Equal(target, File.ReadAllText(Path.Combine(target, "gestartet.txt")))
        If boxesChecked Then
            ' The shortcut file here is plain text lines, so its target is checked as a TargetPath
            ' line.
            Assert.Contains("TargetPath=" & Path.Combine(target, "jaegerTool®.exe"), File.ReadAllLines(shortcut))
            ' With the delete box checked the installer copy must have removed itself; unchecked,
            ' it stays.
            Assert.False(File.Exists(installer))
        Else
            Assert.False(File.Exists(shortcut))
            Assert.True(File.Exists(installer))
        End If
    End Sub

End Class
