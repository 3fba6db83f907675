/*
 * Runs the write operations started from the form: restoring the calibration word, writing program
 * memory, writing data memory, and a full write that hands off by core type. Every entry point
 * first applies the same guards: a programmer must be set, a device must be chosen, and hardware
 * number 1 may not be paired with OTP memory. Each may then call 充電 on a ten-count cycle and
 * branches on Module1.コアタイプ (12 or 14) and Module1.メモリタイプ ("E2" or "OTP"). All state lives in
 * Module1 fields. Each device step is bracketed by スタート and エンド, and progress is reported by
 * loading a message number into Module1.情報 and calling 情報ボックス更新 and 詳細情報更新.
 */
using System;

using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace PICProg4U {
	public partial class Form1 : System.Windows.Forms.Form {

        /// <summary>
        /// Restores the calibration word. For E2 parts it reads the word with the core-specific
        /// reader, stops if both 補正値保存 and 作業中止 are set, and otherwise writes it back. For OTP
        /// parts it requires ＵＶ消去 to be set and shows Form3. It then steps to the calibration
        /// address, programs 一時ＯＳＣＣＡＬ and compares the read-back word.
        /// </summary>
        private void 補正値書き込み()
        {
            if (string.IsNullOrEmpty(Module1.プログラマ))
            {
                Module1.情報取得(2, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                return;
            }

            if ((デバイスを選択.SelectedIndex == 0) | string.IsNullOrEmpty(Module1.デバイス名))
            {
                Module1.情報ボックス背景色 = "注意";
                Module1.情報取得(1, ref Module1.情報);
                情報ボックス更新();
                return;
            }

            // Both operands of & are evaluated. Hardware number 1 together with OTP memory is
            // refused with message 23 before any device access.
            if ((Module1.ハードウェア番号 == 1) & (Module1.メモリタイプ == "OTP"))
            {
                Module1.情報取得(23, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                return;
            }

            // Worked example: with 回数 at 0 or 10 this branch calls 充電 and moves 回数 to 1 or 11. At
            // any other value nothing happens here, because this method advances 回数 only inside
            // this branch.
            if ((Module1.回数 % 10) == 0)
            {
                Module1.充電();
                Module1.回数++;
            }

//書き込み
			if (Module1.コアタイプ == 12)
			{
				if (Module1.メモリタイプ == "E2")
				{
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(145, ref Module1.情報);
					情報ボックス更新();
					詳細情報更新();
				

					Module1.ＦＬＡＳＨ用６ビットコマンドセット();
					Module1.ＯＳＣＣＡＬ読み込み１２();

					// Returns only when both flags are set and leaves 作業中止 as it is. With 補正値保存
					// false, the restore below runs even if 作業中止 is set.
					if (Module1.補正値保存 & Module1.作業中止)
					{
						Module1.情報ボックス背景色 = "注意";
						Module1.情報取得(146, ref Module1.情報);
						情報ボックス更新();
						詳細情報更新();
						return;
					}

					Module1.スタート();
					Module1.ＯＳＣＣＡＬ復元１２();
					Module1.エンド();
					Module1.情報ボックス背景色 = "情報";
					Module1.情報取得(147, ref Module1.情報);
					情報ボックス更新();
					詳細情報更新();
				}

				if (Module1.メモリタイプ == "OTP")
				{

					Module1.ＯＴＰ用６ビットコマンドセット();
					Module1.ＯＳＣＣＡＬ読み込みＯＴＰ();

					if (Module1.作業中止)
					{
						// 作業中止 is cleared before returning, so a later operation does not see it
						// still set.
						Module1.作業中止 = false;

						Module1.情報ボックス背景色 = "注意";
						Module1.情報取得(146, ref Module1.情報);
						情報ボックス更新();
						詳細情報更新();
						Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
						return;
					}

					// Without the ＵＶ消去 flag, message 156 is kept in temp before 情報 is overwritten
					// by 146, so both texts appear in one dialog.
					if (!Module1.ＵＶ消去)
					{
						string temp = "";

						Module1.情報取得(156, ref Module1.情報);
						Module1.情報ボックス背景色 = "注意";
						詳細情報更新();
						temp = Module1.情報;

						Module1.情報取得(146, ref Module1.情報);
						詳細情報更新();
						情報ボックス更新();
						Interaction.MsgBox(temp + "\r\n" + Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
						return;
					}
					else {
						Form3 form3 = null;

						// The flag is consumed here, before the dialog, so each OTP restore needs
						// it set again.
						Module1.ＵＶ消去 = false;

						Module1.情報取得(157, ref Module1.情報);
						Module1.情報ボックス背景色 = "注意";
						詳細情報更新();
						情報ボックス更新();

						Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Information, null);

						form3 = new Form3();
						Module1.カレントディレクトリ = Module1.カレントディレクトリ;
						form3.ShowDialog();

						// 作業中止 is checked right after the modal Form3 closes. The programming
						// below starts only if it is still clear.
						if (Module1.作業中止)
						{
							Module1.作業中止 = false;

							Module1.情報ボックス背景色 = "注意";
							Module1.情報取得(146, ref Module1.情報);
							情報ボックス更新();
							詳細情報更新();
							Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
							return;
						}

						Module1.情報取得(255, ref Module1.情報);
						詳細情報更新();
						情報ボックス更新();

						Module1.スタート();

						// Sends コードメモリサイズ increments: with a size of 512, i runs 0..511 and
						// シリアルコマンド is sent 512 times before the programming cycle.
						for (int i = 0; i <= Module1.コードメモリサイズ - 1; i++)
							Module1.シリアルコマンド(Module1.インクリメント);
						//보정값의 어드레스까지 커서를 이동

						Module1.プログラムサイクル１２Ｃ((short)Module1.一時ＯＳＣＣＡＬ);
						//보정값을 입력

						if ((Module1.Msb * 256 + Module1.Lsb) != Module1.一時ＯＳＣＣＡＬ)
						{
							// Msb and Lsb are combined into one word; for example, Msb 0x0C and
							// Lsb 0x25 give 0x0C25. A mismatch with 一時ＯＳＣＣＡＬ shows message 178 in
							// the warning colour, and エンド is still called before returning.
							Module1.情報取得(178, ref Module1.情報);
							Module1.情報ボックス背景色 = "警告";
							詳細情報更新();
							情報ボックス更新();
							Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
							Module1.エンド();
							return;
						}

						Module1.情報取得(147, ref Module1.情報);
						Module1.情報ボックス背景色 = "情報";
						詳細情報更新();
						情報ボックス更新();

						Module1.エンド();
					}

				}

			}

			if (Module1.コアタイプ == 14)
			{
				if (Module1.メモリタイプ == "E2")
				{
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(145, ref Module1.情報);
					情報ボックス更新();
					詳細情報更新();

					Module1.ＦＬＡＳＨ用６ビットコマンドセット();
					Module1.ＯＳＣＣＡＬ読み込み１４();

					if (Module1.補正値保存 & Module1.作業中止)
					{
						Module1.情報ボックス背景色 = "注意";
						Module1.情報取得(146, ref Module1.情報);
						情報ボックス更新();
						詳細情報更新();
						return;
					}

					Module1.スタート();
					Module1.ＯＳＣＣＡＬ復元１４();
					Module1.エンド();
					Module1.情報ボックス背景色 = "情報";
					Module1.情報取得(147, ref Module1.情報);
					情報ボックス更新();
					詳細情報更新();
				}
				if (Module1.メモリタイプ == "OTP")
				{
					Module1.ＯＴＰ用６ビットコマンドセット();
					Module1.ＯＳＣＣＡＬ読み込みＯＴＰ();

					if (Module1.作業中止)
					{
						Module1.作業中止 = false;

						Module1.情報ボックス背景色 = "注意";
						Module1.情報取得(146, ref Module1.情報);
						情報ボックス更新();
						詳細情報更新();
						Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
						return;
					}

					if (!Module1.ＵＶ消去)
					{
						string temp = "";

						// Same flow as the 12-bit OTP branch, but with message 256 in place of
						// 156.
						Module1.情報取得(256, ref Module1.情報);
						Module1.情報ボックス背景色 = "注意";
						詳細情報更新();
						temp = Module1.情報;

						Module1.情報取得(146, ref Module1.情報);
						詳細情報更新();
						情報ボックス更新();

						Interaction.MsgBox(temp + "\r\n" + Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
						return;
					}
					else {
						Form3 form3 = null;

						Module1.ＵＶ消去 = false;

						Module1.情報取得(157, ref Module1.情報);
						Module1.情報ボックス背景色 = "注意";
						詳細情報更新();
						情報ボックス更新();

						Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Information, null);

						form3 = new Form3();
						Module1.カレントディレクトリ = Module1.カレントディレクトリ;
						form3.ShowDialog();

						if (Module1.作業中止)
						{
							Module1.作業中止 = false;
							Module1.情報ボックス背景色 = "注意";
							Module1.情報取得(146, ref Module1.情報);
							情報ボックス更新();
							詳細情報更新();
							Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
							return;
						}

						Module1.情報取得(255, ref Module1.情報);
						詳細情報更新();
						情報ボックス更新();

						Module1.スタート();

						// Runs one fewer increment than the 12-bit loop: i runs 0..size-2, so a
						// size of 1024 sends 1023 increments.
						for (int i = 0; i <= Module1.コードメモリサイズ - 2; i++)
							Module1.シリアルコマンド(Module1.インクリメント);
						//보정값의 어드레스까지 커서를 이동

						Module1.プログラムサイクル１４Ｃ((short)Module1.一時ＯＳＣＣＡＬ);
						//보정값을 입력

						if ((Module1.Msb * 256 + Module1.Lsb) != Module1.一時ＯＳＣＣＡＬ)
						{
							Module1.情報取得(178, ref Module1.情報);
							Module1.情報ボックス背景色 = "警告";
							詳細情報更新();
							情報ボックス更新();
							Interaction.MsgBox(Module1.情報, MsgBoxStyle.OkOnly | MsgBoxStyle.Exclamation, null);
							Module1.エンド();
							return;
						}

						Module1.情報取得(147, ref Module1.情報);
						Module1.情報ボックス背景色 = "情報";
						詳細情報更新();
						情報ボックス更新();

						Module1.エンド();
					}
				}
			}
		}

		/// <summary>
		/// Writes program memory only. If WriteProgramMemoryCheck is unchecked, プログラムメモリに書き込む is
		/// forced true for this write and reset to false at the end. When the box is checked, the
		/// flag is left as it is.
		/// </summary>
		private void MenuItem28_Click(System.Object sender, System.EventArgs e)
		{
//書き込み
			if (string.IsNullOrEmpty(Module1.プログラマ))
			{
				Module1.情報取得(2, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				情報ボックス更新();
				return;
			}

			if ((デバイスを選択.SelectedIndex == 0) | string.IsNullOrEmpty(Module1.デバイス名))
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(1, ref Module1.情報);
				情報ボックス更新();
				return;
			}

			if ((Module1.ハードウェア番号 == 1) & (Module1.メモリタイプ == "OTP"))
			{
				Module1.情報取得(23, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				情報ボックス更新();
				return;
			}

			if ((Module1.回数 % 10) == 0)
			{
				Module1.充電();
				Module1.回数++;
			}

			Module1.情報ボックス背景色 = "情報";
			Module1.情報取得(148, ref Module1.情報);
			情報ボックス更新();
			詳細情報更新();
			if ((WriteProgramMemoryCheck.Checked == false))
				Module1.プログラムメモリに書き込む = true;
//フラッシュメモリを12ビットコアタイプに書き込む
			if (Module1.コアタイプ == 12)
			{
				if (Module1.メモリタイプ == "OTP")
					Module1.ＯＴＰ用６ビットコマンドセット();
				else
					Module1.ＦＬＡＳＨ用６ビットコマンドセット();

				// When an OSCCAL size is recorded, the code size is cut by one for the write and
				// restored after エンド, so the last word is excluded: 1024 becomes 1023 while
				// writing and 1024 again afterwards.
				if (Module1.ＯＳＣＣＡＬサイズ != 0)
					Module1.コードメモリサイズ--;

				Module1.スタート();
				if (Module1.メモリタイプ == "OTP")
					Module1.プログラムメモリ書き込み１２Ｃ();
				else
					Module1.プログラムメモリ書き込み１２();
				Module1.エンド();

				if (Module1.ＯＳＣＣＡＬサイズ != 0)
					Module1.コードメモリサイズ++;
				//OSCCALが読み込めていればもとに戻す
			}
//フラッシュメモリを14ビットコアタイプに書き込む
			if (Module1.コアタイプ == 14)
			{
				if (Module1.メモリタイプ == "OTP")
					Module1.ＯＴＰ用６ビットコマンドセット();
				else
					Module1.ＦＬＡＳＨ用６ビットコマンドセット();

				if (Module1.ＯＳＣＣＡＬサイズ != 0)
					Module1.コードメモリサイズ--;

				Module1.スタート();
				// For the 14-bit core only OTP and E2 have writers. Any other memory type gets
				// スタート and エンド with nothing written between them.
				if (Module1.メモリタイプ == "OTP")
					Module1.プログラムメモリ書き込み１４Ｃ();
				if (Module1.メモリタイプ == "E2")
				{
					// The write routine is chosen by device name. The first list and the PIC16F7?7
					// pattern (? matches one character) take the two-word writer. The second list
					// and the PIC16F81* and PIC16F91* patterns (* matches any run) take the
					// four-word writer. All other names take the single-word 14-bit writer. Every
					// operand of | is evaluated, and LikeString compares in binary, case-sensitive
					// mode.
					if (Module1.デバイス名 == "PIC16F72" | Module1.デバイス名 == "PIC16F73" | Module1.デバイス名 == "PIC16F74" | Module1.デバイス名 == "PIC16F76" | Module1.デバイス名 == "PIC16F77" | LikeOperator.LikeString(Module1.デバイス名, "PIC16F7?7", CompareMethod.Binary))
						//２ワード同時書き込みが必要ならば
						Module1.プログラムメモリ書き込み２ワード();
					else if (Module1.デバイス名 == "PIC16F87" | Module1.デバイス名 == "PIC16F88" | LikeOperator.LikeString(Module1.デバイス名, "PIC16F81*", CompareMethod.Binary) | Module1.デバイス名 == "PIC16F873A" | Module1.デバイス名 == "PIC16F874A" | Module1.デバイス名 == "PIC16F876A" | Module1.デバイス名 == "PIC16F877A" | LikeOperator.LikeString(Module1.デバイス名, "PIC16F91*", CompareMethod.Binary) | Module1.デバイス名 == "PIC16F946" | Module1.デバイス名 == "PIC16F716")
						Module1.プログラムメモリ書き込み４ワード();
					else
						Module1.プログラムメモリ書き込み１４();
				}
				Module1.エンド();

				if (Module1.ＯＳＣＣＡＬサイズ != 0)
					Module1.コードメモリサイズ++;
				//OSCCALが読み込めていればもとに戻す
			}

			Module1.情報ボックス背景色 = "情報";
			Module1.情報取得(149, ref Module1.情報);
			情報ボックス更新();
			詳細情報更新();

			if ((WriteProgramMemoryCheck.Checked == false))
				Module1.プログラムメモリに書き込む = false;

		}

		/// <summary>
		/// Writes data memory. Only the 14-bit core performs a device write; for other cores, the
		/// start and finish messages 150 and 151 are still shown. WriteDataMemoryCheck drives
		/// データメモリに書き込む the same way WriteProgramMemoryCheck drives the program flag.
		/// </summary>
		private void MenuItem29_Click(System.Object sender, System.EventArgs e)
		{
//EEPROMを書き込む
			if (string.IsNullOrEmpty(Module1.プログラマ))
			{
				Module1.情報取得(2, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				情報ボックス更新();
				return;
			}

			if ((デバイスを選択.SelectedIndex == 0) | string.IsNullOrEmpty(Module1.デバイス名))
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(1, ref Module1.情報);
				情報ボックス更新();
				return;
			}

			if ((Module1.ハードウェア番号 == 1) & (Module1.メモリタイプ == "OTP"))
			{
				Module1.情報取得(23, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				情報ボックス更新();
				return;
			}

			if ((WriteDataMemoryCheck.Checked == false))
				Module1.データメモリに書き込む = true;

			if ((Module1.回数 % 10) == 0)
			{
				Module1.充電();
				Module1.回数++;
			}

			Module1.情報ボックス背景色 = "情報";
			Module1.情報取得(150, ref Module1.情報);
			情報ボックス更新();
			詳細情報更新();

			if (Module1.コアタイプ == 14)
			{
				Module1.ＦＬＡＳＨ用６ビットコマンドセット();
				Module1.スタート();
				Module1.データメモリ書き込み();
				Module1.エンド();
			}

			Module1.情報ボックス背景色 = "情報";
			Module1.情報取得(151, ref Module1.情報);
			情報ボックス更新();
			詳細情報更新();

			if ((WriteDataMemoryCheck.Checked == false))
				Module1.データメモリに書き込む = false;
		}

		private void MenuItem26_Click(System.Object sender, System.EventArgs e)
		{
			すべて書き込む();
		}

		/// <summary>
		/// After the same guards, hands off to the 12-bit or 14-bit full-write routine by コアタイプ;
		/// any other core type does nothing. The first two guards also log to the detail box, while
		/// the OTP guard only updates the status box.
		/// </summary>
		private void すべて書き込む() {
//書き込み
			if (string.IsNullOrEmpty(Module1.プログラマ))
			{
				Module1.情報取得(2, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				情報ボックス更新();
				詳細情報更新();
				return;
			}

			if ((デバイスを選択.SelectedIndex == 0) | string.IsNullOrEmpty(Module1.デバイス名))
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(1, ref Module1.情報);
				情報ボックス更新();
				詳細情報更新();
				return;
			}

			if ((Module1.ハードウェア番号 == 1) & (Module1.メモリタイプ == "OTP"))
			{
				Module1.情報取得(23, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				情報ボックス更新();
				return;
			}

			if ((Module1.回数 % 10) == 0)
			{
				Module1.充電();
				Module1.回数++;
			}

			if (Module1.コアタイプ == 12)
				すべて書き込む１２();

			if (Module1.コアタイプ == 14)
				すべて書き込む１４();
		}
	}
}
