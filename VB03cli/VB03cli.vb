' Gets a proxy to a calculator object served over TCP on the local machine, has it add two
' doubles, and prints the sum.
Imports System
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp
Imports CS02calc

Module VB03cli
    Sub Main()
            ChannelServices.RegisterChannel(New TcpClientChannel())
        Dim o As Object
            ' Returns a proxy without contacting the server, so a missing server only shows up as
            ' an exception at the Add call.
            o = Activator.GetObject(GetType(CS02calc.Calc), "tcp://127.0.0.1:2003/TheCalc03")
        Dim d1 As Double = 1.23
        Dim d2 As Double = 2.34
            ' The cast exposes Add on the proxy, and the addition runs in the server process.
            Console.WriteLine("{0}+{1}={2}", d1, d2, DirectCast(o, CS02calc.Calc).Add(d1,d2))
    End Sub
End Module
