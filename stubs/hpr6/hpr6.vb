' Stand-in for HPR's valuation program hpr6.exe, which cannot be had here. It values no one: it adds
' the arguments it was called with as a line to hpr6.log beside itself and exits with 0.
Imports System
Imports System.IO

Module hpr6
    Function Main(args As String()) As Integer
        ' started as "dir\hpr6.exe" under Mono, its base directory is the one above: its own path is read with "\" as "/"
        File.AppendAllText(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c)), "hpr6.log"), String.Join(" ", args) & Environment.NewLine)
        Return 0
    End Function
End Module
