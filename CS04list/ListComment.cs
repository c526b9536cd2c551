using System.Windows.Forms;

namespace CS04list
{
	public class ListComment
	{
		public static void SetListBox(ListBox aListBox) => theListBox = aListBox;

		public static void AddComment(string comment)
		{
			// Comments are dropped, not queued, until SetListBox supplies a list box; other threads hand them to its UI thread.
			if (theListBox != null)
				if (theListBox.InvokeRequired) theListBox.Invoke(new System.Action<string>(AddComment), comment);
				else theListBox.Items.Add(comment);
		}

		public static ListBox theListBox = null;
		public static int count = 0;
	}
}
