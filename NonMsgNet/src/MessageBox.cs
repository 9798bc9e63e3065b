namespace NonMsgNet
{
	/// <summary>
	/// Named MessageBox so that a VB file with Imports NonMsgNet reaches NonMsgNet_Init under that name.
	/// </summary>
	public static class MessageBox
	{
		/// <summary>
		/// Turns the add-on box on for the program; returns true once it is on.
		/// </summary>
		public static bool NonMsgNet_Init()
		{
			MsgBoxClass.Enable = true;
			return MsgBoxClass.Enable;
		}
	}
}
