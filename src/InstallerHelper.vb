Public Module InstallerHelper

    ''' <summary>
    ''' Löscht die laufende Installationsdatei und beendet die Anwendung.
    ''' Unter Windows ist die laufende .exe gesperrt: ein verstecktes cmd.exe wartet kurz und löscht sie nach dem Beenden.
    ''' </summary>
    Public Sub SelfDeleteAndExit()
        Dim installerPath As String = Application.ExecutablePath

        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Dim psi As New ProcessStartInfo("cmd.exe", $"/C timeout /t 2 /nobreak > nul & del /f /q ""{installerPath}""")
            psi.WindowStyle = ProcessWindowStyle.Hidden
            psi.CreateNoWindow = True
            psi.UseShellExecute = False
            Process.Start(psi)
        Else
            File.Delete(installerPath)
        End If

        Application.Exit()
    End Sub

End Module
