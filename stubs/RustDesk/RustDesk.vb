' Stand-in for the remote desktop program RustDesk.exe, which is not rebuilt here. It connects to nothing:
' it prints the arguments it was given and appends them as one line to RustDesk.log in its working directory.
Module RustDesk
    Sub Main(args() As String)
        Dim sLine As String = String.Join(" ", args)
        Console.WriteLine(sLine)
        System.IO.File.AppendAllText("RustDesk.log", sLine & Environment.NewLine)
    End Sub
End Module
