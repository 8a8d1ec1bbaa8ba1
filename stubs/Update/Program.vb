' Stand-in for the program's updater, which the stand-in web server hands out as Update.exe: it
' only reports that it was started, on the console and in Update.log beside itself.
Module Program
    Sub Main()
        Dim report = "Update.exe started " & DateTime.Now.ToString("s")
        Console.WriteLine(report)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Update.log"), report & Environment.NewLine)
    End Sub
End Module
