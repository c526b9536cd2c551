/*
 * Runs both calculator programs to check their printed sum, then hosts the list server window,
 * calls it over TCP, and checks its entries and double-click clearing.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading.Tasks;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Windows.Forms;
using CS04list;
using Xunit;

public class CSTests
{
	[Theory]
	[InlineData("CS01calc")]
	[InlineData("CalculatorCli")]
	public void CalculatorPrintsSum(string program)
	{
		var output = new StringWriter();
		Console.SetOut(output);
		// Runs the named assembly's entry point with no arguments, writing into the redirected
		// console.
		Assembly.Load(program).EntryPoint.Invoke(null, new object[] { new string[0] });
		Assert.Equal(string.Format("{0}+{1}={2}", 1.23, 2.34, 3.57) + Environment.NewLine, output.ToString());
	}

	[Fact]
	public void ServerWindowListsRemoteCallsAndClearsOnDoubleClick()
	{
		// With no list box set, this text must not reach the window's list asserted below.
		ListComment.SetListBox(null);
		ListComment.AddComment("dropped");
		Control.CheckForIllegalCrossThreadCalls = true;
		new CS04srv.CS04srvForm().Show();
		ChannelServices.RegisterChannel(new TcpClientChannel("test", null), false);
		var list = (CSlist)Activator.GetObject(typeof(CSlist), "tcp://localhost:2004/TheCSlist");
		// Remote calls run off the UI thread, so the loop below pumps messages to let updates
		// reach the form without deadlock.
		var ids = Task.Run(() => { var result = new[] { list.getID(), list.getID() }; list.send("hello"); return result; });
		while (!ids.IsCompleted) Application.DoEvents();
		Assert.Equal(new[] { 1, 2 }, ids.Result);
		ListBox box = ListComment.theListBox;
		Assert.Equal(new[] { "Object : getID() returns 1", "Object : getID() returns 2", "hello" }, box.Items.Cast<string>());
		// Reflection raises the protected double-click handler without real mouse input.
		typeof(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(box, new object[] { EventArgs.Empty });
		Assert.Empty(box.Items);
	}
}
