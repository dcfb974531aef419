Imports System.IO

Module 二重起動防止

    ' 同じプログラムのプロセスがほかにも動いていれば True。mono の上では、ほかのプロセスの名前は
    ' mono-sgen になるので、コマンドラインの実行ファイル名でも比べる。
    Public Function PrevInstance() As Boolean
        Dim name As String = Process.GetCurrentProcess.ProcessName
        Return Process.GetProcesses().Count(Function(p) p.ProcessName = name OrElse HostedName(p) = name) > 1
    End Function

    Private Function HostedName(p As Process) As String
        Dim cmdline As String = "/proc/" & p.Id & "/cmdline"
        If Not File.Exists(cmdline) Then Return Nothing
        Return File.ReadAllText(cmdline).Split(ChrW(0)).Where(Function(a) a.EndsWith(".exe")).Select(Function(a) Path.GetFileNameWithoutExtension(a)).FirstOrDefault()
    End Function

End Module
