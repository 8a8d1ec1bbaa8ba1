' Stand-in for the program's updater, which the stand-in web server hands out as Update.exe: it
' only reports that it was started, on the console and in Update.log in the folder it is started
' from (the program's).
Module Program
    Sub Main()
        Dim report = "Update.exe started " & DateTime.Now.ToString("s")
        Console.WriteLine(report)
        IO.File.AppendAllText("Update.log", report & Environment.NewLine)
    End Sub
End Module
