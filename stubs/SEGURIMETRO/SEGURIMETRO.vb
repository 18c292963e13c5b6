' Stand-in for the SECURE program, which the launcher embeds as resexe's DirectX_EN10 and
' DirectX_ES10 and starts as SEGURIMETRO.EXE in its work folder. The real program is not rebuilt
' here: this one prints the five lines of SPATH.TXT from its own folder and the FILE* names it
' finds there, then stays running until that folder is removed.
Imports System.IO
Imports System.Threading

Module SEGURIMETRO

    Sub Main()
        ' The launcher starts it by a Windows path (folder\SEGURIMETRO.EXE).
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        For Each line As String In File.ReadAllLines(Path.Combine(folder, "SPATH.TXT"))
            Console.WriteLine(line)
        Next
        For Each name As String In Directory.GetFiles(folder, "FILE*")
            Console.WriteLine(Path.GetFileName(name))
        Next
        While Directory.Exists(folder)
            Thread.Sleep(500)
        End While
    End Sub

End Module
