/*
 * Tests MsgBoxClass.Show through Box.Answer, which reads and answers each modal box from a timer.
 * Enable is a shared static that keeps its value between tests, so each test sets it first. The
 * tests cover Init turning the add-on box on, what that box shows and returns, the standard box
 * when Enable is off, and the wrapping of a long line.
 */
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace NonMsgNet.Tests
{
	public class MsgBoxClassTests
	{
		/// <summary>
		/// Passes options as 0, meaning no flags, and a fixed caption that the tests compare
		/// against.
		/// </summary>
		private static DialogResult Show(string strText, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton, bool blnHelp)
		{
			return MsgBoxClass.Show(strText, "タイトル", buttons, icon, defaultButton, 0, blnHelp);
		}
		
		[Fact]
		public void Init_TurnsTheAddOnBoxOn()
		{
			// Cleared first, so that the assertion shows Init turning the add-on box on rather
			// than a value left by an earlier test.
			MsgBoxClass.Enable = false;
			
			Assert.True(MessageBox.NonMsgNet_Init());
			var lstBoxes = Box.Answer(() => Show("本文", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, false), b => "OK");
			
			Assert.True(Assert.Single(lstBoxes).AddOn);
		}
		
		[Theory]
		[InlineData(MessageBoxButtons.OK, MessageBoxIcon.None, null, MessageBoxDefaultButton.Button1, false, "OK", "OK", "OK", DialogResult.OK)]
		[InlineData(MessageBoxButtons.OKCancel, MessageBoxIcon.Question, "Question", MessageBoxDefaultButton.Button2, false, "OK|キャンセル", "キャンセル", "OK", DialogResult.OK)]
		[InlineData(MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Warning, "Exclamation", MessageBoxDefaultButton.Button3, false, "中止|再試行|無視", null, "再試行", DialogResult.Retry)]
		[InlineData(MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error, "Hand", MessageBoxDefaultButton.Button1, true, "はい|いいえ|キャンセル|ヘルプ", "キャンセル", "いいえ", DialogResult.No)]
		[InlineData(MessageBoxButtons.YesNo, MessageBoxIcon.Information, "Asterisk", MessageBoxDefaultButton.Button2, false, "はい|いいえ", null, "はい", DialogResult.Yes)]
		[InlineData(MessageBoxButtons.RetryCancel, MessageBoxIcon.Stop, "Hand", MessageBoxDefaultButton.Button1, true, "再試行|キャンセル|ヘルプ", "キャンセル", "キャンセル", DialogResult.Cancel)]
		public void AddOnBox_ShowsWhatItIsGiven_AndReturnsTheClickedButton(MessageBoxButtons buttons, MessageBoxIcon icon, string strSystemIcon, MessageBoxDefaultButton defaultButton, bool blnHelp, string strButtons, string strEscape, string strClick, DialogResult expected)
		{
			MessageBox.NonMsgNet_Init();
			DialogResult result = DialogResult.None;
			int intAnswers = 0;
			
			// Help is clicked first where it stands, and must leave the box open.
			var lstBoxes = Box.Answer(() => result = Show("1行目\r\n2行目\n3行目", buttons, icon, defaultButton, blnHelp), b => blnHelp && intAnswers++ == 0 ? "ヘルプ" : strClick);
			
			// With Help, the first answer clicks ヘルプ, whose DialogResult None leaves the box open,
			// so the same box is read twice. For example, YesNoCancel with Help gives 2 entries.
			Assert.Equal(blnHelp ? 2 : 1, lstBoxes.Count);
			Box box = lstBoxes.Last();
			Assert.Same(lstBoxes[0].Form, box.Form);
			Assert.True(box.AddOn);
			Assert.Equal("タイトル", box.Caption);
			// Both \r\n and \n come out as \n, because Wrap splits on either and joins its lines
			// with \n.
			Assert.Equal("1行目\n2行目\n3行目", box.Text);
			Assert.Equal(Box.Png(strSystemIcon), box.Icon);
			Assert.Equal(strButtons, string.Join("|", box.Buttons));
			// Button1 to Button3 are 0, 0x100 and 0x200, so shifting by 8 gives index 0 to 2. For
			// example, Button2 with OKCancel gives キャンセル.
			Assert.Equal(box.Buttons[(int)defaultButton >> 8], lstBoxes[0].Focused);
			// Escape is set only by a Cancel button or by a lone OK, so the AbortRetryIgnore and
			// YesNo rows expect null.
			Assert.Equal(strEscape, box.Escape);
			Assert.Equal(expected, result);
		}
		
		[Fact]
		public void Disabled_ShowGivesTheStandardBox_AndReturnsItsResult()
		{
			MsgBoxClass.Enable = false;
			DialogResult result = DialogResult.None;
			
			var lstBoxes = Box.Answer(() => result = Show("本文", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, false), b => "No");
			
			Assert.False(Assert.Single(lstBoxes).AddOn);
			Assert.Equal(DialogResult.No, result);
		}
		
		[Fact]
		public void LongLine_Wraps_WithinTheWorkingArea_AndShowsAllOfTheText()
		{
			MessageBox.NonMsgNet_Init();
			// 1000 digits with no spaces, so Wrap has to break inside the run of characters.
			string strLong = string.Concat(Enumerable.Repeat("1234567890", 100));
			bool blnInside = false;
			
			var lstBoxes = Box.Answer(() => Show("先頭\n" + strLong, MessageBoxButtons.OK, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, false), b =>
			{
				Label lblText = b.Form.Controls.OfType<Label>().Single();
				// Checks that the form fits the working area and that the label is at least as
				// large as its measured text.
				blnInside = Screen.PrimaryScreen.WorkingArea.Contains(b.Form.Bounds) && b.Form.ClientRectangle.Contains(lblText.Bounds)
					&& lblText.Width >= TextRenderer.MeasureText(lblText.Text, lblText.Font).Width && lblText.Height >= TextRenderer.MeasureText(lblText.Text, lblText.Font).Height;
				return "OK";
			});
			
			string strShown = Assert.Single(lstBoxes).Text;
			Assert.True(strShown.Split('\n').Length > 2);
			Assert.Equal("先頭" + strLong, strShown.Replace("\n", ""));
			Assert.True(blnInside);
		}
	}
}
