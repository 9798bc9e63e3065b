/*
 * Checks, through Box.Answer, that clicking each of Form1's buttons opens eight modal boxes in
 * turn. Each box must have the expected kind (add-on or not), caption, icon and button captions.
 * For the add-on rows the test also checks the text of the first box and the last box.
 */
using System.Linq;
using System.Windows.Forms;
using NonMsgNet;
using NonMsgNet.Tests;
using Xunit;

namespace CsNetAp.Tests
{
	public class Form1Tests
	{
		[Theory]
		[InlineData("Button1", true, null, "OK")]
		[InlineData("Button2", true, "Information", "OK")]
		[InlineData("Button3", true, "Question", "OK|キャンセル")]
		[InlineData("Button4", true, "Warning", "はい|いいえ|キャンセル")]
		[InlineData("Button5", true, "Error", "はい|いいえ|キャンセル|ヘルプ")]
		[InlineData("Button6", false, null, "Yes|No|Cancel|Help")]
		public void Button_ShowsEightBoxes_WithItsIconAndButtons(string strButton, bool blnAddOn, string strSystemIcon, string strButtons)
		{
			using (Form1 frmMain = new Form1())
			{
				frmMain.Show();
				// Each box is answered with its leftmost caption, because Box.Answer orders the
				// buttons by Left.
				var lstBoxes = Box.Answer(((Button)frmMain.Controls[strButton]).PerformClick, b => b.Buttons[0]);
				
				Assert.Equal(8, lstBoxes.Count);
				foreach (Box box in lstBoxes)
				{
					Assert.Equal(blnAddOn, box.AddOn);
					Assert.Equal("タイトル", box.Caption);
					// Box.Png(null) is null, so the rows with no icon expect the box to have no
					// PictureBox.
					Assert.Equal(Box.Png(strSystemIcon), box.Icon);
					Assert.Equal(strButtons, string.Join("|", box.Buttons));
				}
				if (blnAddOn)
				{
					// Lines the box wraps are joined again: the counts are of the texts that Form1 gives.
					string[] aryFirst = lstBoxes[0].Text.Split(new[] { '\n' }, 2);
					Assert.Equal("1234567890", aryFirst[0]);
					Assert.Equal(200, aryFirst[1].Replace("\n", "").Length);
					string[] aryLast = lstBoxes[7].Text.Split(new[] { '\n' }, 2);
					Assert.Equal(10, aryLast[0].Length);
					Assert.Equal(90, aryLast[1].Replace("\n", "").Length);
				}
				Assert.True(MsgBoxClass.Enable);
			}
		}
	}
}
