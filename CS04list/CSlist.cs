/*
 * Remotable object that hands out IDs from a shared counter and logs calls to the list box.
 */
using System;

namespace CS04list
{
	public class CSlist : MarshalByRefObject
	{
		public int getID()
		{
			// Atomic increment keeps concurrent callers' IDs distinct; the first call returns 1.
			int id = System.Threading.Interlocked.Increment(ref ListComment.count);
			ListComment.AddComment("Object : getID() returns " + id);
			return id;
		}

		public void send(string message) => ListComment.AddComment(message);
	}
}
