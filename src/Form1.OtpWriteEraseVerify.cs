/*
 * Runs the main form's whole-device operations. These are a full write for OTP parts, erase with
 * OSCCAL save and restore, verify and blank check. The file also holds the compact/full layout
 * toggle, buffer clearing, clipboard and dialog menu handlers, and hex-entry handlers for the
 * configuration word and OSCCAL boxes. Each operation reads its settings from shared Module1
 * fields: programmer, device name, core type 12 or 14 (matching the 12- and 14-bit masks used
 * below), memory type and OSCCAL size. Most hardware steps are wrapped in Module1.スタート and
 * Module1.エンド. Progress is reported by staging a message and a background key before calling
 * 情報ボックス更新 and 詳細情報更新. Failures surface through Module1.作業中止, which is checked after risky steps
 * and usually cleared when seen.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;


namespace PICProg4U
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Full write for a part whose Module1.メモリタイプ is "OTP"; for any other memory type the
		/// method returns without doing anything. It blank-checks and may program a user-entered
		/// OSCCAL value into the last program word. It then writes program memory without that
		/// word, writes configuration data and verifies. When コンフィグ has no ＣＰ bits set, the
		/// configuration word is written only after that verify. The three saved flags hold the
		/// user's settings while this sequence overrides them.
		/// </summary>
		public void すべて書き込む１４Ｃ()
		{
			int index;
			int answer;
			bool savedWriteConfig = false;
			bool savedVerifyConfig = false;
			bool savedWriteUserId = false;
			if (Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
			{
				Module1.ＯＴＰ用６ビットコマンドセット();
				// A failed blank check sets 作業中止, which is cleared here before the user decides.
				// MsgBox returns 6 for Yes, which cancels the write. No carries on after posting
				// message 155.
				Module1.ブランクチェック１４();
				if (Module1.作業中止 != false)
				{
					Module1.作業中止 = false;
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(152, ref Module1.情報);
					this.情報ボックス更新();
					this.詳細情報更新();
					answer = (int) Interaction.MsgBox(Module1.情報, MsgBoxStyle.YesNo, "PICProg4u");
					if (answer == 6)
					{
						Module1.情報取得(154, ref Module1.情報);
						this.情報ボックス更新();
						this.詳細情報更新();
						return;
					}
					Module1.情報取得(155, ref Module1.情報);
					this.情報ボックス更新();
					this.詳細情報更新();
				}
				this.デバイス情報更新();
				if (Module1.ＯＳＣＣＡＬサイズ > 0)
				{
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(256, ref Module1.情報);
					this.情報ボックス更新();
					this.詳細情報更新();
					// The prompt appears only when the low 14 bits of デフォルトＯＳＣＣＡＬ are all ones
					// (16383 = 0x3FFF). For example, 0xFFFF and 0x3FFF match, while 0x3480 does
					// not. Any other default skips straight to the program-memory write.
					if ((Module1.デフォルトＯＳＣＣＡＬ & 16383) == 16383)
					{
						Module1.情報取得(157, ref Module1.情報);
						string firstMessage = Module1.情報;
						this.情報ボックス更新();
						this.詳細情報更新();
						Module1.情報取得(158, ref Module1.情報);
						this.情報ボックス更新();
						this.詳細情報更新();
						// Both messages are joined into one box. MsgBox returns 2 for Cancel,
						// which stops before anything is programmed, and 1 for OK, which opens
						// Form3 modally. Afterwards this method checks 作業中止 and then programs
						// 一時ＯＳＣＣＡＬ.
						answer = (int) Interaction.MsgBox(firstMessage + "\r\n" + Module1.情報, MsgBoxStyle.OkCancel, "PICProg4u");
						if (answer == 2)
						{
							Module1.情報取得(154, ref Module1.情報);
							this.情報ボックス更新();
							this.詳細情報更新();
							return;
						}
						if (answer == 1)
						{
							Form3 osccalForm = new Form3();
							Module1.カレントディレクトリ = Module1.カレントディレクトリ;
							osccalForm.ShowDialog();
						}
						if (Module1.作業中止 != false)
						{
							Module1.作業中止 = false;
							Module1.情報ボックス背景色 = "注意";
							Module1.情報取得(146, ref Module1.情報);
							this.情報ボックス更新();
							this.詳細情報更新();
							Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
							return;
						}
						Module1.情報取得(255, ref Module1.情報);
						this.詳細情報更新();
						this.情報ボックス更新();
						Module1.スタート();
						int start = 0;
						// The loop sends コードメモリサイズ − 1 increment commands (index 0 through size −
						// 2). For a 1024-word part that is 1023 steps, which, counting from word
						// 0, reaches word 1023, the last program word.
						int last = checked(Module1.コードメモリサイズ - 2);
						index = start;
						for (; index <= last; index = checked(index + 1))
						{
							Module1.シリアルコマンド(Module1.インクリメント);
						}
						Module1.プログラムサイクル１４Ｃ(checked((short)Module1.一時ＯＳＣＣＡＬ));
						// The read-back word is rebuilt as Msb * 256 + Lsb; for example, 0x34 and
						// 0x80 give 0x3480 = 13440. A mismatch with 一時ＯＳＣＣＡＬ stops the whole write
						// with a warning.
						if (checked(Module1.Msb * 256 + Module1.Lsb) != Module1.一時ＯＳＣＣＡＬ)
						{
							Module1.情報取得(178, ref Module1.情報);
							Module1.情報ボックス背景色 = "警告";
							this.詳細情報更新();
							this.情報ボックス更新();
							Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
							Module1.エンド();
							return;
						}
						Module1.情報取得(147, ref Module1.情報);
						Module1.情報ボックス背景色 = "情報";
						this.詳細情報更新();
						this.情報ボックス更新();
						Module1.エンド();
					}
				}
				// Everything below needs プログラムメモリに書き込む. When it is off, the method ends after any
				// OSCCAL step.
				if (Module1.プログラムメモリに書き込む != false)
				{
					Module1.情報ボックス背景色 = "情報";
					Module1.情報取得(148, ref Module1.情報);
					this.情報ボックス更新();
					this.詳細情報更新();
					if (Module1.ＯＳＣＣＡＬサイズ > 0)
					{
						// Program memory is written with コードメモリサイズ reduced by one, so the write
						// stops before the last word. The shared size is put back right after the
						// write, and the two adjustments must stay paired.
						Module1.コードメモリサイズ = checked(Module1.コードメモリサイズ - 1);
					}
					Module1.スタート();
					Module1.プログラムメモリ書き込み１４Ｃ();
					Module1.エンド();
					if (Module1.ＯＳＣＣＡＬサイズ > 0)
					{
						Module1.コードメモリサイズ = checked(Module1.コードメモリサイズ + 1);
					}
					// When コンフィグ has none of the ＣＰ bits set, the configuration word is kept out
					// of the first config pass and out of verification: both flags are forced
					// false after their values are saved. The user ID flag is saved too, because
					// the later pass turns it off. When a ＣＰ bit is set, the flags stay as the
					// user chose.
					if ((Module1.コンフィグ & Module1.ＣＰ) == 0)
					{
						savedWriteConfig = Module1.コンフィグワードを書き込む;
						Module1.コンフィグワードを書き込む = false;
						savedVerifyConfig = Module1.コンフィグワードを照合する;
						Module1.コンフィグワードを照合する = false;
						savedWriteUserId = Module1.ユーザーＩＤを書き込む;
					}
					Module1.スタート();
					Module1.コンフィグ書き込み１４Ｃ();
					Module1.エンド();
					Module1.スタート();
					Module1.照合１４();
					Module1.エンド();
					// A verify failure restores any overridden flags and stops, so in that case
					// the held-back configuration word is never written.
					if (Module1.作業中止 != false)
					{
						Module1.作業中止 = false;
						Module1.情報取得(230, ref Module1.情報);
						Module1.情報ボックス背景色 = "警告";
						this.情報ボックス更新();
						this.詳細情報更新();
						Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
						if ((Module1.コンフィグ & Module1.ＣＰ) == 0)
						{
							Module1.コンフィグワードを書き込む = savedWriteConfig;
							Module1.コンフィグワードを照合する = savedVerifyConfig;
							Module1.ユーザーＩＤを書き込む = savedWriteUserId;
						}
						return;
					}
					// This second pass writes only the configuration word (config on, user ID
					// off). It runs only after a passing verify, and all three flags are then
					// restored to the user's choices.
					if ((Module1.コンフィグ & Module1.ＣＰ) == 0)
					{
						Module1.コンフィグワードを書き込む = true;
						Module1.ユーザーＩＤを書き込む = false;
						Module1.スタート();
						Module1.コンフィグ書き込み１４Ｃ();
						Module1.エンド();
						Module1.コンフィグワードを書き込む = savedWriteConfig;
						Module1.コンフィグワードを照合する = savedVerifyConfig;
						Module1.ユーザーＩＤを書き込む = savedWriteUserId;
					}
					Module1.情報取得(169, ref Module1.情報);
					// In Japanese the looked-up message is replaced by a fixed sentence; every
					// other language keeps message 169.
					if (Operators.CompareString(Module1.言語, "ja", false) == 0)
					{
						Module1.情報 = "プログラム書き込みは完了しました。";
					}
					Module1.情報ボックス背景色 = "情報";
					this.情報ボックス更新();
					this.詳細情報更新();
					return;
				}
			}
		}
		private void MenuItem35_Click(object sender, System.EventArgs e)
		{
			this.デバイスを消去する();
		}
		/// <summary>
		/// Erases the selected device. The guards run in order and each stops with its own message:
		/// no programmer, then no device (prompt entry or empty name), then hardware number 1 with
		/// an OTP part. The erase path then depends on core type 12 or 14; any other core type
		/// passes the guards and does nothing.
		/// </summary>
		public void デバイスを消去する()
		{
			// 推定デバイス名 is cleared even when a guard below stops the erase.
			Module1.推定デバイス名 = "";
			if (Operators.CompareString(Module1.プログラマ, "", false) == 0)
			{
				Module1.情報取得(2, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				this.情報ボックス更新();
				this.詳細情報更新();
				return;
			}
			if (this.デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(6, ref Module1.情報);
				this.情報ボックス更新();
				this.詳細情報更新();
				return;
			}
			if (Module1.ハードウェア番号 == 1 & Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
			{
				Module1.情報取得(23, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				this.情報ボックス更新();
				return;
			}
			// In this file 回数 is incremented only inside this branch. 充電 runs when 回数 is a
			// multiple of 10: at 0 it runs and 回数 becomes 1. Later calls then skip it unless 回数 is
			// changed elsewhere.
			if (Module1.回数 % 10 == 0)
			{
				Module1.充電();
				Module1.回数 = checked(Module1.回数 + 1);
			}
			if (Module1.コアタイプ == 12)
			{
				Module1.ＦＬＡＳＨ用６ビットコマンドセット();
				// Chip erase for core 12 runs alone, without スタート/エンド around it, and replaces the
				// bulk-erase path below.
				if (Module1.チップ消去する != false)
				{
					Module1.チップ消去１２();
				}
				if (Module1.チップ消去する == false)
				{
					Module1.情報ボックス背景色 = "情報";
					Module1.情報取得(183, ref Module1.情報);
					this.情報ボックス更新();
					this.詳細情報更新();
					// On a core-12 part with OSCCAL, the bulk erase runs only when 補正値保存 is on:
					// OSCCAL is read, the part is erased, then OSCCAL is written back. A part with
					// OSCCAL and 補正値保存 off gets message 183 and no erase.
					if (Module1.ＯＳＣＣＡＬサイズ > 0 & Module1.補正値保存 != false)
					{
						Module1.情報ボックス背景色 = "注意";
						Module1.情報取得(184, ref Module1.情報);
						this.情報ボックス更新();
						this.詳細情報更新();
						Module1.スタート();
						Module1.ＯＳＣＣＡＬ読み込み１２();
						Module1.エンド();
						this.デバイス情報更新();
						// If reading OSCCAL aborted, the erase is skipped so the calibration value
						// is kept. 作業中止 is left set at this point.
						if (Module1.補正値保存 != false & Module1.作業中止 != false)
						{
							Module1.情報ボックス背景色 = "注意";
							Module1.情報取得(185, ref Module1.情報);
							this.情報ボックス更新();
							this.詳細情報更新();
							return;
						}
						Module1.スタート();
						Module1.バルク消去１２();
						Module1.エンド();
						Module1.情報ボックス背景色 = "情報";
						Module1.情報取得(186, ref Module1.情報);
						this.情報ボックス更新();
						this.詳細情報更新();
						Module1.スタート();
						Module1.ＯＳＣＣＡＬ復元１２();
						Module1.エンド();
						Module1.情報ボックス背景色 = "情報";
						Module1.情報取得(187, ref Module1.情報);
						this.情報ボックス更新();
						this.詳細情報更新();
					}
					if (Module1.ＯＳＣＣＡＬサイズ == 0)
					{
						Module1.スタート();
						Module1.バルク消去１２();
						Module1.エンド();
						Module1.情報ボックス背景色 = "情報";
						Module1.情報取得(188, ref Module1.情報);
						this.情報ボックス更新();
						this.詳細情報更新();
					}
				}
			}
			if (Module1.コアタイプ == 14)
			{
				Module1.ＦＬＡＳＨ用６ビットコマンドセット();
				Module1.スタート();
				// For core 14, configuration memory is always read first. An abort clears 作業中止 and
				// stops before anything is erased.
				Module1.コンフィグメモリ読み込み();
				Module1.エンド();
				if (Module1.作業中止 != false)
				{
					Module1.作業中止 = false;
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(185, ref Module1.情報);
					this.情報ボックス更新();
					this.詳細情報更新();
					return;
				}
				// LikeString with Binary compare is case-sensitive, and '*' matches any tail.
				// Every name with this prefix therefore takes the dedicated bulk erase and returns
				// without the closing status message.
				if (LikeOperator.LikeString(Module1.デバイス名, "PIC16F84*", Microsoft.VisualBasic.CompareMethod.Binary) != false)
				{
					Module1.バルク消去８４();
					return;
				}
				// For these names, chip erase replaces the rest of the sequence only when チップ消去する
				// is on. Every operand is evaluated, because | and & do not short-circuit.
				if ((Operators.CompareString(Module1.デバイス名, "PIC16F87", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F88", false) == 0 | LikeOperator.LikeString(Module1.デバイス名, "PIC16F81*", Microsoft.VisualBasic.CompareMethod.Binary) != false) & Module1.チップ消去する != false)
				{
					Module1.スタート();
					Module1.チップ消去１４();
					Module1.エンド();
					return;
				}
				// OSCCAL is read before the bulk erase and written back after it, and after any
				// chip erase, so the calibration value outlives the erase.
				if (Module1.ＯＳＣＣＡＬサイズ != 0)
				{
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(184, ref Module1.情報);
					this.情報ボックス更新();
					this.詳細情報更新();
					Module1.スタート();
					Module1.ＯＳＣＣＡＬ読み込み１４();
					Module1.エンド();
					this.デバイス情報更新();
				}
				Module1.スタート();
				Module1.バルク消去１４();
				Module1.エンド();
				if (Module1.チップ消去する != false)
				{
					Module1.スタート();
					Module1.チップ消去１４();
					Module1.エンド();
				}
				if (Module1.ＯＳＣＣＡＬサイズ != 0)
				{
					Module1.スタート();
					Module1.ＯＳＣＣＡＬ復元１４();
					Module1.エンド();
					// For these four names, the address is advanced コードメモリサイズ times (0 through
					// size − 1) before コンフィグメモリ復元１４ runs. That is one step more than the OSCCAL
					// write in すべて書き込む１４Ｃ.
					if ((Operators.CompareString(Module1.デバイス名, "PIC12F629", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC12F675", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F630", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F676", false) == 0))
					{
						Module1.スタート();
						int start = 0;
						int index;
						int last = checked(Module1.コードメモリサイズ - 1);
						index = start;
						for (; index <= last; index = checked(index + 1))
						{
							Module1.シリアルコマンド(Module1.インクリメント);
						}
						Module1.コンフィグメモリ復元１４();
						Module1.エンド();
					}
				}
				Module1.情報ボックス背景色 = "情報";
				Module1.情報取得(165, ref Module1.情報);
				this.情報ボックス更新();
				this.詳細情報更新();
			}
		}
		private void MenuItem33_Click(object sender, System.EventArgs e)
		{
			this.デバイスを照合();
		}
		/// <summary>
		/// Verify uses the same guard order and 充電 counter as erase, with message 7 for a missing
		/// device, then dispatches by core type.
		/// </summary>
		private void デバイスを照合()
		{
			if (Operators.CompareString(Module1.プログラマ, "", false) == 0)
			{
				Module1.情報取得(2, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				this.情報ボックス更新();
				this.詳細情報更新();
				return;
			}
			if (this.デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(7, ref Module1.情報);
				this.情報ボックス更新();
				this.詳細情報更新();
				return;
			}
			if (Module1.ハードウェア番号 == 1 & Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
			{
				Module1.情報取得(23, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				this.情報ボックス更新();
				return;
			}
			if (Module1.回数 % 10 == 0)
			{
				Module1.充電();
				Module1.回数 = checked(Module1.回数 + 1);
			}
			if (Module1.コアタイプ == 12)
			{
				Module1.照合１２();
			}
			if (Module1.コアタイプ == 14)
			{
				Module1.照合１４();
			}
		}
		/// <summary>
		/// Blank check uses the same guards and 充電 counter as erase, with message 4 for a missing
		/// device.
		/// </summary>
		private void MenuItem34_Click(object sender, System.EventArgs e)
		{
			if (Operators.CompareString(Module1.プログラマ, "", false) == 0)
			{
				Module1.情報取得(2, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				this.情報ボックス更新();
				this.詳細情報更新();
				return;
			}
			if (this.デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(4, ref Module1.情報);
				this.情報ボックス更新();
				this.詳細情報更新();
				return;
			}
			if (Module1.ハードウェア番号 == 1 & Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
			{
				Module1.情報取得(23, ref Module1.情報);
				Module1.情報ボックス背景色 = "注意";
				this.情報ボックス更新();
				return;
			}
			if (Module1.回数 % 10 == 0)
			{
				Module1.充電();
				Module1.回数 = checked(Module1.回数 + 1);
			}
			if (Module1.コアタイプ == 12)
			{
				Module1.ブランクチェック１２();
			}
			if (Module1.コアタイプ == 14)
			{
				Module1.ブランクチェック１４();
			}
		}
		/// <summary>
		/// Each matching condition refreshes the info box with message 189 and the detail view with
		/// message 190. The conditions are independent, so hardware number 1 with an empty
		/// programmer posts the pair twice.
		/// </summary>
		private void アダプタ使用()
		{
			if (Module1.ハードウェア番号 == 2)
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(189, ref Module1.情報);
				this.情報ボックス更新();
				Module1.情報取得(190, ref Module1.情報);
				this.詳細情報更新();
			}
			if (Module1.ハードウェア番号 == 1)
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(189, ref Module1.情報);
				this.情報ボックス更新();
				Module1.情報取得(190, ref Module1.情報);
				this.詳細情報更新();
			}
			if (Operators.CompareString(Module1.プログラマ, "", false) == 0)
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(189, ref Module1.情報);
				this.情報ボックス更新();
				Module1.情報取得(190, ref Module1.情報);
				this.詳細情報更新();
			}
		}
		/// <summary>
		/// Compact layout: the client area shrinks to 556×47, the memory box and Panel2 are hidden,
		/// and the info box, progress bar and checksum controls move up to y = 28. MinimumSize is
		/// lowered before ClientSize is set, so the larger full-view minimum does not hold the
		/// window open. The info box and progress bar share one rectangle.
		/// </summary>
		private void ツールバー表示()
		{
			this.MinimumSize = new System.Drawing.Size(556, 47);
			this.ClientSize = new System.Drawing.Size(556, 47);
			this.情報ボックス.Location = new System.Drawing.Point(0, 28);
			this.情報ボックス.Size = new System.Drawing.Size(448, 18);
			this.コードメモリボックス.Visible = false;
			this.Panel2.Visible = false;
			this.プログレスバー.Location = new System.Drawing.Point(0, 28);
			this.プログレスバー.Size = new System.Drawing.Size(448, 18);
			this.チェックサムラベル.Location = new System.Drawing.Point(448, 28);
			this.チェックサムラベル.Size = new System.Drawing.Size(60, 18);
			this.チェックサムテキストボックス.Location = new System.Drawing.Point(508, 28);
			this.チェックサムテキストボックス.Size = new System.Drawing.Size(40, 18);
			Module1.ツールバー = true;
			this.MenuItem16.Checked = false;
			this.ツールバー表示ボタン.ImageIndex = 8;
			this.ツールバー表示ボタン.ImageList = this.ImageList1;
		}
		/// <summary>
		/// Full layout, the reverse of ツールバー表示: a 556×457 client area, memory views shown, and the
		/// bottom controls at y = 384 (the label at 385).
		/// </summary>
		private void 全体を表示()
		{
			this.MinimumSize = new System.Drawing.Size(556, 457);
			this.ClientSize = new System.Drawing.Size(556, 457);
			this.情報ボックス.Location = new System.Drawing.Point(0, 384);
			this.情報ボックス.Size = new System.Drawing.Size(448, 18);
			this.コードメモリボックス.Visible = true;
			this.Panel2.Visible = true;
			this.プログレスバー.Location = new System.Drawing.Point(0, 384);
			this.プログレスバー.Size = new System.Drawing.Size(448, 18);
			this.チェックサムラベル.Location = new System.Drawing.Point(448, 385);
			this.チェックサムラベル.Size = new System.Drawing.Size(60, 18);
			this.チェックサムテキストボックス.Location = new System.Drawing.Point(508, 384);
			this.チェックサムテキストボックス.Size = new System.Drawing.Size(40, 18);
			Module1.ツールバー = false;
			this.MenuItem16.Checked = true;
			this.ツールバー表示ボタン.ImageIndex = 7;
			this.ツールバー表示ボタン.ImageList = this.ImageList1;
		}
		/// <summary>
		/// The toolbar button and MenuItem16 toggle the same way, so both stay in step through
		/// Module1.ツールバー.
		/// </summary>
		private void ツールバー表示ボタン_Click(object sender, System.EventArgs e)
		{
			if (Module1.ツールバー == false)
			{
				this.ツールバー表示();
			}
			else
			{
				this.全体を表示();
			}
		}
		private void MenuItem16_Click(object sender, System.EventArgs e)
		{
			if (Module1.ツールバー == false)
			{
				this.ツールバー表示();
			}
			else
			{
				this.全体を表示();
			}
		}
		/// <summary>
		/// With the prompt entry or an empty device name, the handler stops with message 1 before
		/// touching any buffer.
		/// </summary>
		private void MenuItem17_Click(object sender, System.EventArgs e)
		{
			if (this.デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)
			{
				Module1.情報ボックス背景色 = "注意";
				Module1.情報取得(1, ref Module1.情報);
				this.情報ボックス更新();
				this.詳細情報更新();
				return;
			}
			this.汎用バッファクリア();
			// Calibration and config bytes are reset to 255, the OSCCAL buffers to 0xffff (all
			// ones) and the device ID buffer to 0.
			Module1.OsccalH = 255;
			Module1.OsccalL = 255;
			Module1.BuOsccalH = 255;
			Module1.BuOsccalL = 255;
			Module1.ConfigH = 255;
			Module1.ConfigL = 255;
			Module1.デバイスＩＤバッファ = 0;
			// The current device name is written into slot [0, 1] of both history tables.
			Module1.履歴[0, 1] = Module1.デバイス名;
			Module1.デバイス履歴[0, 1] = Module1.デバイス名;
			Module1.ＯＳＣＣＡＬバッファ = 0xffff;
			Module1.バックアップＯＳＣＣＡＬバッファ = 0xffff;
			this.バッファクリア();
			this.コンフィグ初期化();
			// Definition files are re-read before コンフィグ更新 and the grid clears. The checksum is
			// recomputed near the end so its box matches the cleared buffers.
			this.デバイス定義ファイル読み込み();
			this.コンフィグ定義ファイル読み込み();
			this.コンフィグ更新();
			this.コードメモリグリッドクリア();
			this.データメモリグリッドクリア();
			this.バッファクリア();
			this.ユーザーＩＤ更新();
			Module1.チェックサム計算();
			this.チェックサムテキストボックス.Text = Module1.チェックサム;
			this.デバイス情報更新();
		}
		private void MenuItem19_Click(object sender, System.EventArgs e)
		{
			// Copies the whole detail text to the clipboard as a string.
			Clipboard.SetDataObject(this.詳細情報.Text);
		}
		private void MenuItem20_Click(object sender, System.EventArgs e)
		{
			this.詳細情報.Text = "";
		}
		private void MenuItem21_Click(object sender, System.EventArgs e)
		{
			// The dialog opens modally, so the handler waits until it closes.
			Form6 dialog = new Form6();
			Module1.カレントディレクトリ = Module1.カレントディレクトリ;
			dialog.ShowDialog();
		}
		private void MenuItem22_Click(object sender, System.EventArgs e)
		{
			Form5 dialog = new Form5();
			Module1.カレントディレクトリ = Module1.カレントディレクトリ;
			dialog.ShowDialog();
		}
		/// <summary>
		/// Runs on every edit but acts only when the text length is 3 on core 12 or 4 on core 14,
		/// so partial entries are ignored without a message.
		/// </summary>
		private void コンフィグワード１テキスト_TextChanged(object sender, System.EventArgs e)
		{
			int charCode;
			string text;
			int length = 0;
			if (Module1.コアタイプ == 12)
			{
				length = 3;
			}
			if (Module1.コアタイプ == 14)
			{
				length = 4;
			}
			text = this.コンフィグワード１テキスト.Text;
			if (Strings.Len(text) != length)
			{
				return;
			}
			int first = 1;
			int last = length;
			int position;
			for (position = first; position <= last; position = checked(position + 1))
			{
				charCode = Strings.Asc(Strings.Mid(text, position, 1));
				// Each character must be ASCII 0–9 (48–57), A–F (65–70) or a–f (97–102). The first
				// bad character posts message 191 and leaves the stored configuration unchanged.
				if (charCode >= 48 & charCode <= 57 | charCode >= 65 & charCode <= 70 | charCode >= 97 & charCode <= 102)
				{
				}
				else
				{
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(191, ref Module1.情報);
					this.情報ボックス更新();
					return;
				}
			}
			Module1.情報ボックス背景色 = "情報";
			// Six language codes have their own message. Any other code leaves Module1.情報 as it
			// was when the refresh calls run.
			if (Operators.CompareString(Module1.言語, "ja", false) == 0)
			{
				Module1.情報 = "コンフィグワードが" + this.コンフィグワード１テキスト.Text + "hに設定されています。";
			}
			if (Operators.CompareString(Module1.言語, "en", false) == 0)
			{
				Module1.情報 = "Configuration word is set to " + this.コンフィグワード１テキスト.Text + "h .";
			}
			if (Operators.CompareString(Module1.言語, "es", false) == 0)
			{
				Module1.情報 = "Palabra de conf. puesta a " + this.コンフィグワード１テキスト.Text + "h .";
			}
			if (Operators.CompareString(Module1.言語, "cn", false) == 0)
			{
				Module1.情報 = "配置字设定是" + this.コンフィグワード１テキスト.Text + "h.";
			}
			if (Operators.CompareString(Module1.言語, "uk", false) == 0)
			{
				Module1.情報 = "Конфігураційне слово встановлено в " + this.コンフィグワード１テキスト.Text + "h .";
			}
			if (Operators.CompareString(Module1.言語, "hr", false) == 0)
			{
				Module1.情報 = "Configuration word is set to " + this.コンフィグワード１テキスト.Text + "h .";
			}
			this.情報ボックス更新();
			this.詳細情報更新();
			// Converting "&H" + text parses the text as hex, so "3FF4" gives 16372. The value goes
			// into both コンフィグ１ and コンフィグバッファ. The config view, user IDs, checksum and device info
			// are then refreshed in that order.
			Module1.コンフィグ１ = Conversions.ToInteger("&H" + this.コンフィグワード１テキスト.Text);
			Module1.コンフィグバッファ = Module1.コンフィグ１;
			this.コンフィグ並び替え();
			this.ユーザーＩＤ更新();
			Module1.チェックサム計算();
			this.チェックサムテキストボックス.Text = Module1.チェックサム;
			this.デバイス情報更新();
		}
		/// <summary>
		/// Ignored when the device has neither OSCCAL area. Length and mask follow the core type: 3
		/// digits with 4095 (0xFFF) on core 12, 4 digits with 16383 (0x3FFF) on core 14.
		/// </summary>
		private void ＯＳＣＣＡＬテキスト_TextChanged(object sender, System.EventArgs e)
		{
			if (Module1.ＯＳＣＣＡＬサイズ == 0 & Module1.ＯＳＣＣＡＬ１サイズ == 0)
			{
				return;
			}
			int mask = 0;
			int charCode;
			string text;
			int length = 0;
			if (Module1.コアタイプ == 12)
			{
				length = 3;
				mask = 4095;
			}
			if (Module1.コアタイプ == 14)
			{
				length = 4;
				mask = 16383;
			}
			text = this.ＯＳＣＣＡＬテキスト.Text;
			if (Strings.Len(text) != length)
			{
				return;
			}
			int first = 1;
			int last = length;
			int position;
			for (position = first; position <= last; position = checked(position + 1))
			{
				charCode = Strings.Asc(Strings.Mid(text, position, 1));
				if (charCode >= 48 & charCode <= 57 | charCode >= 65 & charCode <= 70 | charCode >= 97 & charCode <= 102)
				{
				}
				else
				{
					Module1.情報ボックス背景色 = "注意";
					Module1.情報取得(191, ref Module1.情報);
					this.情報ボックス更新();
					return;
				}
			}
			// Only ＯＳＣＣＡＬサイズ leads to a store. A part with just ＯＳＣＣＡＬ１サイズ passes validation but
			// nothing is saved.
			if (Module1.ＯＳＣＣＡＬサイズ > 0)
			{
				Module1.情報ボックス背景色 = "情報";
				if (Operators.CompareString(Module1.言語, "ja", false) == 0)
				{
					// The message shows the masked value. On core 14, "F480" is 0xF480 = 62592,
					// which masks to 0x3480 = 13440.
					Module1.情報 = "周波数補正値が" + Module1.Dec2Hex(Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬテキスト.Text) & mask, length) + "hに設定されています。";
				}
				if (Operators.CompareString(Module1.言語, "en", false) == 0)
				{
					Module1.情報 = "OSCCAL value is set to " + Module1.Dec2Hex(Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬテキスト.Text) & mask, length) + "h .";
				}
				if (Operators.CompareString(Module1.言語, "es", false) == 0)
				{
					Module1.情報 = "El valor de OSCCAL se puso a " + Module1.Dec2Hex(Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬテキスト.Text) & mask, length) + "h .";
				}
				if (Operators.CompareString(Module1.言語, "cn", false) == 0)
				{
					Module1.情報 = "内部振荡器校准值设定是" + Module1.Dec2Hex(Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬテキスト.Text) & mask, length) + "h.";
				}
				if (Operators.CompareString(Module1.言語, "uk", false) == 0)
				{
					Module1.情報 = "Значення OSCCAL встановоено в " + Module1.Dec2Hex(Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬテキスト.Text) & mask, length) + "h .";
				}
				if (Operators.CompareString(Module1.言語, "hr", false) == 0)
				{
					Module1.情報 = "OSCCAL value is set to " + Module1.Dec2Hex(Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬテキスト.Text) & mask, length) + "h .";
				}
				this.情報ボックス更新();
				this.詳細情報更新();
				// The buffer and 一時ＯＳＣＣＡＬ keep the unmasked value (62592 in that example).
				// 一時ＯＳＣＣＡＬ is the value すべて書き込む１４Ｃ programs into the last program word.
				Module1.ＯＳＣＣＡＬバッファ = Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬテキスト.Text);
				Module1.一時ＯＳＣＣＡＬ = Module1.ＯＳＣＣＡＬバッファ;
				this.デバイス情報更新();
			}
		}
    }
}
