' Stand-in for HPR's valuation program hpr6.exe, which cannot be had here. It values no one: it adds
' the arguments it was called with as a line to hpr6.log beside itself and exits with 0.
Imports System
Imports System.IO

Module hpr6
    Function Main(args As String()) As Integer
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hpr6.log"), String.Join(" ", args) & Environment.NewLine)
        Return 0
    End Function
End Module
