using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace NonMsgNet.Tests
{
	/// <summary>
	/// What a test read off one open modal box, and the box itself while it is open.
	/// </summary>
	public class Box
	{
		public Form Form;
		public bool AddOn;
		public string Caption;
		public string Text;
		public byte[] Icon;
		public string[] Buttons;
		public string Focused;
		public string Escape;
		
		/// <summary>
		/// Runs show while a timer answers each modal box that opens: it reads the box, then clicks
		/// the button captioned answer(box). Returns the boxes in the order they were answered.
		/// </summary>
		public static List<Box> Answer(Action show, Func<Box, string> answer)
		{
			List<Box> lstBoxes = new List<Box>();
			using (Timer tmrAnswer = new Timer())
			{
				tmrAnswer.Interval = 100;
				tmrAnswer.Tick += delegate
				{
					Form frmOpen = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal && f.Visible && f.DialogResult == DialogResult.None);
					if (frmOpen == null)
					{
						return;
					}
					Box box = new Box();
					box.Form = frmOpen;
					box.AddOn = frmOpen.GetType().Assembly == typeof(MsgBoxClass).Assembly;
					box.Caption = frmOpen.Text;
					Label lblText = frmOpen.Controls.OfType<Label>().FirstOrDefault();
					box.Text = lblText == null ? null : lblText.Text;
					PictureBox picIcon = frmOpen.Controls.OfType<PictureBox>().FirstOrDefault();
					box.Icon = picIcon == null ? null : Png(picIcon.Image);
					List<Button> lstButtons = frmOpen.Controls.OfType<Button>().OrderBy(b => b.Left).ToList();
					box.Buttons = lstButtons.Select(b => b.Text).ToArray();
					box.Focused = frmOpen.ActiveControl == null ? null : frmOpen.ActiveControl.Text;
					box.Escape = frmOpen.CancelButton == null ? null : ((Button)frmOpen.CancelButton).Text;
					lstBoxes.Add(box);
					string strAnswer = answer(box);
					Button btnAnswer = lstButtons.FirstOrDefault(b => b.Text == strAnswer);
					// A box without that button is closed, so that the test fails instead of waiting.
					if (btnAnswer == null)
					{
						frmOpen.Close();
					}
					else
					{
						btnAnswer.PerformClick();
					}
				};
				tmrAnswer.Start();
				show();
			}
			return lstBoxes;
		}
		
		/// <summary>
		/// The named SystemIcons icon as PNG bytes; null for none.
		/// </summary>
		public static byte[] Png(string strSystemIcon)
		{
			return strSystemIcon == null ? null : Png(((Icon)typeof(SystemIcons).GetProperty(strSystemIcon).GetValue(null)).ToBitmap());
		}
		
		/// <summary>
		/// The image as PNG bytes, to compare two images; null for none.
		/// </summary>
		public static byte[] Png(Image img)
		{
			if (img == null)
			{
				return null;
			}
			using (MemoryStream stmPng = new MemoryStream())
			{
				img.Save(stmPng, ImageFormat.Png);
				return stmPng.ToArray();
			}
		}
	}
}
