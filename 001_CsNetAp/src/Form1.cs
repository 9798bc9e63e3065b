/*
 * Builds a form with six buttons that share one click handler, which shows a fixed series of eight
 * message boxes through NonMsgNet.MsgBoxClass.Show. The handler chooses the button set, the icon
 * and the large flag from the button that raised the event. It then passes those same settings to
 * every call, so only the prompt text changes between boxes. Each prompt has a short first line
 * and a long second line, built from half-width or full-width digits, letters, katakana, hiragana
 * or a generated run of kanji.
 */
using System;
using System.Windows.Forms;
using NonMsgNet;
using Microsoft.VisualBasic;
using System.Drawing;
namespace CsNetAp
{
	public class Form1 : System.Windows.Forms.Form
	{
		
		/// <summary>
		/// Field initializers run before the constructor body, so NonMsgNet_Init is called before
		/// InitializeComponent builds the controls.
		/// </summary>
		private bool blnNonMsgNet = NonMsgNet.MessageBox.NonMsgNet_Init();
		
		public Form1()
		{
			InitializeComponent();
		}
		
		
		/// <summary>
		/// InitializeComponent never assigns components, so it stays null and the null check skips
		/// disposing it.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		//Windows フォーム デザイナによって必要です。 
		private System.ComponentModel.IContainer components = null;
		#region Windows フォーム デザイナで生成されたコード 
		//メモ: 以下のプロシージャは、さらに Windows フォーム デザイナにより必要とされるので 
		//変更に Windows フォーム デザイナを使って下さい。 
		//コード エディタの中では、変更をしないで下さい。 
		internal System.Windows.Forms.Button Button6;
		internal System.Windows.Forms.Button Button5;
		internal System.Windows.Forms.Button Button4;
		internal System.Windows.Forms.Button Button3;
		internal System.Windows.Forms.Button Button2;
		internal System.Windows.Forms.Button Button1;
		[System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
		{
			this.Button6 = new System.Windows.Forms.Button();
			this.Button5 = new System.Windows.Forms.Button();
			this.Button4 = new System.Windows.Forms.Button();
			this.Button3 = new System.Windows.Forms.Button();
			this.Button2 = new System.Windows.Forms.Button();
			this.Button1 = new System.Windows.Forms.Button();
			this.SuspendLayout();
			//
			//Button6
			//
			this.Button6.Location = new System.Drawing.Point(12, 208);
			this.Button6.Name = "Button6";
			this.Button6.Size = new System.Drawing.Size(268, 30);
			this.Button6.TabIndex = 17;
			this.Button6.Text = "標準のMsgBox（アイコン有り、ボタン４個、８件）";
			this.Button6.UseVisualStyleBackColor = true;
			this.Button6.Click += new System.EventHandler(this.Button_Click);
			//
			//Button5
			//
			this.Button5.Location = new System.Drawing.Point(12, 172);
			this.Button5.Name = "Button5";
			this.Button5.Size = new System.Drawing.Size(268, 30);
			this.Button5.TabIndex = 16;
			this.Button5.Text = "大きいMsgBox（アイコン有り、ボタン４個、８件）";
			this.Button5.UseVisualStyleBackColor = true;
			this.Button5.Click += new System.EventHandler(this.Button_Click);
			//
			//Button4
			//
			this.Button4.Location = new System.Drawing.Point(12, 136);
			this.Button4.Name = "Button4";
			this.Button4.Size = new System.Drawing.Size(268, 30);
			this.Button4.TabIndex = 15;
			this.Button4.Text = "大きいMsgBox（アイコン有り、ボタン３個、８件）";
			this.Button4.UseVisualStyleBackColor = true;
			this.Button4.Click += new System.EventHandler(this.Button_Click);
			//
			//Button3
			//
			this.Button3.Location = new System.Drawing.Point(12, 100);
			this.Button3.Name = "Button3";
			this.Button3.Size = new System.Drawing.Size(268, 30);
			this.Button3.TabIndex = 14;
			this.Button3.Text = "大きいMsgBox（アイコン有り、ボタン２個、８件）";
			this.Button3.UseVisualStyleBackColor = true;
			this.Button3.Click += new System.EventHandler(this.Button_Click);
			//
			//Button2
			//
			this.Button2.Location = new System.Drawing.Point(12, 64);
			this.Button2.Name = "Button2";
			this.Button2.Size = new System.Drawing.Size(268, 30);
			this.Button2.TabIndex = 13;
			this.Button2.Text = "大きいMsgBox（アイコン有り、ボタン１個、８件）";
			this.Button2.UseVisualStyleBackColor = true;
			this.Button2.Click += new System.EventHandler(this.Button_Click);
			//
			//Button1
			//
			this.Button1.Location = new System.Drawing.Point(12, 28);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(268, 30);
			this.Button1.TabIndex = 12;
			this.Button1.Text = "大きいMsgBox（アイコン無し、ボタン１個、８件）";
			this.Button1.UseVisualStyleBackColor = true;
			this.Button1.Click += new System.EventHandler(this.Button_Click);
			//
			//Form1
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 12f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(292, 266);
			this.Controls.Add(this.Button6);
			this.Controls.Add(this.Button5);
			this.Controls.Add(this.Button4);
			this.Controls.Add(this.Button3);
			this.Controls.Add(this.Button2);
			this.Controls.Add(this.Button1);
			this.Name = "Form1";
			this.Text = "Form1";
			this.ResumeLayout(false);
		}
		#endregion
		
		
		/// <summary>
		/// Every button's Click is wired here, so the sender is matched by reference to pick the
		/// settings.
		/// </summary>
		private void Button_Click(object sender, System.EventArgs e)
		{
			
			MessageBoxButtons buttons = default(MessageBoxButtons);
			MessageBoxIcon icon = MessageBoxIcon.None;
			int i = 0;
			string strPrompt = null;
			string strStartChar = null;
			bool blnLarge = false;
			
			
			// The chain is tested in order, and any sender other than Button1 to Button5 lands in
			// the final else branch.
			if (object.ReferenceEquals(sender, Button1))
			{
				// Icon stays None, so Button1's boxes show no icon.
				buttons = MessageBoxButtons.OK;
			}
			else if (object.ReferenceEquals(sender, Button2))
			{
				buttons = MessageBoxButtons.OK;
				icon = MessageBoxIcon.Information;
			}
			else if (object.ReferenceEquals(sender, Button3))
			{
				buttons = MessageBoxButtons.OKCancel;
				icon = MessageBoxIcon.Question;
			}
			else if (object.ReferenceEquals(sender, Button4))
			{
				buttons = MessageBoxButtons.YesNoCancel;
				icon = MessageBoxIcon.Warning;
			}
			else if (object.ReferenceEquals(sender, Button5))
			{
				buttons = MessageBoxButtons.YesNoCancel;
				icon = MessageBoxIcon.Error;
				blnLarge = true;
			}
			else
			{
				// Only this branch, reached by Button6, sets Enable to false before the eight
				// boxes are shown. The final line of the handler sets it back to true.
				NonMsgNet.MsgBoxClass.Enable = false;
				buttons = MessageBoxButtons.YesNoCancel;
				icon = MessageBoxIcon.Error;
				blnLarge = true;
			}
			
			
			strPrompt = "1234567890\n12345678901234567890123456789012345678901234567890123456789012345678901234567890123456789012345678901234567890123456789012345678901234567890123456789012345678901234567890123456789012345678901234567890";
			MessageBoxDefaultButton defaultButton = MessageBoxDefaultButton.Button1;
			
			
			// Zero sets none of the MessageBoxOptions flags.
			MessageBoxOptions BoxOption = 0;
			
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			strPrompt = "１２３４５６７８９０\n１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０";
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			strPrompt = "ABCDEFGHIJKLMN\nABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZ";
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			strPrompt = "ＡＢＣＤＥＦＧＨＩＪ\nＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ";
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			strPrompt = "ｱｲｳｴｵｶｷｸｹｺｻｼｽ\nｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝ";
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			strPrompt = "アイウエオカキクケコ\nアイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤイユエヨワンアイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤイユエヨワン";
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			strPrompt = "あいうえおかきくけこ\nあいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやいゆえよわんあいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやいゆえよわん";
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			strPrompt = "";
			strStartChar = "亜";
			// Starting from the character code of 亜, the loop adds 100 characters, at codes +0
			// through +99. The codes come from Strings.Asc, and Strings.Chr turns each one back
			// into a character.
			for (i = 0; i <= 99; i++)
			{
				strPrompt = strPrompt + Strings.Chr(Strings.Asc(strStartChar) + i);
				// After the tenth character (i is 9), a line break is added, so the prompt has 10
				// characters on its first line and 90 on its second.
				if (i == 9)
				{
					strPrompt = strPrompt + "\n";
				}
			}
			NonMsgNet.MsgBoxClass.Show(strPrompt, "タイトル", buttons, icon, defaultButton, BoxOption, blnLarge);
			
			NonMsgNet.MsgBoxClass.Enable = true;
		}
	}
}
