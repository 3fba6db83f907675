/*
 * Fills the form's memory and ID text boxes with hex listings whose layout depends on
 * Module1.コアタイプ (12, 14 or 16). コードメモリグリッドクリア lays out a code grid filled with erased values,
 * eight words per row. データメモリグリッド表示更新 dumps Module1.データバッファ as hex plus a character column. The
 * user-ID methods reset, mask and display the byte pairs in Module1.ユーザーＩＤ, and サムＩＤ reads the ID
 * boxes back, so its result reflects whatever was last written there. All state is shared through
 * Module1 statics rather than passed as arguments.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using System.Drawing.Printing;
using System.Timers;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PICProg4U
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Builds one row per eight words: a hex address, eight erased-word values and a dot
		/// column, ending in CRLF. The row count is Module1.コードメモリサイズ / 8 passed through
		/// Math.Round, so 512 gives 64 rows ending at address 504 (1F8), while a size of 20 gives
		/// 2.5, which rounds to even as 2 rows. Core types other than 12, 14 and 16 return without
		/// touching the box.
		/// </summary>
		public void コードメモリグリッドクリア()
		{
			int m;
			string text;
			int num;
			string text2;
			int num2;
			int num3;
			int num4;
			TextBox コードメモリボックス = this.コードメモリボックス;
			if (Module1.コアタイプ == 12)
			{
				num = Conversions.ToInteger(Math.Round(unchecked(Module1.コードメモリサイズ / 8.0)));
				text = "";
				num2 = 0;
				num4 = num - 1;
				num3 = num2;
				while (num3 <= num4)
				{
					// The row address is the row index times eight, written with three hex digits
					// for core 12; cores 14 and 16 use four and six digits.
					text2 = Module1.Dec2Hex(checked(num3 * 8), 3);
					text = checked(text + " " + text2 + ":");
					m = 0;
					do
					{
						text = checked(text + " FFF");
						m++;
					}
					while (m <= 7);
					text = checked(text + "････････････････\r\n");
					// The box is reassigned after every row, so it holds the whole text built so
					// far rather than just the last row.
					コードメモリボックス.Text = text;
					num3++;
				}
			}
			else if (Module1.コアタイプ == 14)
			{
				num = Conversions.ToInteger(Math.Round(unchecked(Module1.コードメモリサイズ / 8.0)));
				text = "";
				num2 = 0;
				num4 = num - 1;
				num3 = num2;
				while (num3 <= num4)
				{
					text2 = Module1.Dec2Hex(checked(num3 * 8), 4);
					text = checked(text + " " + text2 + ":");
					コードメモリボックス.Text = text;
					m = 0;
					do
					{
						text = checked(text + " 3FFF");
						m++;
					}
					while (m <= 7);
					text = checked(text + "････････････････\r\n");
					コードメモリボックス.Text = text;
					num3++;
				}
			}
			else
			{
				if (Module1.コアタイプ != 16)
				{
					return;
				}
				num = Conversions.ToInteger(Math.Round(unchecked(Module1.コードメモリサイズ / 8.0)));
				text = "";
				num2 = 0;
				num4 = num - 1;
				num3 = num2;
				while (num3 <= num4)
				{
					text2 = Module1.Dec2Hex(checked(num3 * 8), 6);
					text = checked(text + " " + text2 + ":");
					コードメモリボックス.Text = text;
					m = 0;
					do
					{
						text = checked(text + " FFFF");
						m++;
					}
					while (m <= 7);
					text = checked(text + "････････････････\r\n");
					コードメモリボックス.Text = text;
					num3++;
				}
			}
		}

		/// <summary>
		/// Only core 14 is rendered; other core types leave the box unchanged. num walks
		/// Module1.データバッファ from index 0 across all rows, so row r covers bytes 8r to 8r+7, and the
		/// box is assigned once at the end.
		/// </summary>
		public void データメモリグリッド表示更新()
		{
			int num = 0;
			string text;
			int num2;
			int num3;
			int num4;
			string text2;
			int num5;
			TextBox データメモリボックス = this.データメモリボックス;
			if (Module1.コアタイプ == 14)
			{
				text2 = "";
				num3 = Conversions.ToInteger(Math.Round(unchecked(Module1.データメモリサイズ / 8.0)));
				num4 = num3 - 1;
				num2 = 0;
				while (num2 <= num4)
				{
					text2 = checked(text2 + " " + Module1.Dec2Hex(checked(num2 * 8), 4) + ":");
					// The character column is rebuilt for each row in the shared Module1.アスキーコード.
					Module1.アスキーコード = "";
					num5 = 1;
					do
					{
						text = "";
						if (Operators.ConditionalCompareObjectEqual(Module1.Dec2Hex(Module1.データバッファ[num], 2), "", false))
						{
							text = " FF" + text;
						}
						else if (Operators.ConditionalCompareObjectNotEqual(Module1.Dec2Hex(Module1.データバッファ[num], 2), "", false))
						{
							text = Module1.Dec2Hex(Module1.データバッファ[num], 2);
						}
						// Keeps at most the first two characters of each cell.
						text = Strings.Mid(text, 1, 2);
						text2 = checked(text2 + " " + text);
						// Bytes below 33, including space and control codes, print as a dot; other
						// bytes print as their character, so 0x41 shows as 41 in the hex cells and
						// as A here.
						if (Module1.データバッファ[num] < 33)
						{
							Module1.アスキーコード = checked(Module1.アスキーコード + "･");
						}
						else
						{
							Module1.アスキーコード = checked(Module1.アスキーコード + Conversions.ToString(Strings.ChrW(Module1.データバッファ[num])));
						}
						num = checked(num + 1);
						num5 = checked(num5 + 1);
					}
					while (num5 <= 8);
					text2 = checked(text2 + " " + Module1.アスキーコード + "\r\n");
					num2++;
				}
				データメモリボックス.Text = text2;
			}
		}

		public void データメモリグリッドクリア()
		{
		}

		/// <summary>
		/// Sets entries 0 to 7 of Module1.ユーザーＩＤ to 255, which is all bits set.
		/// </summary>
		private void ユーザーＩＤ初期化()
		{
			int num = 0;
			do
			{
				Module1.ユーザーＩＤ[num] = 255;
				num++;
			}
			while (num <= 7);
		}

		/// <summary>
		/// Chooses a display mask and hex width for each core type, then shows each ID word as mask
		/// &amp; (high byte * 256 + low byte), taken from consecutive pairs in Module1.ユーザーＩＤ. Only
		/// core 16 enables ＩＤ５ to ＩＤ８ and reads entries 8 to 15; the other cores leave those four
		/// boxes disabled and olive.
		/// </summary>
		private void ユーザーＩＤ更新()
		{
			ＩＤ５.Enabled = false;
			ＩＤ５.BackColor = Color.OliveDrab;
			ＩＤ６.Enabled = false;
			ＩＤ６.BackColor = Color.OliveDrab;
			ＩＤ７.Enabled = false;
			ＩＤ７.BackColor = Color.OliveDrab;
			ＩＤ８.Enabled = false;
			ＩＤ８.BackColor = Color.OliveDrab;
			if (Module1.コアタイプ == 12)
			{
				Module1.ユーザーＩＤマスク = 15;
			}
			if (Module1.コアタイプ == 14)
			{
				// Names matching any of these tests keep the 4-bit mask, while every other core-14
				// device gets 7 bits. In the patterns * matches any run and ? matches one
				// character, comparison is binary, and | evaluates every test.
				if (LikeOperator.LikeString(Module1.デバイス名, "PIC16F87*", CompareMethod.Binary) | LikeOperator.LikeString(Module1.デバイス名, "PIC16F84*", CompareMethod.Binary) | LikeOperator.LikeString(Module1.デバイス名, "PIC16F81*", CompareMethod.Binary) | Operators.CompareString(Module1.デバイス名, "PIC16F88", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F72", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F73", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F74", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F76", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F77", false) == 0 | LikeOperator.LikeString(Module1.デバイス名, "PIC16F7?7", CompareMethod.Binary))
				{
					Module1.ユーザーＩＤマスク = 15;
				}
				else
				{
					Module1.ユーザーＩＤマスク = 127;
				}
			}
			if (Module1.コアタイプ == 16)
			{
				ＩＤ５.Enabled = true;
				ＩＤ５.BackColor = Color.White;
				ＩＤ６.Enabled = true;
				ＩＤ６.BackColor = Color.White;
				ＩＤ７.Enabled = true;
				ＩＤ７.BackColor = Color.White;
				ＩＤ８.Enabled = true;
				ＩＤ８.BackColor = Color.White;
				Module1.ユーザーＩＤマスク = 255;
			}
			if (Module1.コアタイプ == 12)
			{
				// Single hex digit: the 4-bit mask keeps only the low nibble of the pair, so bytes
				// 255 and 255 give 15, shown as F.
				ＩＤ１.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[1] * 256 + Module1.ユーザーＩＤ[0]), 1);
				ＩＤ２.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[3] * 256 + Module1.ユーザーＩＤ[2]), 1);
				ＩＤ３.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[5] * 256 + Module1.ユーザーＩＤ[4]), 1);
				ＩＤ４.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[7] * 256 + Module1.ユーザーＩＤ[6]), 1);
			}
			if (Module1.コアタイプ == 14)
			{
				if (LikeOperator.LikeString(Module1.デバイス名, "PIC16F87*", CompareMethod.Binary) | LikeOperator.LikeString(Module1.デバイス名, "PIC16F84*", CompareMethod.Binary) | LikeOperator.LikeString(Module1.デバイス名, "PIC16F81*", CompareMethod.Binary) | Operators.CompareString(Module1.デバイス名, "PIC16F88", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F72", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F73", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F74", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F76", false) == 0 | Operators.CompareString(Module1.デバイス名, "PIC16F77", false) == 0 | LikeOperator.LikeString(Module1.デバイス名, "PIC16F7?7", CompareMethod.Binary))
				{
					ＩＤ１.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[1] * 256 + Module1.ユーザーＩＤ[0]), 1);
					ＩＤ２.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[3] * 256 + Module1.ユーザーＩＤ[2]), 1);
					ＩＤ３.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[5] * 256 + Module1.ユーザーＩＤ[4]), 1);
					ＩＤ４.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[7] * 256 + Module1.ユーザーＩＤ[6]), 1);
				}
				else
				{
					// Two hex digits for the 7-bit mask: with both bytes 255, 65535 & 127 = 127,
					// shown as 7F.
					ＩＤ１.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[1] * 256 + Module1.ユーザーＩＤ[0]), 2);
					ＩＤ２.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[3] * 256 + Module1.ユーザーＩＤ[2]), 2);
					ＩＤ３.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[5] * 256 + Module1.ユーザーＩＤ[4]), 2);
					ＩＤ４.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[7] * 256 + Module1.ユーザーＩＤ[6]), 2);
				}
			}
			if (Module1.コアタイプ == 16)
			{
				// Full-byte mask with width four: bytes 255 and 255 give 65535 & 255 = 255.
				ＩＤ１.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[1] * 256 + Module1.ユーザーＩＤ[0]), 4);
				ＩＤ２.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[3] * 256 + Module1.ユーザーＩＤ[2]), 4);
				ＩＤ３.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[5] * 256 + Module1.ユーザーＩＤ[4]), 4);
				ＩＤ４.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[7] * 256 + Module1.ユーザーＩＤ[6]), 4);
				ＩＤ５.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[9] * 256 + Module1.ユーザーＩＤ[8]), 4);
				ＩＤ６.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[11] * 256 + Module1.ユーザーＩＤ[10]), 4);
				ＩＤ７.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[13] * 256 + Module1.ユーザーＩＤ[12]), 4);
				ＩＤ８.Text = Module1.Dec2Hex(Module1.ユーザーＩＤマスク & checked(Module1.ユーザーＩＤ[15] * 256 + Module1.ユーザーＩＤ[14]), 4);
			}
		}

		/// <summary>
		/// Builds a VB hex literal from the last character of ＩＤ１ to ＩＤ４ and parses it into
		/// Module1.ＩＤ合計値. For example, texts ending in F, F, 0 and A give &amp;HFF0A = 65290. Boxes
		/// ＩＤ５ to ＩＤ８ are not included.
		/// </summary>
		public void サムＩＤ()
		{
			string[] value = new string[5];
			value[0] = "&H";
			value[1] = Strings.Right(ＩＤ１.Text, 1);
			value[2] = Strings.Right(ＩＤ２.Text, 1);
			value[3] = Strings.Right(ＩＤ３.Text, 1);
			value[4] = Strings.Right(ＩＤ４.Text, 1);
			Module1.ＩＤ合計値 = Conversions.ToInteger(string.Concat(value));
		}
	}
} // namespace PICProg4U
