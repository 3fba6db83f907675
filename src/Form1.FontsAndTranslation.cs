/*
 * Switches the form's fonts to suit the display language and translates message text through a
 * shared lookup table. キリルフォント and 中文フォント each reassign a fixed list of controls, so a control
 * keeps its current font unless it is listed in the method for the active script. 翻訳 reads
 * Module1.言語 and Module1.対訳表, rewrites the caller's string in place and shows the matched term and
 * result in two text boxes. The remaining handlers run a repeated data/clock pulse loop that stops
 * through the shared Module1.作業中止 flag, and toggle whether the chosen language is saved.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
namespace PICProg4U
{
	public partial class Form1 : System.Windows.Forms.Form
	{

		// キリル文字用のフォント
		private void キリルフォント()
		{

			// The form's Font is an ambient property, so child controls without a font of their
			// own follow this 7 pt setting; the lines below set each listed control directly.
			this.Font = new Font("Microsoft Sans Serif", 7.0F);
			Panel2.Font = new Font("Microsoft Sans Serif", 7.0F);

			// The device name label is the only control this method makes bold and larger (9 pt).
			デバイス名ラベル.Font = new Font("Microsoft Sans Serif", 9.0F, FontStyle.Bold);
			コードメモリサイズラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			データメモリサイズラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			デバイスＩＤラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			リビジョン番号ラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			ユーザーＩＤラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			コンフィグワード１ラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			コンフィグワード２ラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			ＯＳＣＣＡＬラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			ＯＳＣＣＡＬ２ラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			種類を選択.Font = new Font("Microsoft Sans Serif", 7.0F);
			デバイスを選択.Font = new Font("Microsoft Sans Serif", 7.0F);
			ハードウェアの選択.Font = new Font("Microsoft Sans Serif", 7.0F);

			ToolBar1.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabControl1.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage1.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage2.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage3.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage4.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage5.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage6.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage7.Font = new Font("Microsoft Sans Serif", 7.0F);

		    Label1.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label2.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label3.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label4.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label5.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label6.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label7.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label8.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label9.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label10.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label11.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label12.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label13.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label14.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label15.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label16.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label17.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label18.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label19.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label20.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label21.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label22.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label23.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label24.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label25.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label26.Font = new Font("Microsoft Sans Serif", 7.0F);
			Label27.Font = new Font("Microsoft Sans Serif", 7.0F);

			CalibrationBitsLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			FcalLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			PorLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			BorLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			WurLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			LvdLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			WriteConfigWordCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			VerifyConfigWordCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			ConfirmDeviceIdCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			VerifyDataMemoryCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			WriteProgramMemoryCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			VerifyProgramMemoryCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			WriteUserIdCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			VerifyUserIdCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			VerifyDuringWriteCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			VerifyAfterWriteCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			EraseBeforeWriteCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			cm.Font = new Font("Microsoft Sans Serif", 7.0F);
			BorLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			WriteDataMemoryCheck.Font = new Font("Microsoft Sans Serif", 7.0F);
			cn.Font = new Font("Microsoft Sans Serif", 7.0F);
			LvdLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			ck.Font = new Font("Microsoft Sans Serif", 7.0F);
			FcalLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			cl.Font = new Font("Microsoft Sans Serif", 7.0F);
			PorLabel.Font = new Font("Microsoft Sans Serif", 7.0F);
			WurCalibrationBox.Font = new Font("Microsoft Sans Serif", 7.0F);
			WurLabel.Font = new Font("Microsoft Sans Serif", 7.0F);

			チェックサムテキストボックス.Font = new Font("Microsoft Sans Serif", 7.0F);
			チェックサムラベル.Font = new Font("Microsoft Sans Serif", 7.0F);
			チップ消去チェック.Font = new Font("Microsoft Sans Serif", 7.0F);
			ラジオボタンデフォルト.Font = new Font("Microsoft Sans Serif", 7.0F);
			ラジオボタン修正.Font = new Font("Microsoft Sans Serif", 7.0F);
			ラジオボタン消去.Font = new Font("Microsoft Sans Serif", 7.0F);
			ＢＧチェック.Font = new Font("Microsoft Sans Serif", 7.0F);
			データ消去チェック.Font = new Font("Microsoft Sans Serif", 7.0F);
			GroupBox1.Font = new Font("Microsoft Sans Serif", 7.0F);

			TabPage1.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage2.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage3.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage4.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage5.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage6.Font = new Font("Microsoft Sans Serif", 7.0F);
			TabPage7.Font = new Font("Microsoft Sans Serif", 7.0F);

			// The combo boxes and the config memory box switch to Courier New 8.25 pt, a
			// fixed-width face, unlike the surrounding labels.
			ComboBox1.Font = new Font("Courier New", 8.25F);
			ComboBox2.Font = new Font("Courier New", 8.25F);
			ComboBox3.Font = new Font("Courier New", 8.25F);
			ComboBox4.Font = new Font("Courier New", 8.25F);
			ComboBox5.Font = new Font("Courier New", 8.25F);
			ComboBox6.Font = new Font("Courier New", 8.25F);
			ComboBox7.Font = new Font("Courier New", 8.25F);
			ComboBox8.Font = new Font("Courier New", 8.25F);
			ComboBox9.Font = new Font("Courier New", 8.25F);
			ComboBox10.Font = new Font("Courier New", 8.25F);
			ComboBox11.Font = new Font("Courier New", 8.25F);
			ComboBox12.Font = new Font("Courier New", 8.25F);
			ComboBox13.Font = new Font("Courier New", 8.25F);
			ComboBox14.Font = new Font("Courier New", 8.25F);
			ComboBox15.Font = new Font("Courier New", 8.25F);
			ComboBox16.Font = new Font("Courier New", 8.25F);
			ComboBox17.Font = new Font("Courier New", 8.25F);
			ComboBox18.Font = new Font("Courier New", 8.25F);
			ComboBox19.Font = new Font("Courier New", 8.25F);
			ComboBox20.Font = new Font("Courier New", 8.25F);
			ComboBox21.Font = new Font("Courier New", 8.25F);
			ComboBox22.Font = new Font("Courier New", 8.25F);
			ComboBox23.Font = new Font("Courier New", 8.25F);
			ComboBox24.Font = new Font("Courier New", 8.25F);
			ComboBox25.Font = new Font("Courier New", 8.25F);
			コンフィグメモリボックス.Font = new Font("Courier New", 8.25F);
			SettingsHardwareSelect.Font = new Font("Microsoft Sans Serif", 8.25F);
			ComPortSelect.Font = new Font("Microsoft Sans Serif", 8.25F);
			
			再検索.Font = new Font("Microsoft Sans Serif", 8.25F);
			ＣＯＭポート手動選択.Font = new Font("Microsoft Sans Serif", 8.25F);
			詳細情報.Font = new Font("Courier New", 8.25F);
			詳細情報クリアボタン.Font = new Font("Microsoft Sans Serif", 8.25F);
			情報ボックス.Font = new Font("Microsoft Sans Serif", 8.25F);
			
			// チェックサムラベル was set to 7 pt above; this later assignment decides its final size of
			// 8.25 pt.
			チェックサムラベル.Font = new Font("Microsoft Sans Serif", 8.25F);
		}

		/// <summary>
		/// Chinese counterpart of キリルフォント: the same kind of controls set to SimHei, mostly at 8.25
		/// or 9 pt, with the device name label bold at 11 pt. It covers fewer controls than the
		/// Cyrillic method (none of the checkboxes or radio buttons, for instance), so those keep
		/// whatever font they already had, including one set by キリルフォント if that ran earlier.
		/// </summary>
		private void 中文フォント()
		{

			this.Font = new Font("SimHei", 8.25F);
			Panel2.Font = new Font("SimHei", 8.25F);

			デバイス名ラベル.Font = new Font("SimHei", 11F, FontStyle.Bold);
			コードメモリサイズラベル.Font = new Font("SimHei", 9F);
			データメモリサイズラベル.Font = new Font("SimHei", 9F);
			デバイスＩＤラベル.Font = new Font("SimHei", 9F);
			リビジョン番号ラベル.Font = new Font("SimHei", 9F);
			ユーザーＩＤラベル.Font = new Font("SimHei", 9F);
			コンフィグワード１ラベル.Font = new Font("SimHei", 9F);
			コンフィグワード２ラベル.Font = new Font("SimHei", 9F);
			ＯＳＣＣＡＬラベル.Font = new Font("SimHei", 9F);
			ＯＳＣＣＡＬ２ラベル.Font = new Font("SimHei", 9F);
			種類を選択.Font = new Font("SimHei", 9F);
			デバイスを選択.Font = new Font("SimHei", 9F);
			ハードウェアの選択.Font = new Font("SimHei", 9F);

			ToolBar1.Font = new Font("SimHei", 8.25F);
			TabControl1.Font = new Font("SimHei", 8.25F);
			TabPage1.Font = new Font("SimHei", 8.25F);
			TabPage2.Font = new Font("SimHei", 8.25F);
			TabPage3.Font = new Font("SimHei", 8.25F);
			TabPage4.Font = new Font("SimHei", 8.25F);
			TabPage5.Font = new Font("SimHei", 8.25F);
			TabPage6.Font = new Font("SimHei", 8.25F);
			TabPage7.Font = new Font("SimHei", 8.25F);

			Label1.Font = new Font("SimHei", 8.25F);
			Label2.Font = new Font("SimHei", 8.25F);
			Label3.Font = new Font("SimHei", 8.25F);
			Label4.Font = new Font("SimHei", 8.25F);
			Label5.Font = new Font("SimHei", 8.25F);
			Label6.Font = new Font("SimHei", 8.25F);
			Label7.Font = new Font("SimHei", 8.25F);
			Label8.Font = new Font("SimHei", 8.25F);
			Label9.Font = new Font("SimHei", 8.25F);
			Label10.Font = new Font("SimHei", 8.25F);
			Label11.Font = new Font("SimHei", 8.25F);
			Label12.Font = new Font("SimHei", 8.25F);
			Label13.Font = new Font("SimHei", 8.25F);
			Label14.Font = new Font("SimHei", 8.25F);
			Label15.Font = new Font("SimHei", 8.25F);
			Label16.Font = new Font("SimHei", 8.25F);
			Label17.Font = new Font("SimHei", 8.25F);
			Label18.Font = new Font("SimHei", 8.25F);
			Label19.Font = new Font("SimHei", 8.25F);
			Label20.Font = new Font("SimHei", 8.25F);
			Label21.Font = new Font("SimHei", 8.25F);
			Label22.Font = new Font("SimHei", 8.25F);
			Label23.Font = new Font("SimHei", 8.25F);
			Label24.Font = new Font("SimHei", 8.25F);
			Label25.Font = new Font("SimHei", 8.25F);
			Label26.Font = new Font("SimHei", 8.25F);
			Label27.Font = new Font("SimHei", 8.25F);

			CalibrationBitsLabel.Font = new Font("SimHei", 9F);
			FcalLabel.Font = new Font("SimHei", 9F);
			PorLabel.Font = new Font("SimHei", 9F);
			BorLabel.Font = new Font("SimHei", 9F);
			WurLabel.Font = new Font("SimHei", 9F);
			LvdLabel.Font = new Font("SimHei", 9F);
			GroupBox1.Font = new Font("SimHei", 8.25F);

			// TabPage1 to TabPage7 were set to 8.25 pt a few lines earlier; these later 9 pt
			// assignments are the ones that remain.
			TabPage1.Font = new Font("SimHei", 9F);
			TabPage2.Font = new Font("SimHei", 9F);
			TabPage3.Font = new Font("SimHei", 9F);
			TabPage4.Font = new Font("SimHei", 9F);
			TabPage5.Font = new Font("SimHei", 9F);
			TabPage6.Font = new Font("SimHei", 9F);
			TabPage7.Font = new Font("SimHei", 9F);

			// Unlike キリルフォント, the combo boxes use SimHei here; only コンフィグメモリボックス keeps Courier
			// New.
			ComboBox1.Font = new Font("SimHei", 8.25F);
			ComboBox2.Font = new Font("SimHei", 8.25F);
			ComboBox3.Font = new Font("SimHei", 8.25F);
			ComboBox4.Font = new Font("SimHei", 8.25F);
			ComboBox5.Font = new Font("SimHei", 8.25F);
			ComboBox6.Font = new Font("SimHei", 8.25F);
			ComboBox7.Font = new Font("SimHei", 8.25F);
			ComboBox8.Font = new Font("SimHei", 8.25F);
			ComboBox9.Font = new Font("SimHei", 8.25F);
			ComboBox10.Font = new Font("SimHei", 8.25F);
			ComboBox11.Font = new Font("SimHei", 8.25F);
			ComboBox12.Font = new Font("SimHei", 8.25F);
			ComboBox13.Font = new Font("SimHei", 8.25F);
			ComboBox14.Font = new Font("SimHei", 8.25F);
			ComboBox15.Font = new Font("SimHei", 8.25F);
			ComboBox16.Font = new Font("SimHei", 8.25F);
			ComboBox17.Font = new Font("SimHei", 8.25F);
			ComboBox18.Font = new Font("SimHei", 8.25F);
			ComboBox19.Font = new Font("SimHei", 8.25F);
			ComboBox20.Font = new Font("SimHei", 8.25F);
			ComboBox21.Font = new Font("SimHei", 8.25F);
			ComboBox22.Font = new Font("SimHei", 8.25F);
			ComboBox23.Font = new Font("SimHei", 8.25F);
			ComboBox24.Font = new Font("SimHei", 8.25F);
			ComboBox25.Font = new Font("SimHei", 8.25F);
			コンフィグメモリボックス.Font = new Font("Courier New", 8.25F);

			SettingsHardwareSelect.Font = new Font("SimHei", 8.25F);
			ComPortSelect.Font = new Font("SimHei", 8.25F);
			
			再検索.Font = new Font("SimHei", 8.25F);
			ＣＯＭポート手動選択.Font = new Font("SimHei", 8.25F);
			// 詳細情報 gets 9 pt SimHei here, whereas キリルフォント gives it Courier New.
			詳細情報.Font = new Font("SimHei", 9F);
			詳細情報クリアボタン.Font = new Font("SimHei", 8.25F);
			情報ボックス.Font = new Font("SimHei", 9F);
			
			チェックサムラベル.Font = new Font("SimHei", 9F);
		}


		/// <summary>
		/// Translates 訳語 in place for the current Module1.言語. Row 0 of Module1.対訳表 holds the search
		/// terms and rows 1 to 5 hold the replacements for en, es, cn, uk and hr. The first term
		/// found in 訳語 has all its occurrences replaced, and the loop then stops, so later table
		/// entries are not applied in the same call.
		/// </summary>
		private void 翻訳(ref string 訳語)
		{

			// Sets the fonts of the two display boxes for the language. For "ja" the method
			// returns here and 訳語 is left unchanged; a language not listed keeps the current fonts
			// and goes on to the lookup with buf 0.
			switch (Module1.言語)
			{
				case "ja":
					検索語テキスト.Font = new Font("MS UI Gothic", 8.25F);
					訳語テキスト.Font = new Font("MS UI Gothic", 8.25F);
					return;
				case "en":
					検索語テキスト.Font = new Font("MS UI Gothic", 8.25F);
					訳語テキスト.Font = new Font("Microsoft Sans Serif", 8.25F);
					break;
				case "es":
					検索語テキスト.Font = new Font("MS UI Gothic", 8.25F);
					訳語テキスト.Font = new Font("Microsoft Sans Serif", 8.25F);
					break;
				case "cn":
					検索語テキスト.Font = new Font("MS UI Gothic", 8.25F);
					訳語テキスト.Font = new Font("SimHei", 8.25F);
					break;
				case "uk":
					検索語テキスト.Font = new Font("MS UI Gothic", 8.25F);
					訳語テキスト.Font = new Font("Microsoft Sans Serif", 8.25F);
					break;
				case "hr":
					検索語テキスト.Font = new Font("MS UI Gothic", 8.25F);
					訳語テキスト.Font = new Font("Microsoft Sans Serif", 8.25F);
					break;
			}

			// 翻訳の関数
			int i;
			string s;
			int p;

            // buf picks the table row that supplies replacements. It stays 0 for any unlisted
            // language, so each term would be replaced by its own row 0 text.
            int buf = 0;
            switch (Module1.言語)
			{
				case "en":
					buf = 1;
                    break;
				case "es":
					buf = 2;
                    break;
				case "cn":
					buf = 3;
                    break;
				case "uk":
					buf = 4;
                    break;
				case "hr":
					buf = 5;
                    break;
			}

            // Scans at most 256 entries (indexes 0 to 255) and stops early at the first search
            // term that compares equal to an empty string, so no used entry may follow an empty
            // one.
            for (i = 0; i <= 255; i++)
			{
				s = Module1.対訳表[0, i];
				if (Strings.StrComp(s, "") == 0)
					break;

				// InStr is 1-based and returns 0 when s does not occur. For example, 訳語 "Write OK"
				// with s "OK" gives p 7, so the entry is applied.
				p = Strings.InStr(訳語, s);
				if (p > 0)
				{
					// Replace starts at position 1 with count -1 (every occurrence) and a binary,
					// case-sensitive comparison; because start is 1, the whole string is returned
					// and not just a tail.
					訳語 = Strings.Replace(訳語, s, Module1.対訳表[buf, i], 1, -1, CompareMethod.Binary);
					検索語テキスト.Text = s;
					訳語テキスト.Text = 訳語;
					// Reading the text back from 訳語テキスト makes 訳語 equal to what the box actually
					// holds after the assignment.
					訳語 = 訳語テキスト.Text;
					// Only the first matching entry is used: if 訳語 contains the terms of entries 3
					// and 5, only entry 3 is translated.
					break;
				}
			}

		}

		// 高電圧発生
		private void Button1_Click(object sender, EventArgs e)
		{
			// Keeps pulsing until Module1.作業中止 becomes true. Nothing in this loop sets the flag.
			// It changes only because 高電圧発生 calls DoEvents, which lets a Button2 click run
			// Button2_Click while the loop is active.
			while (!Module1.作業中止)
			{
				高電圧発生();
			}

			// Clearing the flag afterwards lets the next Button1 click start a new loop instead of
			// exiting at once.
			Module1.作業中止 = false;
		}

		/// <summary>
		/// One pulse cycle: the data line goes on and then off, then the clock line goes on and
		/// then off. DoEvents runs first, so pending UI events, including the stop button, are
		/// handled once per cycle.
		/// </summary>
		private void 高電圧発生()
		{

			System.Windows.Forms.Application.DoEvents();
			Module1.データ出力オン();             // 5 V
			Module1.データ出力オフ();             // 0 V
			Module1.クロックオン();               // 5 V
			Module1.クロックオフ();               // 0 V
		}


		/// <summary>
		/// Asks the Button1 loop to stop; the loop sees the flag on its next check and then clears
		/// it.
		/// </summary>
		private void Button2_Click(object sender, EventArgs e)
		{
			Module1.作業中止 = true;
		}

		private void Button3_Click(object sender, EventArgs e)
		{

			中国語表示();                            // 中国語表示
		}


		// 使用言語を保存するかの切り替え
		private void LanguageSettingMenuItem_Click(System.Object sender, System.EventArgs e)
		{

			// Keeps the menu check mark and Module1.使用言語を保存する in step, flipping both on each
			// click.
			if (LanguageSettingMenuItem.Checked == false)
			{
				LanguageSettingMenuItem.Checked = true;
				Module1.使用言語を保存する = true;
			}
			else
			{
				LanguageSettingMenuItem.Checked = false;
				Module1.使用言語を保存する = false;
			}
		}
	}
}
