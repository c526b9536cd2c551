/*
 * Connects to a remote list object over TCP and sends it each command-line argument, printing
 * them.
 */
using System;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using CS04list;

namespace CS04cli
{
	class Program
	{
		static void Main(string[] args)
		{
			ChannelServices.RegisterChannel(new TcpClientChannel(), false);
			CSlist o = (CSlist)Activator.GetObject(typeof(CSlist), "tcp://localhost:2004/TheCSlist");
			foreach (string message in args)
			{
				// Requested before the send, once per argument.
				int id = o.getID();
				o.send(message);
				Console.WriteLine("{0} {1}", id, message);
			}
		}
	}
}
