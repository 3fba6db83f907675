/*
 * Handles hex file input and output for the form, along with timing calibration and tab drawing.
 * 保存処理 writes the Module1 device buffers as Intel HEX text: an extended-address record first, then
 * program memory, user ID and config records for the 12- or 14-bit core chosen by Module1.コアタイプ,
 * then data memory records and the end-of-file record, leaving out trailing blank blocks.
 * HexFileOpen clears the buffers, reads a chosen file and then refreshes the grids, config, user
 * ID, checksum and device details from Module1's shared state. 実行時間計測 and 遅延計測 time busy loops to
 * fill Module1's delay-loop counts, and the closing handlers save settings before the application
 * ends.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO.Ports;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace PICProg4U
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1 { get; set; }
        internal virtual System.Windows.Forms.ComboBox デバイスを選択 { get; set; }
        internal virtual System.Windows.Forms.TextBox チェックサムテキストボックス { get; set; }
        /// <summary>
        /// A PictureBox that プログレスバー表示 draws into as a bar; 保存処理 shows it while saving and hides it
        /// once the bar is full.
        /// </summary>
        internal virtual System.Windows.Forms.PictureBox プログレスバー { get; set; }
        /// <summary>
        /// HexFileOpen reads this box's text after a load to decide WriteUserIdCheck.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox ユーザーＩＤテキスト { get; set; }
        internal virtual System.Windows.Forms.SaveFileDialog SaveFileDialog1 { get; set; }

        /// <summary>
        /// Owner-draws each tab header: it fills the header rectangle and writes the tab text
        /// centred both ways. titleBrush fills the background and frameBrush colours the text,
        /// giving navy with yellow text for the selected tab and medium blue with white text
        /// otherwise.
        /// </summary>
        private void TabControl1_DrawItem(object sender, DrawItemEventArgs e)
        {
            Brush titleBrush = null;
            Brush frameBrush = null;
            RectangleF titleBounds;
            StringFormat titleFormat;
            TabControl control = (TabControl)sender;
            string text = control.TabPages[e.Index].Text;
            if ((e.State == DrawItemState.Selected))
            {
                frameBrush = Brushes.Yellow;
                titleBrush = Brushes.Navy;
            }
            else
            {
                frameBrush = Brushes.White;
                titleBrush = Brushes.MediumBlue;
            }
            titleFormat = new StringFormat();
            titleFormat.Alignment = StringAlignment.Center;
            titleFormat.LineAlignment = StringAlignment.Center;
            e.Graphics.FillRectangle(titleBrush, e.Bounds);
            // The integer bounds are copied into a RectangleF because the layout-rectangle
            // overload of DrawString takes a RectangleF.
            titleBounds = new RectangleF((e.Bounds.X), (e.Bounds.Y), (e.Bounds.Width), (e.Bounds.Height));
            e.Graphics.DrawString(text, e.Font, frameBrush, titleBounds, titleFormat);
        }

        /// <summary>
        /// Calibrates busy-wait loops against the high-resolution counter and reports the results
        /// in 詳細情報. If QueryPerformanceFrequency returns 0, nothing is measured and the delay
        /// counts keep their previous values.
        /// </summary>
        public void 実行時間計測()
        {
            double count;
            if ((Module1.QueryPerformanceFrequency(ref Module1.周波数) != 0))
            {
                Module1.QueryPerformanceCounter(ref Module1.開始時間);
                {
                    // The timed workload is a do-while that counts a double from 1 past
                    // 100,000,000, which is 100 million increments.
                    count = 1;
                    do
                    {
                        count++;
                    }

                    while ((count <= 100000000));
                }
                Module1.QueryPerformanceCounter(ref Module1.停止時間);
                // Counter ticks are converted to microseconds as ticks × (1,000,000 / frequency).
                // For example, 2,500,000 ticks at 10,000,000 Hz gives 250,000 µs.
                Module1.経過時間 = ((long)Math.Round((((Module1.停止時間 - Module1.開始時間)) * (1000000 / (double)Module1.周波数))));
                // Loop iterations per second are 100,000,000 × 1,000,000 / µs, so 250,000 µs gives
                // 400,000,000. The next three lines divide this, with rounding, into
                // per-millisecond (400,000), per-microsecond (400) and per-10-ns (4) counts.
                Module1.遅延ループ = ((long)Math.Round(100000000 * (1000000 / (double)Module1.経過時間)));
                Module1.ミリ秒ループ = ((long)Math.Round(Module1.遅延ループ / (double)1000));
                Module1.マイクロ秒ループ = ((long)Math.Round(Module1.遅延ループ / (double)1000000));
                Module1.ナノ１０秒ループ = ((long)Math.Round(Module1.遅延ループ / (double)100000000));
                // Each language check is a separate if, so a language not listed leaves Module1.情報
                // as it was before 詳細情報更新 shows it.
                if ((String.Compare(Module1.言語, "ja", false) == 0))
                {
                    Module1.情報 = "高分解能パフォーマンスカウンタが有効です。";
                }
                if ((String.Compare(Module1.言語, "en", false) == 0))
                {
                    Module1.情報 = "High-resolution performance counter exists.";
                }
                if ((String.Compare(Module1.言語, "es", false) == 0))
                {
                    Module1.情報 = "Existe contador de funcionamiento de resolución alta";
                }
                if ((String.Compare(Module1.言語, "cn", false) == 0))
                {
                    Module1.情報 = "高分辨率性能计数器存在着.";
                }
                if ((String.Compare(Module1.言語, "uk", false) == 0))
                {
                    Module1.情報 = "High-resolution performance counter exists.";
                }
                if ((String.Compare(Module1.言語, "hr", false) == 0))
                {
                    Module1.情報 = "High-resolution performance counter exists.";
                }
                詳細情報更新();
                // Second pass: times one call of Module1.ミリ秒(1000) against the counter and reports
                // how long it really took.
                Module1.QueryPerformanceFrequency(ref Module1.周波数);
                Module1.QueryPerformanceCounter(ref Module1.開始時間);
                Module1.ミリ秒(1000);
                Module1.QueryPerformanceCounter(ref Module1.停止時間);
                // Here the tick difference is multiplied by 1,000,000 as a long before dividing by
                // the frequency. For example, 10,050,000 ticks at 10,000,000 Hz gives 1,005,000
                // µs, which the #,### format shows as "1,005,000".
                Module1.経過時間 = ((long)Math.Round(((Module1.停止時間 - Module1.開始時間) * 1000000L) / (double)Module1.周波数));
                if ((String.Compare(Module1.言語, "ja", false) == 0))
                {
                    Module1.情報 = "遅延ループの計測：1秒のループに" + Strings.Format(Module1.経過時間, "#,###") + "マイクロ秒要しました。";
                }
                if ((String.Compare(Module1.言語, "en", false) == 0))
                {
                    Module1.情報 = "Measured one second: " + Strings.Format(Module1.経過時間, "#,###") + "μs";
                }
                if ((String.Compare(Module1.言語, "es", false) == 0))
                {
                    Module1.情報 = "Medida de un segundo: " + Strings.Format(Module1.経過時間, "#,###") + "μs";
                }
                if ((String.Compare(Module1.言語, "cn", false) == 0))
                {
                    Module1.情報 = "1秒等候循环的计算: " + Strings.Format(Module1.経過時間, "#,###") + "微秒";
                }
                if ((String.Compare(Module1.言語, "uk", false) == 0))
                {
                    Module1.情報 = "Виміряно по 1 секунді: " + Strings.Format(Module1.経過時間, "#,###") + "μs";
                }
                if ((String.Compare(Module1.言語, "hr", false) == 0))
                {
                    Module1.情報 = "Measured one second: " + Strings.Format(Module1.経過時間, "#,###") + "μs";
                }
                詳細情報更新();
            }
        }

        /// <summary>
        /// Coarser calibration with timeGetTime: it runs 100,000 outer passes of a 50-step inner
        /// loop and stores outer passes per elapsed millisecond in Module1.遅延ループ. 実行時間計測 fills the
        /// same field with iterations per second, so whichever ran last decides what the value
        /// means.
        /// </summary>
        public void 遅延計測()
        {
            long outer;
            long inner;
            // Fact is,.timeGetTime() has a low resolution of 1ms at best
            Module1.開始時間 = Module1.timeGetTime();
            outer = 1;
            do
            {
                inner = 1;
                do
                    inner++;
                while ((inner <= 50));
                outer++;
            }

            while ((outer <= 100000));
            Module1.停止時間 = Module1.timeGetTime();
            Module1.経過時間 = (Module1.停止時間 - Module1.開始時間);
            // outer is 100,001 when the loop exits. For example, 20 ms elapsed gives 100,001 / 20
            // = 5,000.05, rounded to 5,000.
            Module1.遅延ループ = ((long)Math.Round(outer / (double)Conversion.Int(Module1.経過時間)));
        }


        private void HexFileOpen_Click(object sender, EventArgs e)
        {
            HexFileOpen();
        }

        

        /// <summary>
        /// Loads a user-chosen hex file into the Module1 buffers and refreshes the display; it
        /// returns null on every path.
        /// </summary>
        public object HexFileOpen()
        {
            // Refuses to open a file until a device is chosen. The guard is true when the
            // selection compares equal to an empty string under VB rules, or when the box text
            // still equals Module1.見出し; the | operator evaluates both sides.
            if (((ObjectType.ObjTst(デバイスを選択.SelectedItem, "", false) == 0) | (String.Compare(デバイスを選択.Text, Module1.見出し, false) == 0)))
            {
                Module1.情報ボックス背景色 = "注意";
                Module1.情報取得(1, ref Module1.情報);
                情報ボックス更新();
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
            }
            else
            {
                OpenFileDialog1.Filter = "hexファイル(*.hex)|*.hex";
                if ((OpenFileDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK))
                {
                    Application.DoEvents();
                    バッファクリア();
                    Module1.MyFile = OpenFileDialog1.FileName;
                    // 履歴[0,2] receives the full path, and 短縮ファイル名取得 then fills 履歴[0,3] from
                    // MyFile, so MyFile must be set before that call.
                    Module1.履歴[0, 2] = Module1.MyFile;
                    短縮ファイル名取得();
                    読み込み処理();
                    ファイル履歴更新();
                    コードメモリグリッド表示更新();
                    データメモリグリッド表示更新();
                    コンフィグ並び替え();
                    ユーザーＩＤ更新();
                    // The checksum is computed after the file has been read, then copied from
                    // Module1.チェックサム into the text box.
                    Module1.チェックサム計算();
                    チェックサムテキストボックス.Text = Module1.チェックサム;
                    デバイス情報更新();
                    Module1.情報取得(100, ref Module1.情報);
                    Module1.情報ボックス背景色 = "情報";
                    情報ボックス更新();
                    詳細情報更新();
                    // Write User ID is unchecked only when the ID text is exactly FFFF, 7F7F7F7F
                    // or FFFFFFFF; any other text, including an empty box, checks it.
                    if ((((String.Compare(ユーザーＩＤテキスト.Text, "FFFF", false) == 0) | (String.Compare(ユーザーＩＤテキスト.Text, "7F7F7F7F", false) == 0)) | (String.Compare(ユーザーＩＤテキスト.Text, "FFFFFFFF", false) == 0)))
                    {
                        WriteUserIdCheck.Checked = false;
                    }
                    else
                    {
                        WriteUserIdCheck.Checked = true;
                    }
                }
            }
            return null;
        }


        #region '  ＰＩＣプログラミング（入出力）

        private void MenuItem11_Click(object sender, EventArgs e)
        {
            保存処理();
        }

        
        /// <summary>
        /// Writes the device buffers to a user-chosen file as Intel HEX. Record addresses are byte
        /// addresses, twice the word address, and each 16-bit word is written low byte first.
        /// Nothing is written when no device is selected, meaning the name is empty or equals the
        /// Module1.見出し text.
        /// </summary>
        private void 保存処理()
        {
            if ((String.Compare(Module1.デバイス名, "", false) == 0 | String.Compare(Module1.デバイス名, Module1.見出し, false) == 0))
            {
                Module1.情報取得(3, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                詳細情報更新();
                return;
            }
            SaveFileDialog1.Filter = "hexファイル(*.hex)|*.hex";
            if ((SaveFileDialog1.ShowDialog() == System.Windows.Forms.DialogResult.OK))
            {
                Application.DoEvents();
                Module1.MyFile = SaveFileDialog1.FileName;
                // An empty name returns before the progress bar is shown or any file is opened.
                if ((String.Compare(Module1.MyFile, "", false) == 0))
                {
                    return;
                }
                string record;
                int i, j;
                float progress = 0;
                Module1.frm1.プログレスバー.Visible = true;
                string dataText, recordType, byteCount;
                int checksum, lastAddress;
                string checksumText, address;
                int[] fileNumbers;
                int lastIndex, blockEnd;
                try
                {
                    // VB file number 1 is used for every write below and is closed in the finally
                    // block.
                    FileSystem.FileOpen(1, Module1.MyFile, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1);
                    // A type 04 extended linear address record that sets the upper 16 address bits
                    // to 0000. Its checksum FA is 0x100 − (02 + 00 + 00 + 04 + 00 + 00).
                    FileSystem.PrintLine(1, ":020000040000FA");
                    if ((Module1.コアタイプ == 12))
                    {
                        // lastAddress starts as the program memory size in words and is then cut
                        // back to just past the last non-blank 8-word block.
                        lastAddress = Module1.コードメモリサイズ;
                        // OSCCALワード消去
                        if ((Module1.ＯＳＣＣＡＬサイズ > 0))
                        {
                            // With an OSCCAL area, the last program word in the shared buffer is
                            // overwritten with 0x0FFF (low byte 255 at index 2n−2, high byte 15 at
                            // 2n−1) before writing. The change stays in Module1.コードバッファ after the
                            // save.
                            Module1.コードバッファ[(2 * lastAddress) - 1] = 15;
                            // &H0FFF
                            Module1.コードバッファ[(2 * lastAddress) - 2] = 255;
                        }
                        {
                            // Scans backwards one 16-byte block (8 words) at a time, starting at
                            // the block that holds the last 8 words. For example, 512 words gives
                            // a first i of 1008, covering bytes 1008 to 1023, which are words 504
                            // to 511.
                            i = (2 * (lastAddress - 8));
                            for (; i >= 0; i = (i + -16))
                            {
                                dataText = "";
                                {
                                    j = i;
                                    blockEnd = (i + 15);
                                    for (; j <= blockEnd; j++)
                                    {
                                        dataText = (dataText + Module1.Dec2Hex(((int)Math.Round(Conversion.Val(Module1.コードバッファ[j]))), 2));
                                    }
                                }

                                // A block is non-blank when any word in it is not 0x0FFF, written
                                // little-endian as FF0F. The first such block from the top sets
                                // lastAddress to its first word plus one, so i = 1008 gives 505.
                                if (String.Compare(dataText, "FF0FFF0FFF0FFF0FFF0FFF0FFF0FFF0F", false) != 0)
                                {
                                    lastAddress = ((int)Math.Round((i / (double)2 + 1)));
                                    break;
                                }
                                else
                                {
                                    // If the first block (i 0) is still blank, the whole memory is
                                    // blank and no program records are written.
                                    if ((i <= 15))
                                    {
                                        lastAddress = 0;
                                    }
                                }
                            }
                        }

                        if ((lastAddress != 0))
                        {
                            {
                                i = 0;
                                // lastIndex is the byte index where that block starts, so the loop
                                // writes whole blocks up to and including it. For example,
                                // lastAddress 505 gives lastIndex 1008 and records at byte
                                // addresses 0000 through 03F0.
                                lastIndex = (2 * (lastAddress - 1));
                                for (; i <= lastIndex; i = (i + 16))
                                {
                                    byteCount = "10";
                                    recordType = "00";
                                    record = "";
                                    // 各レコードのデータ
                                    dataText = "";
                                    checksumText = "";
                                    checksum = 0;
                                    address = Module1.Dec2Hex(i, 4);
                                    record = (":" + byteCount + address + recordType);
                                    // チェックサム計算の開始
                                    checksum = ((int)(Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int(i / (double)256))) & 255L) + (i & 255) + (Conversion.Val("&H" + recordType))));
                                    {
                                        j = i;
                                        blockEnd = (i + 15);
                                        for (; j <= blockEnd; j++)
                                        {
                                            dataText = (dataText + Module1.Dec2Hex(((int)Math.Round(Conversion.Val(Module1.コードバッファ[j]))), 2));
                                            checksum = (checksum + Module1.コードバッファ[j]);
                                        }
                                    }

                                    // Intel HEX checksum: the count, both address bytes, the type
                                    // and all data bytes are summed, and the two's complement of
                                    // the low byte is written. For example, 16 bytes of 0xFF at
                                    // address 0010 sum to 0x10 + 0x00 + 0x10 + 0x00 + 0xFF0 =
                                    // 0x1010, so the checksum is 0x100 − 0x10 = F0.
                                    checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                                    record = (record + dataText + checksumText);
                                    FileSystem.PrintLine(1, record);
                                }
                            }
                        }

                        byteCount = "08";
                        recordType = "00";
                        record = "";
                        dataText = "";
                        checksumText = "";
                        checksum = 0;
                        // The user ID record goes at byte address 2 × ユーザーＩＤ番地. The loop writes 2
                        // × ユーザーＩＤサイズ bytes against a fixed count field of 08, which matches a
                        // size of 4.
                        address = Module1.Dec2Hex(((2 * Module1.ユーザーＩＤ番地)), 4);
                        record = (":" + byteCount + address + recordType);
                        checksum = ((int)(Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int(2 * Module1.ユーザーＩＤ番地 / (double)256))) & 255L) + (2 * Module1.ユーザーＩＤ番地 & 255) + (Conversion.Val("&H" + recordType))));
                        {
                            i = 0;
                            lastIndex = (2 * Module1.ユーザーＩＤサイズ - 1);
                            for (; i <= lastIndex; i = (i + 1))
                            {
                                dataText = (dataText + Module1.Dec2Hex(((int)Module1.ユーザーＩＤ[i]), 2));
                                checksum = (checksum + Module1.ユーザーＩＤ[i]);
                            }
                        }

                        // The record is left out when all eight bytes are 0xFF.
                        if ((String.Compare(dataText, "FFFFFFFFFFFFFFFF", false) != 0))
                        {
                            checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                            record = (record + dataText + checksumText);
                            FileSystem.PrintLine(1, record);
                        }

                        byteCount = "02";
                        recordType = "00";
                        record = "";
                        address = Module1.Dec2Hex(((2 * Module1.コンフィグ論理番地)), 4);
                        // The config word is formatted as four hex digits, and the two byte pairs
                        // are swapped so the low byte comes first: 0x0FF2 becomes "F20F".
                        dataText = Module1.Dec2Hex(((int)Module1.コンフィグ), 4);
                        dataText = (Strings.Mid(dataText, 3, 2) + Strings.Mid(dataText, 1, 2));
                        // The config checksum adds the data high and low bytes, then count 02,
                        // both address bytes and type 00. For example, 0x0FF2 at logical address
                        // 0x0FFF (byte address 1FFE) sums 0F + F2 + 02 + 1F + FE = 0x220, giving
                        // checksum E0.
                        checksum = ((int)((((long)Math.Round(Conversion.Int(Module1.コンフィグ / (double)256))) & 255L) + (Module1.コンフィグ & 255)));
                        checksum = ((int)(checksum + Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int(2 * Module1.コンフィグ論理番地 / (double)256))) & 255L) + (2 * Module1.コンフィグ論理番地 & 255) + (Conversion.Val("&H" + recordType))));
                        checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                        // 各レコードのデータ
                        // チェックサム
                        record = (":" + byteCount + address + recordType + dataText + checksumText);
                        FileSystem.PrintLine(1, record);
                    }

                    // ＰＩＣ１４
                    if ((Module1.コアタイプ == 14))
                    {
                        // The 14-bit core follows the same sequence, using コードバッファ14 and a blank
                        // word of 0x3FFF (bytes FF 3F); the OSCCAL word is overwritten in the
                        // shared buffer here as well.
                        lastAddress = Module1.コードメモリサイズ;
                        // OSCCALワード消去
                        if ((Module1.ＯＳＣＣＡＬサイズ > 0))
                        {
                            Module1.コードバッファ14[(2 * lastAddress) - 1] = 63;
                            // &H3FFF
                            Module1.コードバッファ14[(2 * lastAddress) - 2] = 255;
                        }
                        {
                            i = (2 * (lastAddress - 8));
                            for (; i >= 0; i = (i + -16))
                            {
                                dataText = "";
                                {
                                    j = i;
                                    blockEnd = (i + 15);
                                    for (; j <= blockEnd; j++)
                                    {
                                        dataText = (dataText + Module1.Dec2Hex(((int)Math.Round(Conversion.Val(Module1.コードバッファ14[j]))), 2));
                                    }
                                }

                                if (String.Compare(dataText, "FF3FFF3FFF3FFF3FFF3FFF3FFF3FFF3F", false) != 0)
                                {
                                    lastAddress = ((int)Math.Round((i / (double)2 + 1)));
                                    break;
                                }
                                else
                                {
                                    if ((i <= 15))
                                    {
                                        lastAddress = 0;
                                    }
                                }
                            }
                        }

                        if ((lastAddress != 0))
                        {
                            {
                                i = 0;
                                lastIndex = (2 * (lastAddress - 1));
                                for (; i <= lastIndex; i = (i + 16))
                                {
                                    byteCount = "10";
                                    recordType = "00";
                                    record = "";
                                    // 各レコードのデータ
                                    dataText = "";
                                    checksumText = "";
                                    checksum = 0;
                                    address = Module1.Dec2Hex(i, 4);
                                    record = (":" + byteCount + address + recordType);
                                    // チェックサム計算の開始
                                    checksum = ((int)(Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int(i / (double)256))) & 255L) + (i & 255) + (Conversion.Val("&H" + recordType))));
                                    {
                                        j = i;
                                        blockEnd = (i + 15);
                                        for (; j <= blockEnd; j++)
                                        {
                                            dataText = (dataText + Module1.Dec2Hex(((int)Math.Round(Conversion.Val(Module1.コードバッファ14[j]))), 2));
                                            checksum = (checksum + Module1.コードバッファ14[j]);
                                        }
                                    }

                                    checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                                    record = (record + dataText + checksumText);
                                    FileSystem.PrintLine(1, record);
                                }
                            }
                        }

                        byteCount = "08";
                        recordType = "00";
                        record = "";
                        dataText = "";
                        checksumText = "";
                        checksum = 0;
                        address = Module1.Dec2Hex(((2 * Module1.ユーザーＩＤ番地)), 4);
                        record = (":" + byteCount + address + recordType);
                        checksum = ((int)(Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int(2 * Module1.ユーザーＩＤ番地 / (double)256))) & 255L) + (2 * Module1.ユーザーＩＤ番地 & 255) + (Conversion.Val("&H" + recordType))));
                        {
                            i = 0;
                            lastIndex = (2 * Module1.ユーザーＩＤサイズ - 1);
                            for (; i <= lastIndex; i = (i + 1))
                            {
                                dataText = (dataText + Module1.Dec2Hex(((int)Module1.ユーザーＩＤ[i]), 2));
                                checksum = (checksum + Module1.ユーザーＩＤ[i]);
                            }
                        }

                        if ((String.Compare(dataText, "FFFFFFFFFFFFFFFF", false) != 0))
                        {
                            checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                            record = (record + dataText + checksumText);
                            FileSystem.PrintLine(1, record);
                        }

                        byteCount = "02";
                        recordType = "00";
                        record = "";
                        address = Module1.Dec2Hex(((2 * Module1.コンフィグ論理番地)), 4);
                        dataText = Module1.Dec2Hex(((int)Module1.コンフィグ), 4);
                        dataText = (Strings.Mid(dataText, 3, 2) + Strings.Mid(dataText, 1, 2));
                        checksum = ((int)((((long)Math.Round(Conversion.Int(Module1.コンフィグ / (double)256))) & 255L) + (Module1.コンフィグ & 255)));
                        checksum = ((int)(checksum + Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int(2 * Module1.コンフィグ論理番地 / (double)256))) & 255L) + (2 * Module1.コンフィグ論理番地 & 255) + (Conversion.Val("&H" + recordType))));
                        checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                        // 各レコードのデータ
                        // チェックサム
                        record = (":" + byteCount + address + recordType + dataText + checksumText);
                        FileSystem.PrintLine(1, record);
                        // Optional second config word. It reuses byteCount 02 and recordType 00
                        // from the first config record, so those assignments must stay before this
                        // block.
                        if ((Module1.コンフィグ２サイズ > 0))
                        {

                            record = "";
                            address = Module1.Dec2Hex(((2 * Module1.コンフィグ２番地)), 4);
                            dataText = Module1.Dec2Hex(((int)Module1.コンフィグ２), 4);
                            dataText = (Strings.Mid(dataText, 3, 2) + Strings.Mid(dataText, 1, 2));
                            checksum = ((int)((((long)Math.Round(Conversion.Int(Module1.コンフィグ２ / (double)256))) & 255L) + (Module1.コンフィグ２ & 255)));
                            checksum = ((int)(checksum + Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int(2 * Module1.コンフィグ２番地 / (double)256))) & 255L) + (2 * Module1.コンフィグ２番地 & 255) + (Conversion.Val("&H" + recordType))));
                            checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                            record = (":" + byteCount + address + recordType + dataText + checksumText);
                            FileSystem.PrintLine(1, record);
                        }
                    }

                    // データメモリ
                    if ((Module1.データメモリサイズ > 0 & !(String.Compare(Module1.メモリタイプ, "OTP", false) == 0)))
                    {
                        // Data memory is written only when the device has some and its memory type
                        // is not "OTP"; the & evaluates both operands. lastAddress starts as the
                        // number of data bytes.
                        lastAddress = Module1.データメモリサイズ;
                        {
                            // i moves two per data byte because each byte is written as a 16-bit
                            // word with a 00 high byte, and j = i/2 indexes データバッファ. For example,
                            // size 128 starts at i 240 and reads bytes 120 to 127.
                            i = (2 * (lastAddress - 8));
                            for (; i >= 0; i = (i + -16))
                            {
                                dataText = "";
                                {
                                    j = i / 2;
                                    blockEnd = (i / 2 + 7);
                                    for (; j <= blockEnd; j++)
                                    {
                                        dataText = (dataText + Module1.Dec2Hex(((int)Math.Round(Conversion.Val(Module1.データバッファ[j]))), 2) + "00");
                                    }
                                }

                                // Blank means all eight bytes are 0xFF, shown as FF00 per word. A
                                // non-blank block at i 240 sets lastAddress to 121, and lastIndex
                                // 240 then makes the write loop cover bytes 0 to 127.
                                if (String.Compare(dataText, "FF00FF00FF00FF00FF00FF00FF00FF00", false) != 0)
                                {
                                    lastAddress = ((int)Math.Round((i / (double)2 + 1)));
                                    break;
                                }
                                else
                                {
                                    if ((i <= 15))
                                    {
                                        lastAddress = 0;
                                    }
                                }
                            }
                        }

                        if ((lastAddress != 0))
                        {
                            {
                                i = 0;
                                lastIndex = (2 * (lastAddress - 1));
                                for (; i <= lastIndex; i = (i + 16))
                                {
                                    byteCount = "10";
                                    recordType = "00";
                                    record = "";
                                    // 各レコードのデータ
                                    dataText = "";
                                    checksumText = "";
                                    checksum = 0;
                                    // Record addresses are offset by 16896 (0x4200), so the first
                                    // data record is at 4200.
                                    address = Module1.Dec2Hex(((i + 16896)), 4);
                                    record = (":" + byteCount + address + recordType);
                                    // チェックサム計算の開始
                                    checksum = ((int)(Conversion.Val("&H" + byteCount) + (((long)Math.Round(Conversion.Int((i + 16896) / (double)256))) & 255L) + ((i + 16896) & 255) + (Conversion.Val("&H" + recordType))));
                                    {
                                        j = i / 2;
                                        blockEnd = (i / 2 + 7);
                                        for (; j <= blockEnd; j++)
                                        {
                                            dataText = (dataText + Module1.Dec2Hex(((int)Math.Round(Conversion.Val(Module1.データバッファ[j]))), 2) + "00");
                                            // Only the data byte is added, because the 00 high
                                            // bytes contribute nothing to the checksum.
                                            checksum = (checksum + Module1.データバッファ[j]);
                                        }
                                    }

                                    // Blank blocks inside the kept range are skipped too, so the
                                    // data section can have gaps where every byte is 0xFF.
                                    if (String.Compare(dataText, "FF00FF00FF00FF00FF00FF00FF00FF00", false) != 0)
                                    {
                                        checksumText = Module1.Dec2Hex(((256 - (checksum & 255)) & 255), 2);
                                        record = (record + dataText + checksumText);
                                        FileSystem.PrintLine(1, record);
                                    }
                                }
                            }
                        }
                    }

                    // クローズ
                    FileSystem.PrintLine(1, ":00000001FF");
                }
                catch (Exception ex)
                {
                    // Any exception during writing shows message 101 as a warning and in a message
                    // box. The finally block below still runs before control leaves the method.
                    ProjectData.SetProjectError(ex);
                    Module1.情報取得(101, ref Module1.情報);
                    Module1.情報ボックス背景色 = "警告";
                    情報ボックス更新();
                    詳細情報更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical, null);
                    ProjectData.ClearProjectError();
                    return;
                }
                finally
                {
                    // File number 1 is closed here on both the success path and the error path.
                    fileNumbers = new int[1];
                    fileNumbers[0] = 1;
                    FileSystem.FileClose(fileNumbers);

                    {
                        // Animates the progress bar over 501 steps (i 0 to 500) with a DoEvents at
                        // each step; it runs after the write and does not track it. At i 500 the
                        // fraction reaches 1, so the bar is drawn full and then hidden.
                        i = 0;
                        do
                        {
                            Application.DoEvents();
                            progress = (i / (float)500);
                            if ((progress >= 1))
                            {
                                プログレスバー表示(プログレスバー, 1, Brushes.RoyalBlue, true);
                                プログレスバー.Visible = false;
                            }
                            else
                            {
                                プログレスバー表示(プログレスバー, progress, Brushes.RoyalBlue, true);
                            }

                            i++;
                        }

                        while ((i <= 500));
                    }

                    Module1.情報取得(102, ref Module1.情報);
                    Module1.情報ボックス背景色 = "情報";
                    情報ボックス更新();
                    詳細情報更新();
                }
            }
        }

        #endregion

        /// <summary>
        /// Settings are saved before EndApp, because EndApp ends the application.
        /// </summary>
        private void MenuItem13_Click(object sender, EventArgs e)
        {
            設定ファイル保存();
            ProjectData.EndApp();
        }

        /// <summary>
        /// Saves settings and ends the application only when the close came through a window system
        /// command: frame 7 of the current stack must be CallWindowProc and frame 14 must be
        /// WmSysCommand. These frame numbers depend on the framework's exact call depth, so any
        /// change to the call path into this handler changes whether settings are saved.
        /// </summary>
        private void Form1_Closing(object sender, CancelEventArgs e)
        {
            StackTrace trace = new System.Diagnostics.StackTrace(true);
            string commandMethod;
            string windowMethod = trace.GetFrame(7).GetMethod().Name;
            if (((String.Compare(windowMethod, "CallWindowProc", false) == 0) && trace.FrameCount > 14))
            {
                commandMethod = trace.GetFrame(14).GetMethod().Name;
                if ((String.Compare(commandMethod, "WmSysCommand", false) == 0))
                {
                    設定ファイル保存();
                    ProjectData.EndApp();
                }
            }
        }


        /// <summary>
        /// Gets the bare file name by cutting the current directory of MyFile's drive off the front
        /// of MyFile. CharType.FromString passes the first character of the path to CurDir as the
        /// drive. For example, MyFile "C:\work\a.hex" with current directory "C:\work" gives nn 13
        /// and pn 7, and Mid from position 9 returns "a.hex". The result is the bare name only when
        /// the file lies directly in that directory.
        /// </summary>
        private void 短縮ファイル名取得()
        {
            Module1.フルパス名 = Module1.MyFile;
            string strPath = (FileSystem.CurDir(CharType.FromString(Module1.MyFile)));
            Module1.nn = (Strings.Len(Module1.MyFile));
            Module1.pn = (Strings.Len(strPath));
            // パス名[0] keeps the directory length, and 履歴[0,3] keeps the derived name next to the
            // full path that HexFileOpen stored in 履歴[0,2].
            Module1.パス名[0] = Module1.pn;
            Module1.ヘキサファイル名 = (Strings.Mid(Module1.MyFile, (Module1.pn + 2), (Module1.nn - Module1.pn)));
            Module1.履歴[0, 3] = Module1.ヘキサファイル名;
        }
    }
}
