/*
 * Reads the device catalogue, the translation table and a device's configuration definition from
 * comma-separated UTF-8 files under the devices folder, storing every parsed value in shared
 * Module1 state. デバイス定義ファイル読み込み fills device geometry from the row naming Module1.デバイス名, including
 * CfgFile. コンフィグ定義ファイル読み込み opens that CfgFile, and コンフィグ更新 works only on the rows it stored, so
 * the three run in that order. デバイスＩＤ検索 scans the same catalogue to name a device from a read-back
 * ID, and テストメモリ更新 renders test memory as hex lines. Read failures are reported through
 * Module1.情報取得 message numbers and the info box rather than rethrown.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace PICProg4U
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Pads the string on the left with "0" until it has 桁数 characters. For example, "101" with
        /// 桁数 8 becomes "00000101". A string already that long or longer is left as it is and is
        /// not truncated.
        /// </summary>
        public void ビット整形(ref string ビット列, int 桁数)
        {
            int i;
            // Strings.Len treats null as length 0, so a null input comes back as 桁数 zeros.
            int ビット列の桁数 = Strings.Len(ビット列);

            if (桁数 - ビット列の桁数 > 0)
            {
                for (i = 1; i <= 桁数 - ビット列の桁数; i++)
                {
                    ビット列 = "0" + ビット列;
                }
            }
        }

        /// <summary>
        /// Rebuilds コンフィグメモリボックス with one line per test-memory word: the address, a
        /// language-dependent suffix and the word's value, both in hex.
        /// </summary>
        public void テストメモリ更新()
        {
            int i;
            string 番地表記 = default;
            int 番地幅 = default;
            int ビット幅 = default;

            // The core type picks the number of address digits and a value mask: 12 keeps the low
            // 12 bits (4095) and 14 keeps the low 14 bits (16383). Any other core type leaves both
            // at 0, so every value is masked to 0.
            if (Module1.コアタイプ == 12)
            {
                番地幅 = 3;
                ビット幅 = 4095;
            }
            if (Module1.コアタイプ == 14)
            {
                番地幅 = 4;
                ビット幅 = 16383;
            }
            // Only "ja" gets the Japanese suffix, and the other listed codes share "h: ". An
            // unlisted language leaves 番地表記 null, which adds nothing when concatenated.
            if (Operators.CompareString(Module1.言語, "ja", false) == 0)
            {
                番地表記 = "h番地 ";
            }
            if (Operators.CompareString(Module1.言語, "en", false) == 0)
            {
                番地表記 = "h: ";
            }
            if (Operators.CompareString(Module1.言語, "es", false) == 0)
            {
                番地表記 = "h: ";
            }
            if (Operators.CompareString(Module1.言語, "cn", false) == 0)
            {
                番地表記 = "h: ";
            }
            if (Operators.CompareString(Module1.言語, "uk", false) == 0)
            {
                番地表記 = "h: ";
            }
            if (Operators.CompareString(Module1.言語, "hr", false) == 0)
            {
                番地表記 = "h: ";
            }
            // The box stays hidden while Text is rebuilt one line at a time, and is shown again
            // only after the loop.
            コンフィグメモリボックス.Visible = false;
            コンフィグメモリボックス.Text = "";
            i = 0;
            // The loop runs テストメモリサイズ times, so a size of 0 leaves the box empty.
            while (i <= Module1.テストメモリサイズ - 1)
            {
                // Each word is two bytes, low at 2*i and high at 2*i+1. Because + binds tighter
                // than &, the mask applies to the combined word. For core 14, high 0x3F and low
                // 0xFF give 0x3FFF & 16383 = 0x3FFF.
                コンフィグメモリボックス.Text = コンフィグメモリボックス.Text
                  + Module1.Dec2Hex(Module1.テスト番地 + i, 番地幅)
                  + 番地表記
                  + Module1.Dec2Hex(Module1.コンフィグメモリバッファ[2 * i + 1] * 256
                  + Module1.コンフィグメモリバッファ[2 * i] & ビット幅, 番地幅) + "\r\n";
                i += 1;
            }
            コンフィグメモリボックス.Visible = true;
        }

        public void デバイス定義ファイル読み込み()
        {
            // If the catalogue is missing, the method stops after message 119 and leaves every
            // device field in Module1 at its previous value.
            if (!System.IO.File.Exists(Module1.カレントディレクトリ + @"\devices\devices.ini"))
            {
                Module1.情報取得(119, ref Module1.情報);
                詳細情報更新();
                Module1.情報ボックス背景色 = "警告";
                情報ボックス更新();
                return;
            }

            string テキスト;
            System.IO.StreamReader sr;
            string 読み込みＩＤ;
            int c;
            string[] メモリ名;

            try
            {
                sr = new System.IO.StreamReader(Module1.カレントディレクトリ + @"\devices\devices.ini", System.Text.Encoding.GetEncoding("UTF-8"));
                テキスト = sr.ReadLine();
                while (テキスト != null)
                {
                    メモリ名 = テキスト.Split(',');
                    // Every field is compared with デバイス名, not only the first, so a line matches if
                    // any column equals the name exactly (binary, case-sensitive comparison). When
                    // several lines match, the last one read wins.
                    for (c = 0; c <= Information.UBound(メモリ名, 1); c++)
                    {
                        読み込みＩＤ = メモリ名[c];
                        if (Operators.CompareString(読み込みＩＤ, Module1.デバイス名, false) == 0)
                        {
                            // Columns 2 to 33 are copied by position. A matching line with fewer
                            // than 34 fields, or a non-numeric value in a numeric column, throws
                            // into the catch and leaves the fields partly updated.
                            Module1.CfgFile = メモリ名[2];
                            Module1.アルゴリズム = メモリ名[3];
                            Module1.コアタイプ = Conversions.ToByte(メモリ名[4]);
                            Module1.メモリタイプ = メモリ名[5];
                            Module1.コードメモリサイズ = Conversions.ToInteger(メモリ名[6]);
                            Module1.コード番地 = Conversions.ToInteger(メモリ名[7]);
                            Module1.ＯＳＣＣＡＬサイズ = Conversions.ToInteger(メモリ名[8]);
                            Module1.ＯＳＣＣＡＬ番地 = Conversions.ToInteger(メモリ名[9]);
                            Module1.データメモリサイズ = Conversions.ToInteger(メモリ名[10]);
                            Module1.データメモリ番地 = Conversions.ToInteger(メモリ名[11]);
                            Module1.テストメモリサイズ = Conversions.ToInteger(メモリ名[12]);
                            Module1.テスト番地 = Conversions.ToInteger(メモリ名[13]);
                            Module1.ユーザーＩＤサイズ = Conversions.ToInteger(メモリ名[14]);
                            Module1.ユーザーＩＤ番地 = Conversions.ToInteger(メモリ名[15]);
                            Module1.デバイスＩＤサイズ = Conversions.ToInteger(メモリ名[16]);
                            Module1.デバイスＩＤ番地 = Conversions.ToInteger(メモリ名[17]);
                            Module1.デバイスＩＤ = Conversions.ToInteger(メモリ名[18]);
                            Module1.デバイスＩＤマスク = Conversions.ToInteger(メモリ名[19]);
                            Module1.デバイスＩＤ２ = Conversions.ToInteger(メモリ名[20]);
                            Module1.デバイスＩＤ２番地 = Conversions.ToInteger(メモリ名[21]);
                            Module1.コンフィグ１サイズ = Conversions.ToInteger(メモリ名[22]);
                            Module1.コンフィグ１番地 = Conversions.ToInteger(メモリ名[23]);
                            Module1.コンフィグ２サイズ = Conversions.ToInteger(メモリ名[24]);
                            Module1.コンフィグ２番地 = Conversions.ToInteger(メモリ名[25]);
                            Module1.ＯＳＣＣＡＬ１サイズ = Conversions.ToInteger(メモリ名[26]);
                            Module1.ＯＳＣＣＡＬ１番地 = Conversions.ToInteger(メモリ名[27]);
                            Module1.ＯＳＣＣＡＬ２サイズ = Conversions.ToInteger(メモリ名[28]);
                            Module1.ＯＳＣＣＡＬ２番地 = Conversions.ToInteger(メモリ名[29]);
                            Module1.バックアップＯＳＣＣＡＬサイズ = Conversions.ToInteger(メモリ名[30]);
                            Module1.バックアップＯＳＣＣＡＬ番地 = Conversions.ToInteger(メモリ名[31]);
                            Module1.備考 = メモリ名[32];
                            Module1.対応 = メモリ名[33];
                        }
                    }
                    テキスト = sr.ReadLine();
                }
                sr.Close();
                // This check runs after the whole file is read, so it sees the final match. A
                // device with OSCCAL memory but a default OSCCAL value of 0 gets message 120.
                if (Module1.ＯＳＣＣＡＬサイズ > 0 && Module1.デフォルトＯＳＣＣＡＬ == 0)
                {
                    Module1.情報取得(120, ref Module1.情報);
                    詳細情報更新();
                }
                // Both OSCCAL buffers are set to 65535 (0xFFFF) on every successful read, which
                // overwrites any value kept from an earlier device.
                Module1.ＯＳＣＣＡＬバッファ = 65535;
                Module1.バックアップＯＳＣＣＡＬバッファ = 65535;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex); Exception ex2 = ex;
                {
                    ProjectData.SetProjectError(ex2);
                    // Message 121 goes into a message box, and after the box closes the info box
                    // turns to a warning and messages 122 to 127 are added to the detail area in
                    // turn.
                    Module1.情報取得(121, ref Module1.情報);
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                    Module1.情報取得(122, ref Module1.情報);
                    Module1.情報ボックス背景色 = "警告";
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.情報取得(123, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(124, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(125, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(126, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(127, ref Module1.情報);
                    詳細情報更新();
                    ProjectData.ClearProjectError();
                }
            }
        }

        public void デバイスＩＤ検索()
        {
            // The name is cleared first, so a search that finds no match leaves it empty.
            Module1.推定デバイス名 = "";
            if (!System.IO.File.Exists(Module1.カレントディレクトリ + @"\devices\devices.ini"))
            {
                Module1.情報取得(119, ref Module1.情報);
                詳細情報更新();
                Module1.情報ボックス背景色 = "警告";
                情報ボックス更新();
                return;
            }

            string テキスト;
            System.IO.StreamReader sr;
            string 読み込みＩＤ;
            int c;
            string[] メモリ名;

            try
            {
                sr = new System.IO.StreamReader(Module1.カレントディレクトリ + @"\devices\devices.ini", System.Text.Encoding.GetEncoding("UTF-8"));
                テキスト = sr.ReadLine();
                while (テキスト != null)
                {
                    メモリ名 = テキスト.Split(',');
                    for (c = 0; c <= Information.UBound(メモリ名, 1); c++)
                    {
                        読み込みＩＤ = メモリ名[18];
                        // Column 18 holds the stored ID, and both sides are masked with the
                        // current Module1.デバイスＩＤマスク, so bits outside the mask are ignored. With
                        // mask 0x3FE0, a read-back 0x0FA5 and a stored 0x0FA0 both reduce to
                        // 0x0FA0 and match. The last matching line sets the name.
                        if ((Conversions.ToLong(読み込みＩＤ) & Module1.デバイスＩＤマスク) == ((Module1.デバイスＩＤバッファ) & Module1.デバイスＩＤマスク))
                        {
                            Module1.推定デバイス名 = メモリ名[0];
                        }
                    }
                    テキスト = sr.ReadLine();
                }
                sr.Close();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex); Exception ex2 = ex;
                {
                    ProjectData.SetProjectError(ex2);
                    Module1.情報取得(121, ref Module1.情報);
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                    Module1.情報取得(122, ref Module1.情報);
                    Module1.情報ボックス背景色 = "警告";
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.情報取得(123, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(124, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(125, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(126, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報取得(127, ref Module1.情報);
                    詳細情報更新();
                    ProjectData.ClearProjectError();
                }
            }
        }

        private void 対訳表読み込み()
        {
            string テキスト;
            int c = default;
            int d;
            string[] ワード;
            System.IO.StreamReader sr;

            try
            {
                // The line number becomes the second index and the field number the first, so
                // 対訳表[d, c] holds field d of line c. A line or field count beyond the array's
                // bounds throws into the catch.
                sr = new System.IO.StreamReader(Module1.カレントディレクトリ + @".\devices\TranslationTable.txt", System.Text.Encoding.GetEncoding("UTF-8"));
                テキスト = sr.ReadLine();
                while (テキスト != null)
                {
                    ワード = テキスト.Split(',');
                    for (d = 0; d <= Information.UBound(ワード, 1); d++)
                    {
                        Module1.対訳表[d, c] = ワード[d];
                    }
                    c += 1;
                    テキスト = sr.ReadLine();
                }
                sr.Close();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex); Exception ex2 = ex;
                {
                    ProjectData.SetProjectError(ex2);
                    Module1.情報取得(128, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報ボックス背景色 = "警告";
                    情報ボックス更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);
                    // Marks the data as unavailable and closes VB file number 1. A successful read
                    // here does not set ファイル存否 to true.
                    Module1.ファイル存否 = false;
                    int[] argFileNumbers = new int[1] { 1 };
                    FileSystem.FileClose(argFileNumbers);
                    ProjectData.ClearProjectError();
                }
            }
        }

        private void コンフィグ定義ファイル読み込み()
        {
            string テキスト;
            System.IO.StreamReader sr = null;
            int i;
            string[] ワード;
            try
            {
                // CfgFile comes from the device record, so デバイス定義ファイル読み込み must have run first.
                // コンフィグ行 is reset so the row count reflects this file only.
                sr = new System.IO.StreamReader(Module1.カレントディレクトリ + @".\devices\" + Module1.CfgFile, System.Text.Encoding.GetEncoding("UTF-8"));
                Module1.コンフィグ行 = 0;
                テキスト = sr.ReadLine();
                while (テキスト != null)
                {
                    ワード = テキスト.Split(',');
                    for (i = 0; i <= Information.UBound(ワード, 1); i++)
                    {
                        // Each field passes through 翻訳 before it is stored, so コンフィグワード holds
                        // translated text. Unlike 対訳表, the row is the first index here.
                        翻訳(ref ワード[i]);
                        Module1.コンフィグワード[Module1.コンフィグ行, i] = ワード[i];
                    }
                    Module1.コンフィグ行 += 1;
                    テキスト = sr.ReadLine();
                }
                sr.Close();
                // This flag is set only after the whole file has been read and closed.
                Module1.ファイル存否 = true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex); Exception ex2 = ex;
                {
                    ProjectData.SetProjectError(ex2);
                    Module1.情報取得(129, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報ボックス背景色 = "警告";
                    情報ボックス更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);
                    Module1.ファイル存否 = false;
                    // sr stays null when the StreamReader constructor itself fails, for example
                    // when the file is missing, so Close is skipped in that case.
                    if (sr != null)
                    {
                        sr.Close();
                    }
                    ProjectData.ClearProjectError();
                }
            }

        }

        private void コンフィグ更新()
        {
            int c = default;
            int i;
            int 定命論理番地加算 = 0;
            int 定命論理番地加算２ = 0;
            try
            {
                // Each stored row is processed once: its group number, group name and bit name are
                // put into Module1, and then コンフィグ配置 is called for that row.
                for (i = 0; i <= Module1.コンフィグ行 - 1; i++)
                {
                    Module1.グループ番号 = Module1.コンフィグワード[i, 0];
                    Module1.グループ名 = Module1.コンフィグワード[i, 1];
                    Module1.コンフィグビット名 = Module1.コンフィグワード[i, 5];
                    // For CONFIG1 rows whose column 8 is 0, Val of column 7 is added to 定命論理番地加算.
                    // The logical address always comes from row 0, column 3, whichever row is
                    // current.
                    if (Operators.CompareString(Module1.コンフィグワード[i, 2], "CONFIG1", false) == 0)
                    {
                        if (Conversions.ToDouble(Module1.コンフィグワード[i, 8]) == 0D)
                        {
                            定命論理番地加算 = (int)System.Math.Round((定命論理番地加算 + Conversion.Val(Module1.コンフィグワード[i, 7])));
                        }
                        Module1.コンフィグ論理番地 = Conversions.ToInteger(Module1.コンフィグワード[0, 3]);
                    }
                    if (Operators.CompareString(Module1.コンフィグワード[i, 2], "CONFIG2", false) == 0)
                    {
                        if (Conversions.ToDouble(Module1.コンフィグワード[i, 8]) == 0D)
                        {
                            定命論理番地加算２ = (int)System.Math.Round((定命論理番地加算２ + Conversion.Val(Module1.コンフィグワード[i, 7])));
                            // c records the last CONFIG2 row whose column 8 is 0. If there is
                            // none, c stays 0 and the CONFIG2 values below come from row 0.
                            c = i;
                        }
                    }
                    コンフィグ配置();
                }
                // The mask is column 4 of the first row, and the default is that mask plus the
                // summed column-7 values.
                Module1.デフォルトコンフィグ = (int)System.Math.Round(Conversion.Val(Module1.コンフィグワード[0, 4]) + 定命論理番地加算);
                Module1.コンフィグマスク = (int)System.Math.Round(Conversion.Val(Module1.コンフィグワード[0, 4]));
                // Because & binds tighter than |, this is (default & ~mask) | mask, which forces
                // every mask bit to 1. For example, mask 0x3000 and sum 0x00F4 give a default of
                // 0x30F4, and コンフィグ becomes 0x30F4.
                Module1.コンフィグ = Module1.デフォルトコンフィグ & ~Module1.コンフィグマスク | Module1.コンフィグマスク;
                Module1.デフォルトコンフィグ２ = (int)System.Math.Round(Conversion.Val(Module1.コンフィグワード[c, 4]) + 定命論理番地加算２);
                Module1.コンフィグ２マスク = (int)System.Math.Round(Conversion.Val(Module1.コンフィグワード[c, 4]));
                Module1.コンフィグ２ = Module1.デフォルトコンフィグ２ & ~Module1.コンフィグ２マスク | Module1.コンフィグ２マスク;
                // Reordering runs only after both configuration words are computed.
                コンフィグ並び替え();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex); Exception ex2 = ex;
                {
                    ProjectData.SetProjectError(ex2);
                    // Message 130 goes to the info box, the detail area and a message box, and
                    // message 131 then goes to the detail area only.
                    Module1.情報取得(130, ref Module1.情報);
                    Module1.情報ボックス背景色 = "警告";
                    情報ボックス更新();
                    詳細情報更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);
                    Module1.情報取得(131, ref Module1.情報);
                    詳細情報更新();
                    ProjectData.ClearProjectError();
                }
            }
        }
    }
}
