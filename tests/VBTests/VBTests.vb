Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports Xunit

Public Class VBTests
    <Fact>
    Public Sub ClientPrintsSumFromServer()
        Dim server = Process.Start(New ProcessStartInfo("mono", "VB03srv.exe") With {
            .RedirectStandardInput = True, .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        ' Waits up to about 10 seconds (100 tries, 100 ms apart) until the server's port accepts a
        ' connection, then continues either way.
        For i = 1 To 100
            Try
                Call New TcpClient("localhost", 2003).Close()
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Dim output As New StringWriter()
        Console.SetOut(output)
        ' Runs the client in-process so its output lands in the captured writer.
        Assembly.Load("VB03cli").EntryPoint.Invoke(Nothing, Nothing)
        ' Sends the line the server's ReadLine awaits, so it can exit.
        server.StandardInput.WriteLine()
        Assert.Equal(String.Format("{0}+{1}={2}", 1.23, 2.34, 3.57) & Environment.NewLine, output.ToString())
    End Sub
End Class
