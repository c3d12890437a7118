' Stand-in for the maker's remote client (RemoteCMS\RemoteCMSClient.exe), which is not here: it
' only prints the "key=value;..." arguments frmConnect starts it with, and appends them to
' RemoteCMSClient.log beside it, one line an argument.
Public Module Program
    Public Sub Main(ByVal args() As String)
        Dim line As String = String.Join(" ", args)
        Console.WriteLine("RemoteCMSClient stand-in started with {0} argument(s):", args.Length)
        For Each field As String In line.Split(";"c)
            Console.WriteLine("  " & field)
        Next
        ' The program starts it by a path with backslashes, so its folder is taken from that path.
        Dim exe As String = Reflection.Assembly.GetExecutingAssembly().Location.Replace("\"c, "/"c)
        IO.File.AppendAllLines(IO.Path.Combine(IO.Path.GetDirectoryName(exe), "RemoteCMSClient.log"), args)
    End Sub
End Module
