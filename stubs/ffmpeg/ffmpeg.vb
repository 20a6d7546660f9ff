' Stand-in for ffmpeg.exe, the Windows build of ffmpeg that aEncoder starts by its bare name. It
' hands its arguments on unchanged to Debian's ffmpeg, which does the real conversion, and ends
' with its exit code. ffmpeg writes straight to this program's own output and error streams, so
' aEncoder reads its Duration and progress lines as before.
Module ffmpeg
    Function Main(ByVal args() As String) As Integer
        ' Mono splits a command line as a shell does inside double quotes: there \ and " are
        ' escaped with \.
        Dim partes() As String = Array.ConvertAll(args, Function(a) """" + a.Replace("\", "\\").Replace("""", "\""") + """")
        Dim info As New ProcessStartInfo("ffmpeg", String.Join(" ", partes))
        info.UseShellExecute = False
        Dim proceso As Process = Process.Start(info)
        proceso.WaitForExit()
        Return proceso.ExitCode
    End Function
End Module
