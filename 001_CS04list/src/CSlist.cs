using System;

namespace CS04list
{
	public class CSlist : MarshalByRefObject
	{
		public int getID()
		{
			// Static counter: numbering spans all CSlist instances, starting at 1.
			ListComment.count++;
			ListComment.AddComment("Object : getID() returns " + ListComment.count);
			return ListComment.count;
		}

		public void send(string message) => ListComment.AddComment(message);
	}
}
