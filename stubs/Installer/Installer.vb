' Stand-in for the .NET Framework 4.7.2 installer: it only says that it was started, and from where.
Module Installer
    Sub Main()
        Console.WriteLine("Stand-in installer started from " & Reflection.Assembly.GetExecutingAssembly().Location)
    End Sub
End Module
