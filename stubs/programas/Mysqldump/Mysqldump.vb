' Stand-in for mysqldump.exe, the MySQL client program that ClassFunciones.Respaldos starts from the
' exe's folder: it hands on to Debian's /usr/bin/mysqldump with the same arguments. A Windows path
' among them (C:\Dropbox\...) becomes the path Mono gives it under MONO_IOMAP (backslashes as
' slashes, relative to the working directory), and the folder of the file named by -r is made there,
' since Directory.CreateDirectory in the program does not map the path.
Module Mysqldump

    Function Main(args() As String) As Integer
        For i As Integer = 0 To args.Length - 1
            args(i) = args(i).Replace("\", "/")
        Next
        Dim r As Integer = Array.IndexOf(args, "-r")
        If r >= 0 AndAlso r + 1 < args.Length Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(args(r + 1))))
        Dim p As Process = Process.Start(New ProcessStartInfo("/usr/bin/mysqldump", String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False})
        p.WaitForExit()
        Return p.ExitCode
    End Function

End Module
