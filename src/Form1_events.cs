/*
 * Handles the form's configuration combo boxes, its file and device history lists, the progress
 * bar, COM port probing and hardware selection, all through shared state in Module1. Each
 * configuration combo box stores the chosen option's name, and コンフィグビット再計算 turns that name into
 * new configuration word values by looking it up in the コンフィグワード table. History clicks copy a
 * stored row back into the device selectors and the current file, then run the full reload
 * sequence in ファイル履歴による更新. Choosing a programmer runs a search and then either keeps the hardware
 * selection or resets it to a localized placeholder.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using VB = Microsoft.VisualBasic;
using System.Threading;

namespace PICProg4U
{
public partial class Form1
{
	/// <summary>
	/// Each handler for ComboBox11 to ComboBox25 stores the selected item's text in the shared
	/// Module1.コンフィグビット名 before recalculating, because コンフィグビット再計算 reads only that shared name.
	/// </summary>
	private void ComboBox11_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox11.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox12_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox12.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox13_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox13.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox14_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox14.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox15_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox15.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox16_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox16.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox17_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox17.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox18_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox18.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox19_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox19.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox20_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox20.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox21_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox21.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox22_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox22.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox23_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox23.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox24_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox24.SelectedItem);
		コンフィグビット再計算();
	}

	private void ComboBox25_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.コンフィグビット名 = Conversions.ToString(ComboBox25.SelectedItem);
		コンフィグビット再計算();
	}

	/// <summary>
	/// Scans rows 0 to 50 of コンフィグワード for every row whose column 5 matches the selected name
	/// exactly, using a case-sensitive comparison. For each match it clears the bits of the column
	/// 6 mask and adds the column 7 value. Core type 12 updates only コンフィグ, and core type 14 picks
	/// the word from column 2. Other core types change nothing in the loop, but the CONFIG2 mask
	/// step below still runs.
	/// </summary>
	public void コンフィグビット再計算()
	{
		for (int i = 0; i <= 50; i++)
		{
			if (Operators.CompareString(Module1.コンフィグワード[i, 5], Module1.コンフィグビット名, false) != 0)
			{
				continue;
			}
			if (Module1.コアタイプ == 12)
			{
				// Worked example: if コンフィグ is 0x3FFF, the mask is 0x0003 and the value is 0x0001,
				// then (0x3FFF & ~0x3) + 1 gives 0x3FFD. The sum is rounded from double, and the
				// checked cast throws OverflowException if it falls outside the int range.
				Module1.コンフィグ = checked((int)Math.Round((Module1.コンフィグ & ~Conversions.ToLong(Module1.コンフィグワード[i, 6])) + Conversions.ToDouble(Module1.コンフィグワード[i, 7])));
			}
			if (Module1.コアタイプ == 14)
			{
				if (Operators.CompareString(Module1.コンフィグワード[i, 2], "CONFIG1", false) == 0)
				{
					Module1.コンフィグ = checked((int)Math.Round((Module1.コンフィグ & ~Conversions.ToLong(Module1.コンフィグワード[i, 6])) + Conversions.ToDouble(Module1.コンフィグワード[i, 7])));
				}
				if (Operators.CompareString(Module1.コンフィグワード[i, 2], "CONFIG2", false) == 0)
				{
					Module1.コンフィグ２ = checked((int)Math.Round((Module1.コンフィグ２ & ~Conversions.ToLong(Module1.コンフィグワード[i, 6])) + Conversions.ToDouble(Module1.コンフィグワード[i, 7])));
				}
			}
		}
		// (x & ~m) | m equals x | m, so the CONFIG2 mask bits are forced to 1 for every core type.
		// For example, x = 0x1234 and m = 0x0F00 give 0x1F34.
		Module1.コンフィグ２ = (Module1.コンフィグ２ & ~Module1.コンフィグ２マスク) | Module1.コンフィグ２マスク;
		デバイス情報更新();
		// Takes focus away from the combo box that triggered the change.
		this.ActiveControl = null;
	}

	/// <summary>
	/// Resets the device information labels to their empty or default text, hides all 25 label and
	/// combo box pairs, and empties every combo box's item list.
	/// </summary>
	private void コンフィグ初期化()
	{
		デバイス名ラベル.Text = "デバイス名";
		メモリタイプラベル.Text = "";
		データメモリサイズラベル.Text = "";
		デバイスＩＤラベル.Text = "";
		リビジョン番号ラベル.Text = "";
		ＯＳＣＣＡＬラベル.Text = "";
		ＯＳＣＣＡＬ２ラベル.Text = "";

		Control[] labels = {
			Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10,
			Label11, Label12, Label13, Label14, Label15, Label16, Label17, Label18, Label19, Label20,
			Label21, Label22, Label23, Label24, Label25
		};
		foreach (Control label in labels)
		{
			label.Visible = false;
		}

		ComboBox[] comboBoxes = {
			ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5, ComboBox6, ComboBox7, ComboBox8, ComboBox9, ComboBox10,
			ComboBox11, ComboBox12, ComboBox13, ComboBox14, ComboBox15, ComboBox16, ComboBox17, ComboBox18, ComboBox19, ComboBox20,
			ComboBox21, ComboBox22, ComboBox23, ComboBox24, ComboBox25
		};
		foreach (ComboBox comboBox in comboBoxes)
		{
			comboBox.Visible = false;
		}
		foreach (ComboBox comboBox in comboBoxes)
		{
			comboBox.Items.Clear();
		}
	}

	/// <summary>
	/// Draws a bar on a new Bitmap whose width is pic.Width * sngPercent, so sngPercent is a
	/// fraction from 0 to 1. The percentage text is placed about 12 pixels left of and 8 pixels
	/// above the center of the picture box.
	/// </summary>
	public void プログレスバー表示(PictureBox pic, float sngPercent, Brush ForeColor, bool fBorderCase = false)
	{
		Rectangle bar = new Rectangle(0, 0, checked((int)Math.Round((double)(float)(pic.Width * sngPercent))), pic.Height);
		pic.BackColor = Color.DarkOliveGreen;
		pic.Image = new Bitmap(pic.Width, pic.Height);
		Graphics g = Graphics.FromImage(pic.Image);

		// The value is rounded to the nearest whole percent. Without fBorderCase, 0 is shown as 1
		// and 100 as 99; for example, 0.004 gives 0 and is shown as 1%, and 0.996 gives 100 and is
		// shown as 99%. So 0% and 100% appear only when fBorderCase is true.
		double percent = Conversion.Int(100f * sngPercent + 0.5);
		if (percent == 0)
		{
			if (!fBorderCase)
			{
				percent = 1;
			}
		}
		else if (percent == 100 && !fBorderCase)
		{
			percent = 99;
		}
		string text = Strings.Format(percent, "") + "%";

		g.FillRectangle(ForeColor, bar);
		int x = checked((int)Math.Round(pic.Width / 2d - 12d));
		int y = checked((int)Math.Round(pic.Height / 2d - 8d));
		g.DrawString(text, this.Font, Brushes.White, (float)x, (float)y);
		g.Dispose();
	}

	/// <summary>
	/// Each label starts with a two-character "n " prefix. Mid from position 3 strips it before the
	/// text moves down one slot, so "2 C:\a.hex" becomes "3 C:\a.hex". The oldest text, in slot 5,
	/// is dropped.
	/// </summary>
	private void ファイル履歴更新()
	{
		履歴５.Text = "5 " + Strings.Mid(履歴４.Text, 3, Strings.Len(履歴４.Text) - 2);
		履歴４.Text = "4 " + Strings.Mid(履歴３.Text, 3, Strings.Len(履歴３.Text) - 2);
		履歴３.Text = "3 " + Strings.Mid(履歴２.Text, 3, Strings.Len(履歴２.Text) - 2);
		履歴２.Text = "2 " + Strings.Mid(履歴１.Text, 3, Strings.Len(履歴１.Text) - 2);
		// Columns hold the device family text, the device text, the file path and the hex file
		// name. Rows are copied from 5 down to 1 so each row is read before it is overwritten. Row
		// 0, which holds the pending entry, is copied to row 1 and keeps its own value.
		for (int column = 0; column <= 3; column++)
		{
			for (int row = 5; row >= 1; row--)
			{
				Module1.履歴[row, column] = Module1.履歴[row - 1, column];
			}
		}
		// After the shift, row 0 and row 1 hold the same path, which becomes the newest label.
		履歴１.Text = "1 " + Module1.履歴[0, 2];
	}

	/// <summary>
	/// Leaves each label with only its number prefix, which ファイル履歴更新 relies on, and blanks all six
	/// rows, including the pending row 0.
	/// </summary>
	private void 履歴をクリア_Click(object sender, EventArgs e)
	{
		履歴５.Text = "5 ";
		履歴４.Text = "4 ";
		履歴３.Text = "3 ";
		履歴２.Text = "2 ";
		履歴１.Text = "1 ";
		for (int i = 0; i <= 5; i++)
		{
			Module1.履歴[i, 0] = "";
			Module1.履歴[i, 1] = "";
			Module1.履歴[i, 2] = "";
			Module1.履歴[i, 3] = "";
		}
	}

	/// <summary>
	/// Works like ファイル履歴更新 but with two columns, family and device. Label 1 shows row 1's device
	/// text, which after the shift is the value previously in row 0.
	/// </summary>
	private void デバイス履歴更新()
	{
		デバイス履歴５.Text = "5 " + Strings.Mid(デバイス履歴４.Text, 3, Strings.Len(デバイス履歴４.Text) - 2);
		デバイス履歴４.Text = "4 " + Strings.Mid(デバイス履歴３.Text, 3, Strings.Len(デバイス履歴３.Text) - 2);
		デバイス履歴３.Text = "3 " + Strings.Mid(デバイス履歴２.Text, 3, Strings.Len(デバイス履歴２.Text) - 2);
		デバイス履歴２.Text = "2 " + Strings.Mid(デバイス履歴１.Text, 3, Strings.Len(デバイス履歴１.Text) - 2);
		for (int column = 0; column <= 1; column++)
		{
			for (int row = 5; row >= 1; row--)
			{
				Module1.デバイス履歴[row, column] = Module1.デバイス履歴[row - 1, column];
			}
		}
		デバイス履歴１.Text = "1 " + Module1.デバイス履歴[1, 1];
	}

	private void デバイス履歴をクリア_Click(object sender, EventArgs e)
	{
		デバイス履歴５.Text = "5 ";
		デバイス履歴４.Text = "4 ";
		デバイス履歴３.Text = "3 ";
		デバイス履歴２.Text = "2 ";
		デバイス履歴１.Text = "1 ";
		for (int i = 0; i <= 5; i++)
		{
			Module1.デバイス履歴[i, 0] = "";
			Module1.デバイス履歴[i, 1] = "";
		}
	}

	/// <summary>
	/// Buffers and grids are cleared before the file is read, and the displays are refreshed only
	/// after reading. The checksum is computed before it is copied into the text box.
	/// </summary>
	private void ファイル履歴による更新()
	{
		バッファクリア();
		コードメモリグリッドクリア();
		データメモリグリッドクリア();
		読み込み処理();
		ファイル履歴更新();
		コードメモリグリッド表示更新();
		データメモリグリッド表示更新();
		コンフィグ並び替え();
		ユーザーＩＤ更新();
		Module1.チェックサム計算();
		チェックサムテキストボックス.Text = Module1.チェックサム;
		デバイス情報更新();
		Module1.情報取得(100, ref Module1.情報);
		Module1.情報ボックス背景色 = "情報";
		情報ボックス更新();
		詳細情報更新();
	}

	/// <summary>
	/// Indexes 1 to 5 come from the history labels, and an empty path does nothing. Only column 2
	/// of row 0 is written here; the other columns of row 0 keep their earlier values and are
	/// shifted along with it. The clicked entry also stays in the list, one row further down,
	/// unless it was in row 5.
	/// </summary>
	private void ファイル履歴を開く(int index)
	{
		if (string.IsNullOrEmpty(Module1.履歴[index, 2]))
		{
			return;
		}
		Module1.MyFile = Module1.履歴[index, 2];
		種類を選択.Text = Module1.履歴[index, 0];
		デバイスを選択.Text = Module1.履歴[index, 1];
		Module1.ヘキサファイル名 = Module1.履歴[index, 3];
		バッファクリア();
		Module1.履歴[0, 2] = Module1.MyFile;
		ファイル履歴による更新();
	}

	private void 履歴１_Click(object sender, EventArgs e)
	{
		ファイル履歴を開く(1);
	}

	private void 履歴２_Click(object sender, EventArgs e)
	{
		ファイル履歴を開く(2);
	}

	private void 履歴３_Click(object sender, EventArgs e)
	{
		ファイル履歴を開く(3);
	}

	private void 履歴４_Click(object sender, EventArgs e)
	{
		ファイル履歴を開く(4);
	}

	private void 履歴５_Click(object sender, EventArgs e)
	{
		ファイル履歴を開く(5);
	}

	/// <summary>
	/// Only restores the two selector texts; unlike file history, it does not reload anything.
	/// </summary>
	private void デバイス履歴を選択(int index)
	{
		if (string.IsNullOrEmpty(Module1.デバイス履歴[index, 0]))
		{
			return;
		}
		種類を選択.Text = Module1.デバイス履歴[index, 0];
		デバイスを選択.Text = Module1.デバイス履歴[index, 1];
	}

	private void デバイス履歴１_Click(object sender, EventArgs e)
	{
		デバイス履歴を選択(1);
	}

	private void デバイス履歴２_Click(object sender, EventArgs e)
	{
		デバイス履歴を選択(2);
	}

	private void デバイス履歴３_Click(object sender, EventArgs e)
	{
		デバイス履歴を選択(3);
	}

	private void デバイス履歴４_Click(object sender, EventArgs e)
	{
		デバイス履歴を選択(4);
	}

	private void デバイス履歴５_Click(object sender, EventArgs e)
	{
		デバイス履歴を選択(5);
	}

	/// <summary>
	/// Returns true only if the port opens at 115200 baud, 8N1, with a 4096 buffer and then closes
	/// without an exception. It does not change Module1.ポートオープン.
	/// </summary>
	public bool ＣＯＭポートは有効か(int ComPort)
	{
		bool result;
		try
		{
			Module1.ＣＯＭポート.Open(ComPort, 115200, 8, Module1.Rs232.DataParity.Parity_None, Module1.Rs232.DataStopBit.StopBit_1, 4096);
			Module1.ＣＯＭポート.Close();
			result = true;
		}
		catch (Exception)
		{
			result = false;
		}
		return result;
	}

	/// <summary>
	/// Closes any port tracked by ポートオープン, opens the given port and sends "AT\r". After waiting 200
	/// ms and processing pending UI messages, it reads one byte: a reply returns true, and a read
	/// exception returns false. In both cases the port is closed again.
	/// </summary>
	public bool モデム接続か(int ポート番号)
	{
		if (Module1.ポートオープン)
		{
			Module1.ＣＯＭポート.Close();
			Module1.ポートオープン = false;
		}
		bool result;
		try
		{
			Module1.ＣＯＭポート.Open(ポート番号, 115200, 8, Module1.Rs232.DataParity.Parity_None, Module1.Rs232.DataStopBit.StopBit_1, 4096);
			Module1.ＣＯＭポート.Write("AT\r");
			Thread.Sleep(200);
			Application.DoEvents();
			try
			{
				Module1.ＣＯＭポート.Read(1);
				Module1.ＣＯＭポート.ClearInputBuffer();
				Module1.ＣＯＭポート.Close();
				Module1.ポートオープン = false;
				result = true;
			}
			catch (Exception)
			{
				Module1.ＣＯＭポート.Close();
				Module1.ポートオープン = false;
				result = false;
			}
		}
		catch (Exception)
		{
			// List items are zero-based, so port 1 unchecks item 0. The message for code 25 is
			// then shown.
			ＣＯＭポート選択.SetItemChecked(ポート番号 - 1, false);
			Module1.情報取得(25, ref Module1.情報);
			Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
			result = false;
		}
		return result;
	}

	/// <summary>
	/// Stores the chosen text first, then returns early when the two hardware controls already
	/// agree, so an already-synced selection does not rerun the search.
	/// </summary>
	private void ハードウェアの選択_SelectedIndexChanged(object sender, EventArgs e)
	{
		Module1.ハードウェア = Conversions.ToString(ハードウェアの選択.SelectedItem);
		if (Operators.ConditionalCompareObjectEqual(ハードウェアの選択.SelectedItem, ハードウェアの選択メニュー.SelectedItem, false))
		{
			return;
		}
		// Matches the item against its Japanese, English, Spanish, Chinese and Ukrainian names.
		// JDM maps to hardware number 2 and RCD to 1, and both show message 26 and run ＪＤＭを検索.
		if (Operators.CompareString(Module1.ハードウェア, "ＪＤＭプログラマ", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "JDM Programmer", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "Programador JDM", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "JDM编程器", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "JDM програматор", false) == 0)
		{
			Module1.ハードウェア番号 = 2;
			Module1.情報取得(26, ref Module1.情報);
			Module1.情報ボックス背景色 = "情報";
			情報ボックス更新();
			詳細情報更新();
			ＪＤＭを検索();
		}
		if (Operators.CompareString(Module1.ハードウェア, "ＲＣＤライタ", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "RCD Programmer", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "Programador RCD", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "RCD编程器", false) == 0
			|| Operators.CompareString(Module1.ハードウェア, "RCD програматор", false) == 0)
		{
			Module1.ハードウェア番号 = 1;
			Module1.情報取得(26, ref Module1.情報);
			Module1.情報ボックス背景色 = "情報";
			情報ボックス更新();
			詳細情報更新();
			ＪＤＭを検索();
		}
		// When the search succeeds, the selection is copied to the menu and the programmer, and
		// the family selector gets a localized prompt; "hr" uses the English text. The device list
		// is then cleared and hidden.
		if (Module1.ＪＤＭ発見)
		{
			ハードウェアの選択メニュー.SelectedItem = Module1.ハードウェア;
			Module1.プログラマ = Module1.ハードウェア;
			if (Operators.CompareString(Module1.言語, "ja", false) == 0)
			{
				種類を選択.Text = "デバイスの種類";
			}
			if (Operators.CompareString(Module1.言語, "en", false) == 0)
			{
				種類を選択.Text = "Device Family";
			}
			if (Operators.CompareString(Module1.言語, "es", false) == 0)
			{
				種類を選択.Text = "Flia. de dispositivos";
			}
			if (Operators.CompareString(Module1.言語, "cn", false) == 0)
			{
				種類を選択.Text = "器件系列";
			}
			if (Operators.CompareString(Module1.言語, "uk", false) == 0)
			{
				種類を選択.Text = "Родина пристроїв";
			}
			if (Operators.CompareString(Module1.言語, "hr", false) == 0)
			{
				種類を選択.Text = "Device Family";
			}
			デバイスを選択.Items.Clear();
			デバイスを選択.Visible = false;
			Module1.デバイス名 = "";
			デバイス情報更新();
		}
		else
		{
			// When the search fails, the hardware name and number are cleared and both controls
			// are reset to the localized placeholder. A language code outside the six listed
			// leaves both controls unchanged.
			Module1.ハードウェア = "";
			Module1.ハードウェア番号 = 0;
			if (Operators.CompareString(Module1.言語, "ja", false) == 0)
			{
				ハードウェアの選択.SelectedItem = "ハードウェアの選択";
				ハードウェアの選択メニュー.SelectedItem = "ハードウェアの選択";
				Module1.プログラマ = "";
			}
			if (Operators.CompareString(Module1.言語, "en", false) == 0)
			{
				ハードウェアの選択.SelectedItem = "Select Hardware";
				ハードウェアの選択メニュー.SelectedItem = "Select Hardware";
				Module1.プログラマ = "";
			}
			if (Operators.CompareString(Module1.言語, "es", false) == 0)
			{
				ハードウェアの選択.SelectedItem = "Escoger Programador";
				ハードウェアの選択メニュー.SelectedItem = "Escoger Programador";
				Module1.プログラマ = "";
			}
			if (Operators.CompareString(Module1.言語, "cn", false) == 0)
			{
				ハードウェアの選択.SelectedItem = "选择编程器";
				ハードウェアの選択メニュー.SelectedItem = "选择编程器";
				Module1.プログラマ = "";
			}
			if (Operators.CompareString(Module1.言語, "uk", false) == 0)
			{
				ハードウェアの選択.SelectedItem = "Вибрати Hardware";
				ハードウェアの選択メニュー.SelectedItem = "Вибрати Hardware";
				Module1.プログラマ = "";
			}
			if (Operators.CompareString(Module1.言語, "hr", false) == 0)
			{
				ハードウェアの選択.SelectedItem = "Select Hardware";
				ハードウェアの選択メニュー.SelectedItem = "Select Hardware";
				Module1.プログラマ = "";
			}
		}
		this.ActiveControl = null;
	}
}
}
