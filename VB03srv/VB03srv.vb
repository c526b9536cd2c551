Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp
Imports CS02calc

Module VB03srv
    Sub Main()
        Dim chnl As New TcpServerChannel(2003)
        ChannelServices.RegisterChannel(chnl)
        ' SingleCall builds a fresh Calc for every incoming call, so nothing persists between
        ' calls.
        RemotingConfiguration.RegisterWellKnownServiceType( _
          GetType(Calc), _
          "TheCalc03", _
          WellKnownObjectMode.SingleCall)
        ' Blocks so port 2003 keeps listening until a line of input arrives.
        Console.ReadLine()
    End Sub
End Module
