using System;
using System.Collections.Generic;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

namespace NonMsgNet
{
	/// <summary>
	/// The add-on large box (大きいMsgBox): as wide as its widest line, up to most of the working area,
	/// and as tall as its text needs.
	/// </summary>
	internal class LargeMsgBox : System.Windows.Forms.Form
	{
		private const int intGap = 12;
		private static readonly Size sizButton = new Size(75, 23);
		
		// Captions indexed by DialogResult; None (0) is the Help button, which leaves the box open.
		private static readonly string[] aryCaptions = { "ヘルプ", "OK", "キャンセル", "中止", "再試行", "無視", "はい", "いいえ" };
		
		public LargeMsgBox(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton, bool displayHelpButton)
		{
			this.Text = caption;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			
			int intLeft = intGap;
			Icon icoBox = BoxIcon(icon);
			if (icoBox != null)
			{
				PictureBox picIcon = new PictureBox();
				picIcon.Image = icoBox.ToBitmap();
				picIcon.Bounds = new Rectangle(intGap, intGap, icoBox.Width, icoBox.Height);
				this.Controls.Add(picIcon);
				intLeft += icoBox.Width + intGap;
			}
			
			Label lblText = new Label();
			lblText.UseMnemonic = false;
			lblText.UseCompatibleTextRendering = false;
			lblText.Location = new Point(intLeft, intGap);
			lblText.Text = Wrap(text, this.Font, Screen.PrimaryScreen.WorkingArea.Width * 9 / 10 - intLeft - intGap);
			// A little spare room, so that the label never wraps a measured line once more.
			lblText.Size = TextRenderer.MeasureText(lblText.Text, this.Font) + new Size(4, 2);
			this.Controls.Add(lblText);
			
			List<Button> lstButtons = new List<Button>();
			foreach (DialogResult result in Results(buttons, displayHelpButton))
			{
				Button btnAnswer = new Button();
				btnAnswer.Text = aryCaptions[(int)result];
				btnAnswer.DialogResult = result;
				btnAnswer.Size = sizButton;
				lstButtons.Add(btnAnswer);
				if (result == DialogResult.Cancel || (buttons == MessageBoxButtons.OK && result == DialogResult.OK))
				{
					this.CancelButton = btnAnswer;
				}
			}
			int intButtonsWidth = lstButtons.Count * (sizButton.Width + 6) - 6;
			int intTop = Math.Max(lblText.Bottom, intGap + (icoBox == null ? 0 : icoBox.Height)) + intGap;
			this.ClientSize = new Size(Math.Max(lblText.Right + intGap, intButtonsWidth + intGap * 2), intTop + sizButton.Height + intGap);
			for (int i = 0; i < lstButtons.Count; i++)
			{
				lstButtons[i].Location = new Point((this.ClientSize.Width - intButtonsWidth) / 2 + i * (sizButton.Width + 6), intTop);
				this.Controls.Add(lstButtons[i]);
			}
			
			// Button1 to Button3 are 0, 0x100 and 0x200.
			Button btnDefault = lstButtons[Math.Min((int)defaultButton >> 8, lstButtons.Count - 1)];
			this.AcceptButton = btnDefault;
			this.ActiveControl = btnDefault;
		}
		
		private static Icon BoxIcon(MessageBoxIcon icon)
		{
			switch (icon)
			{
				case MessageBoxIcon.Hand:
					return SystemIcons.Hand;
				case MessageBoxIcon.Question:
					return SystemIcons.Question;
				case MessageBoxIcon.Exclamation:
					return SystemIcons.Exclamation;
				case MessageBoxIcon.Asterisk:
					return SystemIcons.Asterisk;
				default:
					return null;
			}
		}
		
		private static List<DialogResult> Results(MessageBoxButtons buttons, bool displayHelpButton)
		{
			List<DialogResult> lstResults = new List<DialogResult>();
			switch (buttons)
			{
				case MessageBoxButtons.OKCancel:
					lstResults.AddRange(new[] { DialogResult.OK, DialogResult.Cancel });
					break;
				case MessageBoxButtons.AbortRetryIgnore:
					lstResults.AddRange(new[] { DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore });
					break;
				case MessageBoxButtons.YesNoCancel:
					lstResults.AddRange(new[] { DialogResult.Yes, DialogResult.No, DialogResult.Cancel });
					break;
				case MessageBoxButtons.YesNo:
					lstResults.AddRange(new[] { DialogResult.Yes, DialogResult.No });
					break;
				case MessageBoxButtons.RetryCancel:
					lstResults.AddRange(new[] { DialogResult.Retry, DialogResult.Cancel });
					break;
				default:
					lstResults.Add(DialogResult.OK);
					break;
			}
			if (displayHelpButton)
			{
				lstResults.Add(DialogResult.None);
			}
			return lstResults;
		}
		
		/// <summary>
		/// Breaks each line (\n or \r\n) that is wider than intMaxWidth before the character that would
		/// pass it, so that text with no spaces wraps too. The result's lines are joined with \n.
		/// </summary>
		private static string Wrap(string strText, Font fntText, int intMaxWidth)
		{
			StringBuilder sbWrapped = new StringBuilder();
			foreach (string strLine in strText.Replace("\r\n", "\n").Split('\n'))
			{
				int intStart = 0;
				for (int i = intStart + 2; i <= strLine.Length; i++)
				{
					if (TextRenderer.MeasureText(strLine.Substring(intStart, i - intStart), fntText).Width > intMaxWidth)
					{
						sbWrapped.Append(strLine, intStart, i - 1 - intStart).Append('\n');
						intStart = i - 1;
					}
				}
				sbWrapped.Append(strLine, intStart, strLine.Length - intStart).Append('\n');
			}
			return sbWrapped.ToString(0, sbWrapped.Length - 1);
		}
	}
}
