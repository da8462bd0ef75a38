' Stand-in für die installierte Anwendung: hinterlässt beim Start eine Marke in ihrem Arbeitsordner.
Module Program

    Sub Main()
        System.IO.File.WriteAllText("gestartet.txt", Environment.CurrentDirectory)
    End Sub

End Module
