using System.Windows.Forms;

namespace NonMsgNet
{
	public static class MsgBoxClass
	{
		/// <summary>
		/// True: Show gives the add-on large box. False, until NonMsgNet_Init: the standard box.
		/// </summary>
		public static bool Enable = false;
		
		public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton, MessageBoxOptions options, bool displayHelpButton)
		{
			if (!Enable)
			{
				return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon, defaultButton, options, displayHelpButton);
			}
			// The add-on box takes no MessageBoxOptions flags.
			using (LargeMsgBox frmBox = new LargeMsgBox(text, caption, buttons, icon, defaultButton, displayHelpButton))
			{
				return frmBox.ShowDialog();
			}
		}
	}
}
