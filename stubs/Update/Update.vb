' Stand-in for the outside updater, Update.exe, that the main window starts from the program
' folder with the file-list address, the program's file name and the settings backup's name. It
' downloads and installs nothing: it records the arguments it was given on standard output and in
' Update.log beside itself, and ends.
Imports System.IO

Module Update

    Sub Main(ByVal args As String())
        Dim text As String = String.Join(Environment.NewLine, args) & Environment.NewLine
        Console.Write(text)
        ' The program starts it as "<folder>\Update.exe"; the backslash is made this system's separator.
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        File.WriteAllText(Path.Combine(folder, "Update.log"), text)
    End Sub
End Module
