' Stand-in for DigiDVR.exe, the program that DigiDVRLauncher starts. The real program cannot be
' had here: this one only records how it was started, by printing its arguments and appending
' them, one line each, to DigiDVR.log beside itself, and then ends.
Module DigiDVR

    Sub Main(args As String())
        Dim line As String = String.Join(Environment.NewLine, args)
        Console.WriteLine("DigiDVR started with: " & line)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DigiDVR.log"), line & Environment.NewLine)
    End Sub

End Module
