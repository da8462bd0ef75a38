' Stand-in für das COM-Objekt "WScript.Shell" des Windows Script Host, das es außerhalb von Windows nicht gibt.
' CreateObject("WScript.Shell") findet diese Klasse über ihre ProgId; sie wird nur außerhalb von Windows mitgebaut.
' Save() schreibt die Verknüpfung als einfache Textdatei mit ihren Werten, nicht im .lnk-Format.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell

    Public Function CreateShortcut(pathLink As String) As WshShortcut
        Return New WshShortcut(pathLink)
    End Function

End Class

Public Class WshShortcut

    Private ReadOnly fullName As String
    Public Property TargetPath As String
    Public Property WorkingDirectory As String
    Public Property Description As String

    Public Sub New(pathLink As String)
        fullName = pathLink
    End Sub

    Public Sub Save()
        File.WriteAllLines(fullName, {"TargetPath=" & TargetPath, "WorkingDirectory=" & WorkingDirectory, "Description=" & Description})
    End Sub

End Class
