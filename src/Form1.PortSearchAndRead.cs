/*
 * Handles the COM-port side of programmer setup and reading a device on the main form. A re-search
 * click with index 1 or 2 runs ＪＤＭを検索. That method first runs ポートチェック開始, which marks the ports
 * that exist and any modem and then runs ＵＳＢシリアルチェック over WMI. It then opens each non-modem port
 * with DTR raised and treats a raised CTS as a JDM being present. The found port, the modem port
 * and the found flag are kept in Module1 and read by the manual port picker and the read paths.
 * Toolbar and menu handlers check the programmer, device and memory type before calling the
 * Module1 routines for core type 12 or 14, then rebuild the code, config, OSCCAL and device-ID
 * state for display.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PICProg4U {
    public partial class Form1 : Form {

        private void 再検索_Click(object sender, EventArgs e)
        {
            // The combo's text is copied into Module1.ハードウェア before any branch, so the success
            // path below can push the same name into ハードウェアの選択 and Module1.プログラマ.
            Module1.ハードウェア = Conversions.ToString(SettingsHardwareSelect.SelectedItem);
            // ＪＤＭ未接続
            if (SettingsHardwareSelect.SelectedIndex == 0)
            {
                // Index 0 means no JDM is chosen: the message set by 情報取得 is shown with the
                // warning background, and the method returns before any port scan.
                Module1.情報取得(27, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                return;
            }
            // ＪＤＭワールドワイドを検索
            if (SettingsHardwareSelect.SelectedIndex == 2)
            {
                // Indexes 2 and 1 run the same scan; the two kinds are told apart only afterwards,
                // when ハードウェア番号 is set from the index.
                Module1.情報取得(28, ref Module1.情報);
                Module1.情報ボックス背景色 = "情報";
                情報ボックス更新();
                詳細情報更新();
                ＪＤＭを検索();
            }
            // ＪＤＭクラシックを検索
            if (SettingsHardwareSelect.SelectedIndex == 1)
            {
                Module1.情報取得(28, ref Module1.情報);
                Module1.情報ボックス背景色 = "情報";
                情報ボックス更新();
                詳細情報更新();
                ＪＤＭを検索();
            }
            // ＪＤＭ情報更新
            if (Module1.ＪＤＭ発見)
            {
                // ハードウェア番号 takes the combo index directly, so 1 is the classic kind and 2 the
                // worldwide kind. The blank-check and read paths test for 1 to refuse OTP parts.
                if (SettingsHardwareSelect.SelectedIndex == 1)
                    Module1.ハードウェア番号 = 1;
                if (SettingsHardwareSelect.SelectedIndex == 2)
                    Module1.ハードウェア番号 = 2;
                // Matching is by item value, so the name in SettingsHardwareSelect must also
                // appear among ハードウェア名 list items for this to select anything.
                ハードウェアの選択.SelectedItem = Module1.ハードウェア;
                Module1.プログラマ = Module1.ハードウェア;
                // Each language code is compared separately, and only a matching code changes the
                // label; with an unlisted code the label keeps its current text.
                var com1 = Module1.言語;
                if (com1 == "ja") // 日本語
                {
                    種類を選択.Text = "デバイスの種類";
                }

                var com2 = Module1.言語;
                if (com2 == "en") // 英語
                {
                    種類を選択.Text = "Device Family";
                }

                var com3 = Module1.言語;
                if (com3 == "es") // スペイン
                {
                    種類を選択.Text = "Flia. de dispositivos";
                }

                var com4 = Module1.言語;
                if (com4 == "cn") // 中国語
                {
                    種類を選択.Text = "器件系列";
                }

                var com5 = Module1.言語;
                if (com5 == "uk") // ウクライナ語
                {
                    種類を選択.Text = "Родина пристроїв";
                }

                var com6 = Module1.言語;
                if (com6 == "hr") // クロアチア語
                {
                    種類を選択.Text = "Device Family";
                }

                // A new programmer invalidates the chosen device: the device list is emptied and
                // hidden, and the name is blanked before device info is redrawn.
                デバイスを選択.Items.Clear();
                デバイスを選択.Visible = false;
                Module1.デバイス名 = "";
                デバイス情報更新();
            }
            else
            {
                // When no JDM answered, both selectors and the stored hardware are reset to the
                // "none" state at index 0.
                Module1.ハードウェア = ""; // ハードウェア指定解除
                Module1.ハードウェア番号 = 0; // ハードウェア番号
                ハードウェアの選択.SelectedIndex = 0;
                SettingsHardwareSelect.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Test-opens the COM port picked by hand and keeps it as the connection port only if it
        /// opens; the port is closed again straight away.
        /// </summary>
        private void ＣＯＭポート手動選択_Click(object sender, EventArgs e)
        {
            // Holds the previous port so it can be restored when the chosen one fails to open.
            int obuff;
            // ハードウェア未接続か、ＪＤＭ未接続
            if (Module1.接続ポート番号 == 0)
            {
                return;
            }
            // 入力データ有効性チェック
            obuff = Module1.接続ポート番号;
            // List indexes start at 0 and COM numbers at 1, so index 2 selects COM3.
            Module1.接続ポート番号 = ComPortSelect.SelectedIndex + 1;
            try
            {
                // 選択ポート接続確認
                Module1.ＣＯＭポートオープン();
            }

            catch (Exception ex)
            {
                // On failure the old port number is put back and the combo is moved to match it
                // (old 4 → index 3), so the UI and Module1 agree.
                Module1.情報取得(29, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                詳細情報更新();
                Module1.情報取得(30, ref Module1.情報);
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                Module1.ポートオープン = false;
                Module1.接続ポート番号 = obuff;
                ComPortSelect.SelectedIndex = Module1.接続ポート番号 - 1;
                return;
            }

            try
            {
                // The open was only a check, so the port is released at once. The informational
                // message is shown only after the close succeeds.
                Module1.ＣＯＭポートクローズ();
                Module1.情報ボックス背景色 = "情報";
                Module1.情報取得(31, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();
            }

            catch (Exception ex)
            {
                Module1.情報 = "Error: PICProg4U error code(1004)";
                詳細情報更新();
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);
            }
        }

        /// <summary>
        /// ＪＤＭを検索
        /// </summary>
        /// <remarks>
        /// 自動ＪＤＭ検索
        /// </remarks>
        public void ＪＤＭを検索()
        {
            // シリアルポートオープン中ならクローズ
            if (Module1.ポートオープン)
            {
                // Both the port object and the flag are reset, because the scan below opens and
                // closes ports itself and expects to start from a closed port.
                Module1.ＣＯＭポート.Close();
                Module1.ポートオープン = false;
            }

            // cnt runs 0..15 for COM1..COM16; range later counts selected entries in the port
            // list.
            int cnt;
            int range;
            float val;
            try
            {
                // Clearing these three values first means a JDM or modem found in an earlier scan
                // cannot carry over into this one.
                Module1.接続ポート番号 = 0;
                Module1.ＪＤＭ発見 = false;
                Module1.モデムのポート = 0;
                // This marks each existing port in ＣＯＭポート選択 and sets モデムのポート, which the loop below
                // uses to skip the modem.
                ポートチェック開始();
                val = 0;
                Module1.frm1.プログレスバー.Visible = true;
                cnt = 0;

                do
                {
                    Application.DoEvents();
                    // Progress is cnt/15, so cnt=3 gives 0.2 and cnt=15 gives 1.0, the last pass
                    // that finishes and hides the bar.
                    val = cnt / (float)15;
                    Module1.ポート番号 = cnt + 1;
                    // モデムでないポート
                    if (Module1.ポート番号 != Module1.モデムのポート == true && ＣＯＭポートは有効か(Module1.ポート番号))
                    {
                        // Only an existing non-modem port is opened, at 115200 baud, 8 data bits,
                        // no parity and 1 stop bit, with a 4096 buffer; the modem port is never
                        // driven.
                        Module1.ＣＯＭポート.Open(Module1.ポート番号, 115200, 8, Module1.Rs232.DataParity.Parity_None, Module1.Rs232.DataStopBit.StopBit_1, 4096);
                        // With DTR raised, a JDM reflects the line back as CTS. A high CTS
                        // therefore marks this port, and a later port that also answers overwrites
                        // 接続ポート番号.
                        Module1.ＣＯＭポート.Dtr = true; // COMポートＤＴＲ=オン
                        if (Module1.ＣＯＭポート.Cts)
                        {
                            Module1.接続ポート番号 = Module1.ポート番号;
                            ＣＯＭポート選択.SetItemChecked(cnt, true);
                            Module1.情報取得(32, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                        }
                        else
                        {
                            ＣＯＭポート選択.SetItemChecked(cnt, false);
                        }

                        // The port is closed after every probe whether CTS answered or not, so at
                        // most one port is open during the scan.
                        Module1.ＣＯＭポート.Close();
                        Module1.ポートオープン = false;
                    }

                    // At val 1.0 the bar is drawn full in blue and hidden; before that it is drawn
                    // partly filled in a lighter colour.
                    if (val >= 1f)
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, 1f, Brushes.Blue, true);
                        Module1.frm1.プログレスバー.Visible = false;
                    }
                    else
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, val, Brushes.MediumSlateBlue, true);
                    }

                    cnt = cnt + 1;
                }
                while (cnt <= 15);

                // モデム検出できたならオフにする
                if (Module1.モデムのポート != 0)
                {
                    // The modem's entry in the port list is unticked, so it does not look like a
                    // usable programmer port.
                    ＣＯＭポート選択.SetItemChecked(Module1.モデムのポート - 1, false);
                }

                // A non-zero port means CTS answered somewhere. The combo is enabled and set to
                // that port (COM5 → index 4), and the method returns before the fallback messages.
                if (Module1.接続ポート番号 != 0)
                {
                    Module1.ＪＤＭ発見 = true;
                    Module1.情報取得(33, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Information);
                    ComPortSelect.Enabled = true;
                    ComPortSelect.SelectedIndex = Module1.接続ポート番号 - 1;
                    return;
                }

                // 自動設定
                range = 0;
                // Counts the port-list entries that are selected, not the ticked ones, to choose
                // between the two failure messages below.
                cnt = 0;
                do
                {
                    if (ＣＯＭポート選択.GetSelected(cnt))
                    {
                        range = range + 1;
                    }

                    cnt = cnt + 1;
                }
                while (cnt <= 15);
                // Both branches leave ＪＤＭ発見 false and differ only in the message: 34 when no entry
                // is selected, 35 otherwise.
                if (range == 0)
                {
                    Module1.ＪＤＭ発見 = false;
                    Module1.情報ボックス背景色 = "注意";
                    Module1.情報取得(34, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                }
                // 有効ＣＯＭポートなし
                else
                {
                    Module1.ＪＤＭ発見 = false;
                    Module1.情報ボックス背景色 = "注意";
                    Module1.情報取得(35, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                }
            }
            catch (Exception ex)
            {
                Module1.情報 = "Error: PICProg4U error code(1003)";
                詳細情報更新();
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);
            }
        }

        /// <summary>
        /// ポートチェック開始
        /// </summary>
        /// <remarks>
        /// ＣＯＭポートチェック
        /// </remarks>
        public void ポートチェック開始()
        {
            // Progress here is cnt/16, over ports 1..16, so it reaches 1.0 exactly on COM16.
            int cnt;
            float val = 0f;
            Module1.frm1.プログレスバー.Visible = true;
            // 初期化
            try
            {
                // Port numbers start at 1 in this loop, so list positions are port − 1.
                cnt = 1;
                do
                {
                    Module1.ポート番号 = cnt;

                    Application.DoEvents(); // 処理をＯＳに返し他のイベントに処理する時間を与える
                    val = cnt / (float)16;
                    // ポートNOが有効か
                    if (ＣＯＭポートは有効か(Module1.ポート番号))
                    {
                        // A port that exists is ticked before the modem test. It stays ticked
                        // either way; a modem port is only recorded in モデムのポート.
                        ＣＯＭポート選択.SetItemChecked(Module1.ポート番号 - 1, true);
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(36, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        if (モデム接続か(Module1.ポート番号))
                        {
                            ＣＯＭポート選択.SetItemChecked(Module1.ポート番号 - 1, true);
                            // If more than one port answers as a modem, the last one found is
                            // kept, because each match overwrites the value.
                            Module1.モデムのポート = Module1.ポート番号; // モデム接続位置
                            Module1.情報ボックス背景色 = "注意";
                            Module1.情報取得(37, ref Module1.情報);
                            情報ボックス更新();
                            Module1.情報取得(38, ref Module1.情報);
                            詳細情報更新();
                            Interaction.MsgBox(Module1.情報, MsgBoxStyle.Information);
                        }
                        else
                        {
                            ＣＯＭポート選択.SetItemChecked(Module1.ポート番号 - 1, true);
                        }
                    }
                    // ポートNOが有効（あるか）
                    else
                    {
                        // A port that does not exist is unticked, so stale ticks from an earlier
                        // scan are cleared.
                        ＣＯＭポート選択.SetItemChecked(Module1.ポート番号 - 1, false);
                    }

                    if (val >= 1f)
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, 1f, Brushes.Blue, true);
                        Module1.frm1.プログレスバー.Visible = false;
                    }
                    else
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, val, Brushes.MediumSlateBlue, true);
                    }

                    cnt = cnt + 1;
                }
                while (cnt <= 16);
            }
            catch (Exception ex)
            {
                Module1.情報 = "Error: PICProg4U error code(1002)";
                詳細情報更新();
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);
            }

            // The USB check and the final message run after the try/catch, so they still happen
            // when the port loop ended early with error 1002.
            ＵＳＢシリアルチェック();
            Module1.情報ボックス背景色 = "情報";
            Module1.情報取得(39, ref Module1.情報);
            情報ボックス更新();
            詳細情報更新();
        }

        /// <summary>
        /// ＵＳＢシリアルチェック
        /// </summary>
        public void ＵＳＢシリアルチェック()
        {
            // The WMI objects are late-bound through dynamic, so member names such as Dependent,
            // Name and Manufacturer are resolved only at run time.
            dynamic com;
            dynamic coms;
            dynamic wmi;
            string catchComments;
            // "." is the local machine in the WMI moniker. "(COM" is what the code looks for in a
            // device name to detect a serial port.
            const string sWmi = ".";
            const string sCom = "(COM";
            int number;
            int checkcount = 0;
            float val = 0f;
            Module1.frm1.プログレスバー.Visible = true;
            try
            {
                // The winmgmts moniker binds to the root\cimv2 namespace.
                // Win32_USBControllerDevice lists one association per device attached to a USB
                // controller.
                wmi = ((dynamic)Microsoft.VisualBasic.Interaction.GetObject($@"winmgmts:\\{sWmi}\root\cimv2"));
                coms = ((dynamic)wmi.ExecQuery("Select * From Win32_USBControllerDevice"));
                foreach (var com2 in coms)
                {
                    com = com2;
                    Application.DoEvents(); // 処理をＯＳに返し他のイベントに処理する時間を与える
                    // Progress is counted against 127 entries, so the bar completes and hides only
                    // on the 128th association; with fewer it stays partly drawn.
                    val = checkcount / (float)127; // 総数127
                    // Dependent is a WMI object path of the form …Win32_PnPEntity.DeviceID="…".
                    // Removing the double quotes and taking the part after the first '=' leaves
                    // just the DeviceID value.
                    catchComments = Microsoft.VisualBasic.Strings.Replace(Conversions.ToString(com.Dependent), "\"", "", 1, -1, CompareMethod.Binary);
                    catchComments = ((dynamic)Microsoft.VisualBasic.Strings.Split(catchComments, "=", -1, CompareMethod.Binary))[1];
                    // Single quotes are backslash-escaped because the ID is placed inside a quoted
                    // WQL string in the next query.
                    catchComments = catchComments.Replace("'", "\\'");
                    foreach (var com1 in wmi.ExecQuery($@"Select * From Win32_PnPEntity Where DeviceID = '{catchComments}'"))
                    {
                        {
                            var withBlock = com1;
                            // InStr is 1-based and returns 0 when "(COM" is absent, so number > 0
                            // means the device name shows a COM port.
                            number = Microsoft.VisualBasic.Strings.InStr(Conversions.ToString(withBlock.Name), sCom, CompareMethod.Binary);
                            Module1.情報ボックス背景色 = "情報";
                            Module1.情報 = Conversions.ToString(withBlock.Name + withBlock.Manufacturer);
                            情報ボックス更新();
                            詳細情報更新();
                            // Each matched device's name and maker are first shown as plain
                            // information, and message 40 is added only for names that contain a
                            // COM port.
                            if (number > 0)
                            {
                                Module1.情報ボックス背景色 = "情報";
                                Module1.情報取得(40, ref Module1.情報);
                                情報ボックス更新();
                                詳細情報更新();
                            }
                        }
                    }

                    if (val >= 1f)
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, 1f, Brushes.Blue, true);
                        Module1.frm1.プログレスバー.Visible = false;
                    }
                    else
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, val, Brushes.MediumSlateBlue, true);
                    }

                    checkcount = checkcount + 1;
                }
            }
            catch (Exception ex)
            {
                Module1.情報 = "Error: PICProg4U error code(1001)";
                詳細情報更新();
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);
            }
        }

        /// <summary>
        /// ピン機能
        /// </summary>
        /// <remarks>
        /// ピン機能の選択
        /// </remarks>
        private void ピン機能_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Checked positions 0..7 map in order to DCD, RxD, TxD, DTR, DSR, RTS, CTS and RI.
            // Each flag is rewritten on every change, so the Module1 flags always mirror the whole
            // list.
            if (ピン機能.GetItemChecked(0) == true)
            {
                Module1.ＤＣＤトグル = true;
            }
            else
            {
                Module1.ＤＣＤトグル = false;
            }

            if (ピン機能.GetItemChecked(1) == true)
            {
                Module1.ＲｘＤトグル = true;
            }
            else
            {
                Module1.ＲｘＤトグル = false;
            }

            if (ピン機能.GetItemChecked(2) == true)
            {
                Module1.ＴｘＤトグル = true;
            }
            else
            {
                Module1.ＴｘＤトグル = false;
            }

            if (ピン機能.GetItemChecked(3) == true)
            {
                Module1.ＤＴＲトグル = true;
            }
            else
            {
                Module1.ＤＴＲトグル = false;
            }

            if (ピン機能.GetItemChecked(4) == true)
            {
                Module1.ＤＳＲトグル = true;
            }
            else
            {
                Module1.ＤＳＲトグル = false;
            }

            if (ピン機能.GetItemChecked(5) == true)
            {
                Module1.ＲＴＳトグル = true;
            }
            else
            {
                Module1.ＲＴＳトグル = false;
            }

            if (ピン機能.GetItemChecked(6) == true)
            {
                Module1.ＣＴＳトグル = true;
            }
            else
            {
                Module1.ＣＴＳトグル = false;
            }

            if (ピン機能.GetItemChecked(7) == true)
            {
                Module1.ＲＩトグル = true;
            }
            else
            {
                Module1.ＲＩトグル = false;
            }
        }

        private void ToolBar1_ButtonClick(object sender, ToolBarButtonClickEventArgs e)
        {
            // The button is found by its position in the toolbar, so 0..5 are open, read, write,
            // verify, blank check and erase, and reordering the buttons changes the action.
            switch (ToolBar1.Buttons.IndexOf(e.Button))
            {
                // Open Hexファイルのオープン
                case 0:
                    {
                        HexFileOpen();
                        break;
                    }
                // デバイスから読み出す
                case 1:
                    {
                        デバイスから読み込む();
                        break;
                    }
                // デバイスに書き込む
                case 2:
                    {
                        すべて書き込む();
                        break;
                    }
                // ベリファイ
                case 3:
                    {
                        デバイスを照合();
                        break;
                    }
                // ブランクチェック
                case 4:
                    {
                        // An empty プログラマ means 再検索 never found a JDM, so blank check is refused
                        // with message 2.
                        if (Operators.CompareString(Module1.プログラマ, "", false) == 0)
                        {
                            Module1.情報取得(2, ref Module1.情報);
                            Module1.情報ボックス背景色 = "注意";
                            情報ボックス更新();
                            詳細情報更新();
                            return;
                        }

                        // Index 0 or an empty name means no device is chosen. The
                        // non-short-circuit | evaluates both sides, which has no side effects
                        // here.
                        if (デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)
                        {
                            Module1.情報ボックス背景色 = "注意";
                            Module1.情報取得(4, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                            return;
                        }

                        // Hardware number 1 together with OTP memory stops here with message 23,
                        // before anything is sent to the device.
                        if (Module1.ハードウェア番号 == 1 & Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
                        {
                            Module1.情報取得(23, ref Module1.情報);
                            Module1.情報ボックス背景色 = "注意";
                            情報ボックス更新();
                            return;
                        }

                        // The counter is tested before use, so the first operation (回数 = 0) and
                        // each later multiple of 10 call 充電. The increment then moves the count
                        // off the multiple, so 充電 is not repeated at once.
                        if (Module1.回数 % 10 == 0)
                        {
                            Module1.充電();
                            Module1.回数 = Module1.回数 + 1;
                        }

                        // Only core types 12 and 14 have a blank-check routine; any other value
                        // falls through and does nothing.
                        if (Module1.コアタイプ == 12)
                        {
                            Module1.ブランクチェック１２();
                        }

                        if (Module1.コアタイプ == 14)
                        {
                            Module1.ブランクチェック１４();
                        }

                        // 作業中止なので戻す
                        if (Module1.作業中止)
                        {
                            // A stop raised during the check is cleared here, so the next
                            // operation does not see it and abort at once.
                            Module1.作業中止 = false;
                        }

                        break;
                    }
                // デバイスを消去する
                case 5:
                    {
                        デバイスを消去する();
                        break;
                    }
            }
        }

        private void 読み込みメニュー_Click(object sender, EventArgs e)
        {
            デバイスから読み込む();
        }

        /// <summary>
        /// Reads the chosen device into the code buffers and rebuilds config, OSCCAL and display
        /// state. It then compares the device ID from the device with the expected one and may
        /// switch the selected device.
        /// </summary>
        private void デバイスから読み込む()
        {
            if (Operators.CompareString(Module1.プログラマ, "", false) == 0)
            {
                Module1.情報取得(2, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                詳細情報更新();
                return;
            }

            // The guards match the blank-check ones, except for message 5 when no device is
            // chosen.
            if (デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)
            {
                Module1.情報ボックス背景色 = "注意";
                Module1.情報取得(5, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();
                return;
            }

            if (Module1.ハードウェア番号 == 1 & Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
            {
                Module1.情報取得(23, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                return;
            }

            if (Module1.回数 % 10 == 0)
            {
                Module1.充電();
                Module1.回数 = Module1.回数 + 1;
            }

            int cnt, range;
            if (Module1.コアタイプ == 12)
            {
                Module1.情報取得(137, ref Module1.情報);
                Module1.情報ボックス背景色 = "情報";
                情報ボックス更新();
                詳細情報更新();

                // 読み出すデバイスに合わせて命令を変更
                if (Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
                {
                    // The same command-set switch is made for both cores, so an OTP and a flash
                    // part of one core use different command sets for the read.
                    Module1.ＯＴＰ用６ビットコマンドセット();
                }
                else
                {
                    Module1.ＦＬＡＳＨ用６ビットコマンドセット();
                }

                // バッファ holds two bytes per program word, low byte first, as the OSCCAL lines below
                // read it.
                Module1.読み込む();
                { // Copy all, just in case.
                    int offs = 0;
                    // With コードメモリサイズ = 512 words, range is 1023, so bytes 0..1023 are copied.
                    range = 2 * Module1.コードメモリサイズ - 1;
                    for (cnt = offs; cnt <= range; cnt++)
                        Module1.コードバッファ[cnt] = Module1.バッファ[cnt];
                }

                // The high byte is weighted by 256, so ConfigH 0x0F and ConfigL 0xFF give 0x0FFF.
                Module1.コンフィグバッファ = Module1.ConfigH * 256 + Module1.ConfigL;

                // OSCCAL is taken from the last program word: for 512 words, bytes 1022 (low) and
                // 1023 (high).
                Module1.OsccalL = Module1.バッファ[2 * Module1.コードメモリサイズ - 2]; // ************ OSCCAL offset handling ***********
                Module1.OsccalH = Module1.バッファ[2 * Module1.コードメモリサイズ - 1];
                Module1.ＯＳＣＣＡＬバッファ = Module1.OsccalH * 256 + Module1.OsccalL;
                Module1.デフォルトＯＳＣＣＡＬ = Module1.ＯＳＣＣＡＬバッファ; // 後でコードメモリ（デフォルトＯＳＣＣＡＬ・ＯＳＣＣＡＬ１・ＯＳＣＣＡＬ２、ユーザーＩＤ）の変更を制御するため
                // The Bu… bytes are not set in this method, so the backup value is built from
                // whatever Module1 already holds.
                Module1.バックアップＯＳＣＣＡＬバッファ = Module1.BuOsccalH * 256 + Module1.BuOsccalL; // PIC16F716のみに存在する（バックアップＯＳＣＣＡＬは、デフォルトＯＳＣＣＡＬ２）
                Module1.デフォルトＯＳＣＣＡＬ２ = Module1.バックアップＯＳＣＣＡＬバッファ; // PIC16F716のみに存在する（バックアップＯＳＣＣＡＬは、デフォルトＯＳＣＣＡＬ２）
                コードメモリグリッド表示更新();
                ユーザーＩＤ更新();
                コンフィグ並び替え();
                デバイス情報更新();
            }

            if (Module1.コアタイプ == 14)
            {
                Module1.情報ボックス背景色 = "情報";
                Module1.情報取得(137, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();

                // 読み出すデバイスに合わせて命令を変更
                if (Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
                {
                    Module1.ＯＴＰ用６ビットコマンドセット();
                }
                else
                {
                    Module1.ＦＬＡＳＨ用６ビットコマンドセット();
                }

                // Config memory is read inside its own スタート/エンド pair, before the code read, so an
                // abort there stops the method before any buffer is overwritten.
                Module1.スタート();
                Module1.コンフィグメモリ読み込み();
                Module1.エンド();
                // The stop flag is reset before returning, so the next operation starts clean;
                // message 138 reports the failed read.
                if (Module1.作業中止)
                {
                    Module1.作業中止 = false;
                    Module1.情報ボックス背景色 = "注意";
                    Module1.情報取得(138, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    return;
                }

                Module1.読み込む();
                // Data memory is read only for parts that report a non-zero size, so parts without
                // it skip that step.
                if (Module1.データメモリサイズ != 0)
                {
                    Module1.データメモリ読み込み();
                }
                { // Copy all, just in case.
                    // The same 2 × words byte copy as for core 12, but into コードバッファ14.
                    int offs = 0;
                    range = 2 * Module1.コードメモリサイズ - 1;
                    for (cnt = offs; cnt <= range; cnt++)
                        Module1.コードバッファ14[cnt] = Module1.バッファ[cnt];
                }

                Module1.コンフィグバッファ = Module1.ConfigH * 256 + Module1.ConfigL;

                Module1.コンフィグバッファ２ = Module1.Config2H * 256 + Module1.Config2L;
                // The mask keeps only bits 12 and 13, so 0x3FFF gives 0x3000 and 0x0FFF gives 0.
                Module1.デフォルトバンドギャップ = Module1.コンフィグバッファ & 0x3000;
                // Here OSCCAL is read from コードバッファ14 rather than バッファ; right after the copy the
                // two hold the same bytes.
                Module1.OsccalL = Module1.コードバッファ14[2 * Module1.コードメモリサイズ - 2];
                Module1.OsccalH = Module1.コードバッファ14[2 * Module1.コードメモリサイズ - 1];
                Module1.ＯＳＣＣＡＬバッファ = Module1.OsccalH * 256 + Module1.OsccalL;
                Module1.デフォルトＯＳＣＣＡＬ = Module1.ＯＳＣＣＡＬバッファ; // 後でコードメモリ（デフォルトＯＳＣＣＡＬ・ＯＳＣＣＡＬ１・ＯＳＣＣＡＬ２、ユーザーＩＤ）の変更を制御するため
                // OSCCAL1 and OSCCAL2 come from their own byte pairs in Module1, and their default
                // copies are saved for the same later comparison as the main OSCCAL.
                Module1.ＯＳＣＣＡＬ１バッファ = Module1.Osccal1H * 256 + Module1.Osccal1L;
                Module1.デフォルトＯＳＣＣＡＬ１ = Module1.ＯＳＣＣＡＬ１バッファ; // 後でコードメモリ（デフォルトＯＳＣＣＡＬ・ＯＳＣＣＡＬ１・ＯＳＣＣＡＬ２、ユーザーＩＤ）の変更を制御するため
                Module1.ＯＳＣＣＡＬ２バッファ = Module1.Osccal2H * 256 + Module1.Osccal2L;
                Module1.デフォルトＯＳＣＣＡＬ２ = Module1.ＯＳＣＣＡＬ２バッファ; // 後でコードメモリ（デフォルトＯＳＣＣＡＬ・ＯＳＣＣＡＬ１・ＯＳＣＣＡＬ２、ユーザーＩＤ）の変更を制御するため
                コードメモリグリッド表示更新();
                データメモリグリッド表示更新();
                ユーザーＩＤ更新();
                コンフィグ並び替え();
                デバイス情報更新();
            }
            // デバイスＩＤの確認
            if ((Module1.デバイスＩＤ & Module1.デバイスＩＤマスク) != (Module1.デバイスＩＤバッファ & Module1.デバイスＩＤマスク))
            {
                // Only the bits kept by the mask are compared: with mask 0xFFF0, IDs 0x1234 and
                // 0x1230 match. This check runs for every core type, including ones that read
                // nothing above.
                if (Operators.CompareString(Module1.推定デバイス名, "", false) == 0)
                {
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(139, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                }
                else
                {
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(140, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.情報取得(141, ref Module1.情報);
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                    Module1.情報取得(142, ref Module1.情報);
                    詳細情報更新();
                    // When the ID points to another known part, that name becomes the device and
                    // the combo is moved to it, so later operations use the detected part.
                    Module1.デバイス名 = Module1.推定デバイス名;
                    デバイスを選択.SelectedItem = Module1.デバイス名;
                }
            }
            else
            {
                Module1.情報ボックス背景色 = "情報";
                Module1.情報取得(143, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();
            }
        }

        /// <summary>
        /// バンドギャップ値補正
        /// </summary>
        /// <remarks>
        /// バンドギャップ値補正
        /// </remarks>
        private void MenuItem10_Click(object sender, EventArgs e)
        {
            // The click only calls 補正値書き込み; none of the programmer, device or OTP checks used by
            // the toolbar run here.
            補正値書き込み();
        }
    }
}
