/*
 * Reads and writes settings.ini, a UTF-8 text file of "key,value" lines in Module1.カレントディレクトリ, and
 * switches the display language from menu items. 設定ファイル読み込み copies values from the file into
 * shared Module1 fields, and 設定ファイル保存 writes those same fields back under the same key names. In
 * both methods, a Save… flag controls whether the keys that follow it are used or left blank.
 * Saving only replaces an existing file, moving it to settings.bak first. Errors are not thrown;
 * they are reported through message 41 or 42, fetched with Module1.情報取得.
 */
using System;
using System.IO;
using System.IO.Ports;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PICProg4U
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Fills Module1 settings from settings.ini, one line at a time. A missing or unreadable
		/// file does not stop the caller; it only produces warning message 41 and leaves the
		/// Module1 fields with whatever values they already had.
		/// </summary>
		public void 設定ファイル読み込み()
		{
			// With no file, nothing is read and the warning is shown in the info box instead of a
			// message box.
			if (!File.Exists(Module1.カレントディレクトリ + "\\settings.ini"))
			{
				Module1.情報取得(41, ref Module1.情報);
				this.詳細情報更新();
				Module1.情報ボックス背景色 = "警告";
				this.情報ボックス更新();
			}
			else
			{
				try
				{
					StreamReader streamReader = new StreamReader(Module1.カレントディレクトリ + "\\settings.ini", System.Text.Encoding.GetEncoding("UTF-8"));
					string text = streamReader.ReadLine();
					while (text != null)
					{
						// Limit -1 keeps every comma-separated field, and UBound gives the last
						// index. For "COM,3" the array is {"COM","3"} with UBound 1. Only array[1]
						// is ever used as the value, so anything after a second comma in a value
						// is dropped.
						string[] array = Strings.Split(text, ",", -1, CompareMethod.Binary);
						int num = 0;
						int num2 = Information.UBound(array, 1);
						// Every field on the line is compared with the key names, not just field
						// 0. For "COM,3", i=0 matches COM and sets the port to 3, and i=1 ("3")
						// matches nothing.
						for (int i = num; i <= num2; i = checked(i + 1))
						{
							string text2 = array[i];
							// CompareString with false is a binary, case-sensitive comparison that
							// returns 0 on equality, so "savelanguage" would not match.
							if (Operators.CompareString(text2, "SaveLanguage", false) == 0)
							{
								// ToBoolean turns "True"/"False" into a bool. A line with only a
								// key and no comma makes array[1] throw, which ends reading in the
								// catch block; lines read before that stay applied.
								Module1.使用言語を保存する = Conversions.ToBoolean(array[1]);
							}
							// The flag is checked at the moment the Language line is processed, so
							// SaveLanguage must come earlier in the file to take effect. 設定ファイル保存
							// writes the flags in that order.
							if (Module1.使用言語を保存する && Operators.CompareString(text2, "Language", false) == 0)
							{
								Module1.言語 = array[1];
							}
							if (Operators.CompareString(text2, "COM", false) == 0)
							{
								// Read whether or not any flag is set. A non-numeric value throws
								// and goes to the catch block.
								Module1.接続ポート番号 = Conversions.ToInteger(array[1]);
							}
							if (Operators.CompareString(text2, "SaveProgrammer", false) == 0)
							{
								Module1.使用プログラマを保存する = Conversions.ToBoolean(array[1]);
							}
							if (Module1.使用プログラマを保存する && Operators.CompareString(text2, "Programmer", false) == 0)
							{
								Module1.プログラマ = array[1];
							}
							if (Operators.CompareString(text2, "SaveDevice", false) == 0)
							{
								Module1.使用デバイス名を保存する = Conversions.ToBoolean(array[1]);
							}
							// The device keys are applied only while SaveDevice is true. Row
							// indexes 1 to 5 of デバイス履歴 match the numeric suffix of the key, with
							// column 0 holding the type and column 1 the name.
							if (Module1.使用デバイス名を保存する)
							{
								if (Operators.CompareString(text2, "DeviceType", false) == 0)
								{
									Module1.デバイス系列 = array[1];
								}
								if (Operators.CompareString(text2, "DeviceName", false) == 0)
								{
									Module1.デバイス名 = array[1];
								}
								if (Operators.CompareString(text2, "DeviceType1", false) == 0)
								{
									Module1.デバイス履歴[1, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceType2", false) == 0)
								{
									Module1.デバイス履歴[2, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceType3", false) == 0)
								{
									Module1.デバイス履歴[3, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceType4", false) == 0)
								{
									Module1.デバイス履歴[4, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceType5", false) == 0)
								{
									Module1.デバイス履歴[5, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceName1", false) == 0)
								{
									Module1.デバイス履歴[1, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceName2", false) == 0)
								{
									Module1.デバイス履歴[2, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceName3", false) == 0)
								{
									Module1.デバイス履歴[3, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceName4", false) == 0)
								{
									Module1.デバイス履歴[4, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceName5", false) == 0)
								{
									Module1.デバイス履歴[5, 1] = array[1];
								}
							}
							if (Operators.CompareString(text2, "SaveFileName", false) == 0)
							{
								Module1.使用ファイル名を保存する = Conversions.ToBoolean(array[1]);
							}
							// File history keys are gated the same way as the device keys, by
							// SaveFileName having been read as true earlier in the file.
							if (Module1.使用ファイル名を保存する)
							{
								if (Operators.CompareString(text2, "FileName", false) == 0)
								{
									Module1.MyFile = array[1];
								}
								if (Operators.CompareString(text2, "DeviceTypeF1", false) == 0)
								{
									Module1.履歴[0, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceTypeF2", false) == 0)
								{
									Module1.履歴[1, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceTypeF3", false) == 0)
								{
									Module1.履歴[2, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceTypeF4", false) == 0)
								{
									Module1.履歴[3, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceTypeF5", false) == 0)
								{
									Module1.履歴[4, 0] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceNameF1", false) == 0)
								{
									Module1.履歴[0, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceNameF2", false) == 0)
								{
									Module1.履歴[1, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceNameF3", false) == 0)
								{
									Module1.履歴[2, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceNameF4", false) == 0)
								{
									Module1.履歴[3, 1] = array[1];
								}
								if (Operators.CompareString(text2, "DeviceNameF5", false) == 0)
								{
									Module1.履歴[4, 1] = array[1];
								}
								if (Operators.CompareString(text2, "FullPathName1", false) == 0)
								{
									Module1.履歴[0, 2] = array[1];
								}
								if (Operators.CompareString(text2, "FullPathName2", false) == 0)
								{
									Module1.履歴[1, 2] = array[1];
								}
								if (Operators.CompareString(text2, "FullPathName3", false) == 0)
								{
									Module1.履歴[2, 2] = array[1];
								}
								if (Operators.CompareString(text2, "FullPathName4", false) == 0)
								{
									Module1.履歴[3, 2] = array[1];
								}
								if (Operators.CompareString(text2, "FullPathName5", false) == 0)
								{
									Module1.履歴[4, 2] = array[1];
								}
								if (Operators.CompareString(text2, "FileName1", false) == 0)
								{
									Module1.履歴[0, 3] = array[1];
								}
								if (Operators.CompareString(text2, "FileName2", false) == 0)
								{
									Module1.履歴[1, 3] = array[1];
								}
								if (Operators.CompareString(text2, "FileName3", false) == 0)
								{
									Module1.履歴[2, 3] = array[1];
								}
								if (Operators.CompareString(text2, "FileName4", false) == 0)
								{
									Module1.履歴[3, 3] = array[1];
								}
								if (Operators.CompareString(text2, "FileName5", false) == 0)
								{
									Module1.履歴[4, 3] = array[1];
								}
							}
						}
						// Reading stops at end of file, when ReadLine returns null. Keys absent
						// from the file leave their Module1 fields untouched.
						text = streamReader.ReadLine();
					}
					streamReader.Close();
				}
				catch (Exception ex)
				{
					// SetProjectError and ClearProjectError keep the VB runtime Err state in step
					// with the caught exception.
					ProjectData.SetProjectError(ex);
					Module1.情報取得(41, ref Module1.情報);
					Module1.情報ボックス背景色 = "警告";
					this.情報ボックス更新();
					this.詳細情報更新();
					// Unlike the missing-file case, a read failure also pops up a critical message
					// box with message 41.
					Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical, null);
					ProjectData.ClearProjectError();
				}
			}
		}

		/// <summary>
		/// Writes the current Module1 settings back to settings.ini, replacing the whole file. The
		/// old file is kept as settings.bak.
		/// </summary>
		private void 設定ファイル保存()
		{
			string text = Module1.カレントディレクトリ + "\\settings.ini";
			// A missing settings.ini is reported with message 41 and nothing is created, so saving
			// needs the file to already exist.
			if (!File.Exists(Module1.カレントディレクトリ + "\\settings.ini"))
			{
				Module1.情報取得(41, ref Module1.情報);
				Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
			}
			else
			{
				// Any earlier backup is deleted first so that the Rename below has a free target
				// name.
				if (File.Exists(Module1.カレントディレクトリ + "\\settings.bak"))
				{
					FileSystem.Kill(Module1.カレントディレクトリ + "\\settings.bak");
				}
				// After this rename, settings.ini no longer exists until the writer below
				// recreates it. If writing fails, the previous contents survive only in
				// settings.bak.
				FileSystem.Rename(Module1.カレントディレクトリ + "\\settings.ini", Module1.カレントディレクトリ + "\\settings.bak");
				try
				{
					System.Text.Encoding encoding = System.Text.Encoding.GetEncoding("UTF-8");
					// append false makes the writer create or truncate the file rather than add to
					// it.
					StreamWriter streamWriter = new StreamWriter(text, false, encoding);
					string text2 = "";
					// Every Save… flag line is written before the keys it controls, which is the
					// order the reader relies on.
					if (Module1.使用言語を保存する)
					{
						string text3 = text2;
						text2 = text3 + "SaveLanguage,True\r\n";
						text2 = text2 + "Language," + Module1.言語 + "\r\n";
					}
					else
					{
						string text3 = text2;
						text2 = text3 + "SaveLanguage,False\r\n";
						// When the flag is off, the key is still written with an empty value. This
						// keeps the line as "key," so the reader's array[1] exists.
						text2 += "Language,\r\n";
					}
					text2 = text2 + "COM," + Conversions.ToString(Module1.接続ポート番号) + "\r\n";
					if (Module1.使用プログラマを保存する)
					{
						string text3 = text2;
						text2 = text3 + "SaveProgrammer,True\r\n";
						text2 = text2 + "Programmer," + Module1.プログラマ + "\r\n";
					}
					else
					{
						string text3 = text2;
						text2 = text3 + "SaveProgrammer,False\r\n";
						text2 += "Programmer,\r\n";
					}
					if (Module1.使用デバイス名を保存する)
					{
						string text3 = text2;
						text2 = text3 + "SaveDevice,True\r\n";
						text3 = text2;
						// DeviceType is taken from the 種類を選択 combo box's current selection, not
						// from Module1.デバイス系列. The object concatenation is needed because
						// SelectedItem is typed as object.
						text2 = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(text3 + "DeviceType,", 種類を選択.SelectedItem), "\r\n"));
						text2 = text2 + "DeviceName," + Module1.デバイス名 + "\r\n";
						// History rows 1 to 5 of デバイス履歴 go out under suffixes 1 to 5, matching how
						// the reader loads them.
						text2 = text2 + "DeviceType1," + Module1.デバイス履歴[1, 0] + "\r\n";
						text2 = text2 + "DeviceType2," + Module1.デバイス履歴[2, 0] + "\r\n";
						text2 = text2 + "DeviceType3," + Module1.デバイス履歴[3, 0] + "\r\n";
						text2 = text2 + "DeviceType4," + Module1.デバイス履歴[4, 0] + "\r\n";
						text2 = text2 + "DeviceType5," + Module1.デバイス履歴[5, 0] + "\r\n";
						text2 = text2 + "DeviceName1," + Module1.デバイス履歴[1, 1] + "\r\n";
						text2 = text2 + "DeviceName2," + Module1.デバイス履歴[2, 1] + "\r\n";
						text2 = text2 + "DeviceName3," + Module1.デバイス履歴[3, 1] + "\r\n";
						text2 = text2 + "DeviceName4," + Module1.デバイス履歴[4, 1] + "\r\n";
						text2 = text2 + "DeviceName5," + Module1.デバイス履歴[5, 1] + "\r\n";
					}
					else
					{
						string text3 = text2;
						text2 = text3 + "SaveDevice,False\r\n";
						text2 += "DeviceType,\r\n";
						text2 += "DeviceName,\r\n";
						text2 += "DeviceType1,\r\n";
						text2 += "DeviceType2,\r\n";
						text2 += "DeviceType3,\r\n";
						text2 += "DeviceType4,\r\n";
						text2 += "DeviceType5,\r\n";
						text2 += "DeviceName1,\r\n";
						text2 += "DeviceName2,\r\n";
						text2 += "DeviceName3,\r\n";
						text2 += "DeviceName4,\r\n";
						text2 += "DeviceName5,\r\n";
					}
					if (Module1.使用ファイル名を保存する)
					{
						string text3 = text2;
						text2 = text3 + "SaveFileName,True\r\n";
						text2 = text2 + "FileName," + Module1.MyFile + "\r\n";
						text2 = text2 + "DeviceTypeF1," + Module1.履歴[1, 0] + "\r\n";
						text2 = text2 + "DeviceTypeF2," + Module1.履歴[2, 0] + "\r\n";
						text2 = text2 + "DeviceTypeF3," + Module1.履歴[3, 0] + "\r\n";
						text2 = text2 + "DeviceTypeF4," + Module1.履歴[4, 0] + "\r\n";
						text2 = text2 + "DeviceTypeF5," + Module1.履歴[5, 0] + "\r\n";
						text2 = text2 + "DeviceNameF1," + Module1.履歴[1, 1] + "\r\n";
						text2 = text2 + "DeviceNameF2," + Module1.履歴[2, 1] + "\r\n";
						text2 = text2 + "DeviceNameF3," + Module1.履歴[3, 1] + "\r\n";
						text2 = text2 + "DeviceNameF4," + Module1.履歴[4, 1] + "\r\n";
						text2 = text2 + "DeviceNameF5," + Module1.履歴[5, 1] + "\r\n";
						text2 = text2 + "FullPathName1," + Module1.履歴[1, 2] + "\r\n";
						text2 = text2 + "FullPathName2," + Module1.履歴[2, 2] + "\r\n";
						text2 = text2 + "FullPathName3," + Module1.履歴[3, 2] + "\r\n";
						text2 = text2 + "FullPathName4," + Module1.履歴[4, 2] + "\r\n";
						text2 = text2 + "FullPathName5," + Module1.履歴[5, 2] + "\r\n";
						text2 = text2 + "FileName1," + Module1.履歴[1, 3] + "\r\n";
						text2 = text2 + "FileName2," + Module1.履歴[2, 3] + "\r\n";
						text2 = text2 + "FileName3," + Module1.履歴[3, 3] + "\r\n";
						text2 = text2 + "FileName4," + Module1.履歴[4, 3] + "\r\n";
						text2 = text2 + "FileName5," + Module1.履歴[5, 3] + "\r\n";
					}
					else
					{
						string text3 = text2;
						text2 = text3 + "SaveFileName,False\r\n";
						text2 += "FileName,\r\n";
						text2 += "DeviceTypeF1,\r\n";
						text2 += "DeviceTypeF2,\r\n";
						text2 += "DeviceTypeF3,\r\n";
						text2 += "DeviceTypeF4,\r\n";
						text2 += "DeviceTypeF5,\r\n";
						text2 += "DeviceNameF1,\r\n";
						text2 += "DeviceNameF2,\r\n";
						text2 += "DeviceNameF3,\r\n";
						text2 += "DeviceNameF4,\r\n";
						text2 += "DeviceNameF5,\r\n";
						text2 += "FullPathName1,\r\n";
						text2 += "FullPathName2,\r\n";
						text2 += "FullPathName3,\r\n";
						text2 += "FullPathName4,\r\n";
						text2 += "FullPathName5,\r\n";
						text2 += "FileName1,\r\n";
						text2 += "FileName2,\r\n";
						text2 += "FileName3,\r\n";
						text2 += "FileName4,\r\n";
						text2 += "FileName5,\r\n";
					}
					text2 += "PassWord,3.1415926535897932384626\r\n";
					// The whole text is built in memory first and written in one call.
					streamWriter.Write(text2);
					streamWriter.Close();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					// Message 42 reports a failed write, which is separate from message 41 used
					// for a missing file.
					Module1.情報取得(42, ref Module1.情報);
					Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
					ProjectData.ClearProjectError();
				}
			}
		}

		/// <summary>
		/// Each language menu handler stores a language code in Module1.言語 and then redraws the UI
		/// with the matching display routine. When SaveLanguage is true, 設定ファイル保存 writes this code
		/// under the Language key.
		/// </summary>
		private void MenuItem25_Click(object sender, EventArgs e)
		{
			Module1.言語 = "ja";
			this.日本語表示();
		}

		private void MenuItem32_Click(object sender, EventArgs e)
		{
			Module1.言語 = "en";
			this.英語表示();
		}

		private void MenuItem36_Click(object sender, EventArgs e)
		{
			Module1.言語 = "es";
			this.スペイン語表示();
		}

		private void MenuItem18_Click(object sender, EventArgs e)
		{
			Module1.言語 = "cn";
			this.中国語表示();
		}

		private void MenuItem37_Click(object sender, EventArgs e)
		{
			Module1.言語 = "uk";
			this.ウクライナ語表示();
		}

		private void MenuItem38_Click(object sender, EventArgs e)
		{
			Module1.言語 = "hr";
			this.クロアチア語表示();
		}
	}
}
