/*
 * Sets up the form for the chip named in Module1.デバイス名, clears the shared code, data, user-ID and
 * configuration buffers in Module1, and renders the code buffer as a hex-and-ASCII dump. デバイス選択処理
 * drives the sequence. It matches the name against fixed patterns to set Module1.ＣＰ, Module1.ＣＰＤ
 * and control visibility, then resets the Module1 state. Next it loads the definition files, then
 * calls バッファクリア again and コードメモリグリッド表示更新, so both work from whatever core type and memory sizes
 * are current after loading. The buffer layout differs by Module1.コアタイプ (12, 14, 16 or 24), and
 * every routine branches on that value.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PICProg4U
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// The pattern checks below are separate if statements, not an else-if chain, so a name
        /// that matches several blocks gets the values of the last one. For example, "PIC16F77"
        /// matches both the "PIC16F7*7" block and the PIC16F72–77 block, which leaves Module1.ＣＰ at
        /// 16 and WriteDataMemoryCheck unchecked. Control visibility is only set by the blocks that
        /// touch it. A name outside those blocks keeps the radio-button visibility left by the
        /// previous selection.
        /// </summary>
        private void デバイス選択処理()
        {
            // LikeString with CompareMethod.Binary is case-sensitive, and "*" matches any run of
            // characters, including none. So "PIC10F*" matches every name that starts with that
            // prefix.
            if (LikeOperator.LikeString(Module1.デバイス名, "PIC10F*", CompareMethod.Binary))
            {
                アダプタ使用();
                Module1.ＣＰ = 8;
            }

            // The non-short-circuit "|" evaluates both LikeString calls. The result is the same as
            // "||" because neither call has a side effect on the name.
            if ((LikeOperator.LikeString(Module1.デバイス名, "PIC12C5*", CompareMethod.Binary) | LikeOperator.LikeString(Module1.デバイス名, "PIC12CE5*", CompareMethod.Binary)))
            {
                Module1.ＣＰ = 8;
            }

            if ((LikeOperator.LikeString(Module1.デバイス名, "PIC12C67*", CompareMethod.Binary) | LikeOperator.LikeString(Module1.デバイス名, "PIC12CE67*", CompareMethod.Binary)))
            {
                Module1.ＣＰ = 16224;
            }

            if ((Operators.CompareString(Module1.デバイス名, "PIC12F508", false) == 0 
                | Operators.CompareString(Module1.デバイス名, "PIC12F509", false) == 0 
                | Operators.CompareString(Module1.デバイス名, "PIC12F510", false) == 0))
            {
                Module1.ＣＰ = 8;
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F54", false) == 0 
                | Operators.CompareString(Module1.デバイス名, "PIC16F57", false) == 0 
                | Operators.CompareString(Module1.デバイス名, "PIC16F59", false) == 0)))
            {
                Module1.ＣＰ = 8;
                // Within the PIC16F54/57/59 group, only 57 and 59 also call アダプタ使用. PIC16F54 gets
                // only the Module1.ＣＰ value.
                if (((Operators.CompareString(Module1.デバイス名, "PIC16F57", false) == 0 
                    | Operators.CompareString(Module1.デバイス名, "PIC16F59", false) == 0)))
                {
                    アダプタ使用();
                }
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F505", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC16F506", false) == 0)))
            {
                Module1.ＣＰ = 16;
            }

            // This is the only group that shows the three radio buttons and ＢＧチェック. ＢＧチェック is
            // shown disabled here, and the else branch hides it, so its state is decided for every
            // name.
            if (((Operators.CompareString(Module1.デバイス名, "PIC12F629", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC12F675", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC16F630", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC16F676", false) == 0)))
            {
                Module1.ＣＰ = 128;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = true;
                ラジオボタン修正.Visible = true;
                ラジオボタン消去.Visible = true;
                ＢＧチェック.Visible = true;
                ＢＧチェック.Enabled = false;
            }
            else
            {
                // ＢＧチェック is disabled in both branches, so no name selected here leaves it enabled.
                ＢＧチェック.Visible = false;
                ＢＧチェック.Enabled = false;
            }

            // "PIC16F68*" also covers names such as "PIC16F684" or "PIC16F688". They get the same
            // values as the exact names listed with them.
            if (((Operators.CompareString(Module1.デバイス名, "PIC12F635", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC12F683", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC16F636", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC16F639", false) == 0
                | Operators.CompareString(Module1.デバイス名, "PIC16F690", false) == 0
                | LikeOperator.LikeString(Module1.デバイス名, "PIC16F68*", CompareMethod.Binary))))
            {
                Module1.ＣＰ = 64;
                Module1.ＣＰＤ = 128;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }


            // Exact comparison means "PIC16F627A" and "PIC16F628A" do not match here. They fall
            // through to the next block instead.
            if (((Operators.CompareString(Module1.デバイス名, "PIC16F627", false) == 0
                    | Operators.CompareString(Module1.デバイス名, "PIC16F628", false) == 0)))
            {
                Module1.ＣＰ = 15360;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F627A", false) == 0
                    | Operators.CompareString(Module1.デバイス名, "PIC16F628A", false) == 0
                    | Operators.CompareString(Module1.デバイス名, "PIC16F648A", false) == 0)))
            {
                アダプタ使用();
                Module1.ＣＰ = 8192;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            // "PIC16F7*7" matches any name that begins "PIC16F7" and ends "7", for example
            // "PIC16F737", "PIC16F777" and also "PIC16F77". The else branch rechecks
            // WriteDataMemoryCheck for every other name, so a setting from an earlier device never
            // carries over.
            if (((Operators.CompareString(Module1.デバイス名, "PIC16F716", false) == 0
                | LikeOperator.LikeString(Module1.デバイス名, "PIC16F7*7", CompareMethod.Binary))))
            {
                Module1.ＣＰ = 8192;
                WriteDataMemoryCheck.Checked = false;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }
            else
            {
                WriteDataMemoryCheck.Checked = true;
            }

            // This block runs after the previous one, so for "PIC16F77", which also matched
            // "PIC16F7*7", the 16 set here replaces the 8192 set there.
            if (((Operators.CompareString(Module1.デバイス名, "PIC16F72", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F73", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F74", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F76", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F77", false) == 0)))
            {
                アダプタ使用();
                Module1.ＣＰ = 16;
                WriteDataMemoryCheck.Checked = false;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }
            else if (!((Operators.CompareString(Module1.デバイス名, "PIC16F716", false) == 0
                | LikeOperator.LikeString(Module1.デバイス名, "PIC16F7*7", CompareMethod.Binary))))
            {
                WriteDataMemoryCheck.Checked = true;
            }


            if (((Operators.CompareString(Module1.デバイス名, "PIC16F818", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F819", false) == 0)))
            {
                Module1.ＣＰ = 8192;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F84", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F84A", false) == 0)))
            {
                Module1.ＣＰ = 16368;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F87", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F88", false) == 0)))
            {
                Module1.ＣＰ = 8192;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F870", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F871", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F872", false) == 0)))
            {
                アダプタ使用();
                // 4096 * 3 + 48 evaluates to 12336. The next block uses the same expression.
                Module1.ＣＰ = 4096 * 3 + 48;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F873", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F874", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F876", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F877", false) == 0)))
            {
                アダプタ使用();
                Module1.ＣＰ = 4096 * 3 + 48;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            if (((Operators.CompareString(Module1.デバイス名, "PIC16F873A", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F874A", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F876A", false) == 0
                 | Operators.CompareString(Module1.デバイス名, "PIC16F877A", false) == 0)))
            {
                アダプタ使用();
                Module1.ＣＰ = 8192;
                Module1.ＣＰＤ = 256;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }

            // "PIC16F91*" matches names such as "PIC16F913" or "PIC16F917". "PIC16F946" is
            // compared exactly.
            if ((LikeOperator.LikeString(Module1.デバイス名, "PIC16F91*", CompareMethod.Binary)
                 | Operators.CompareString(Module1.デバイス名, "PIC16F946", false) == 0))
            {
                アダプタ使用();
                Module1.ＣＰ = 64;
                Module1.ＣＰＤ = 128;
                ラジオボタンデフォルト.Visible = false;
                ラジオボタン修正.Visible = false;
                ラジオボタン消去.Visible = false;
            }


            // Module1.情報取得 is passed a message number and Module1.情報 by reference. The text in
            // Module1.情報 is then pushed to the info box and detail view, with the background
            // keyword "情報".
            Module1.情報取得(113, ref Module1.情報);
            Module1.情報ボックス背景色 = "情報";
            情報ボックス更新();
            詳細情報更新();

            // バッファ初期化
            汎用バッファクリア();
            // These bytes and the configuration, OSCCAL and default values are reset so nothing
            // from the previously selected device shows through. This happens before the
            // definition files load and before the checksum is recalculated.
            Module1.OsccalH = 255;
            Module1.OsccalL = 255;
            Module1.BuOsccalH = 255;
            Module1.BuOsccalL = 255;
            Module1.ConfigH = 255;
            Module1.ConfigL = 255;
            Module1.Config2H = 255;
            Module1.Config2L = 255;
            ラジオボタンデフォルト.Checked = true;
            Module1.デバイスＩＤバッファ = 0;
            // Only column 1 of row 0 in both history arrays is overwritten with the new device
            // name. Other cells keep their contents.
            Module1.履歴[0, 1] = Module1.デバイス名;
            Module1.デバイス履歴[0, 1] = Module1.デバイス名;
            Module1.コンフィグ = 0;
            Module1.コンフィグ２ = 0;
            Module1.デフォルトコンフィグ = 0;
            Module1.デフォルトコンフィグ２ = 0;
            Module1.コンフィグバッファ = 0;
            Module1.コンフィグバッファ２ = 0;
            Module1.ＯＳＣＣＡＬバッファ = 0;
            Module1.ＯＳＣＣＡＬ１バッファ = 0;
            Module1.ＯＳＣＣＡＬ２バッファ = 0;
            Module1.デフォルトＯＳＣＣＡＬ = 0;
            Module1.デフォルトＯＳＣＣＡＬ１ = 0;
            Module1.デフォルトＯＳＣＣＡＬ２ = 0;
            Module1.デフォルトバンドギャップ = 12288;
            Module1.チェックサム = "";
            // This first clear runs with the core type and sizes from before loading. The call is
            // repeated inside the try block once the definitions are read.
            バッファクリア();

            // コンフィグ初期化
            コンフィグ初期化();

            // These steps must run in this order. Definitions and translation tables come before
            // configuration, the buffers are cleared before the grids are drawn from them, and the
            // checksum is computed on the cleared buffers before device info is refreshed.
            try
            {
                デバイス定義ファイル読み込み();
                対訳表読み込み();
                コンフィグ定義ファイル読み込み();
                コンフィグ更新();
                // The buffers are cleared again after the definition and configuration reads, so
                // the fill uses whichever core type and memory sizes are current at this point.
                バッファクリア();
                コードメモリグリッド表示更新();
                データメモリグリッド表示更新();
                ユーザーＩＤ初期化();
                ユーザーＩＤ更新();
                Module1.チェックサム計算();
                デバイス情報更新();
            }
            catch (Exception)
            {
                // Any exception in the loading chain ends up here. A message box shows message 114
                // and the method returns early, so the history update and title change below are
                // skipped.
                Module1.情報取得(114, ref Module1.情報);
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                詳細情報更新();
                return;
            }

            Module1.情報取得(115, ref Module1.情報);
            Module1.情報ボックス背景色 = "情報";
            情報ボックス更新();
            詳細情報更新();

            // Conversion.Val returns 0 for an empty or non-numeric string as well as for "0". So a
            // missing Module1.対応 value also takes the warning path.
            if (Conversion.Val(Module1.対応) == 0)
            {
                Module1.情報ボックス背景色 = "注意";
                Module1.情報取得(116, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();

                Module1.情報取得(117, ref Module1.情報);
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);
                // Message 114 is fetched into Module1.情報 after the message box, so the detail view
                // ends on that text rather than on message 117.
                Module1.情報取得(114, ref Module1.情報);
                詳細情報更新();
            }
            else
            {
                Module1.情報取得(118, ref Module1.情報);
                Module1.情報ボックス背景色 = "情報";
                情報ボックス更新();
                詳細情報更新();

                // The device history is updated only when Module1.対応 is non-zero and the whole
                // load succeeded.
                デバイス履歴更新();

                // The non-short-circuit "&" evaluates both conditions. The warning branch needs
                // Module1.ハードウェア番号 to be 1 and Module1.メモリタイプ to be exactly "OTP", compared
                // case-sensitively.
                if (Module1.ハードウェア番号 == 1 & Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
                {
                    Module1.情報取得(23, ref Module1.情報);
                    Module1.情報ボックス背景色 = "注意";
                    情報ボックス更新();
                }
                else
                {
                    // Only this path replaces the form title with message 24 and sets Module1.回数
                    // to 0. The OTP warning path leaves both as they were.
                    Module1.情報取得(24, ref Module1.情報);
                    this.Text = Module1.情報;
                    Module1.回数 = 0;
                }
            }
        }



        /// <summary>
        /// Fills the buffer that matches Module1.コアタイプ with 255-based patterns, then always fills
        /// the configuration memory buffer. For a core type other than 12, 14, 16 or 24, the
        /// configuration buffer is the only one written.
        /// </summary>
        public void バッファクリア()
        {
            int i;

            // 12-bit core words are stored as two bytes, low then high. The pair 255, 15 is what
            // the dump routine shows as "FFF" once the high byte is printed first.
            if (Module1.コアタイプ == 12)
            {
                if (Module1.ＯＳＣＣＡＬサイズ > 0)
                {
                    // The loop steps by two. For a Module1.コードメモリサイズ of 512, the end is 1022 and i
                    // runs 0, 2, … 1022, so bytes 0 through 1023 are written.
                    var codeEnd = Module1.コードメモリサイズ * 2 - 2;
                    for (i = 0; i <= codeEnd; i += 2)
                    {
                        Module1.コードバッファ[i] = 255;
                        Module1.コードバッファ[i + 1] = 15;
                    }
                }
                else
                {
                    // Here the end is 2n−1, and with a step of 2 the last even i is still 2n−2.
                    // For 512 words, i again stops at 1022 and byte 1023 is the last one written.
                    var codeEnd = Module1.コードメモリサイズ * 2 - 1;
                    for (i = 0; i <= codeEnd; i += 2)
                    {
                        Module1.コードバッファ[i] = 255;
                        Module1.コードバッファ[i + 1] = 15;
                    }
                }

                // The data buffer is filled byte by byte over twice Module1.データメモリサイズ. For a size
                // of 64, that covers indices 0 to 127.
                var dataEnd = Module1.データメモリサイズ * 2 - 1;
                for (i = 0; i <= dataEnd; i++)
                {
                    Module1.データバッファ[i] = 255;
                }

                // Module1.ユーザーＩＤ entries 0 through 7 are set, eight in all.
                for (i = 0; i <= 7; i++)
                {
                    Module1.ユーザーＩＤ[i] = 255;
                }
            }

            // The 14-bit core uses Module1.コードバッファ14, and each word's high byte is 63 rather than
            // 15.
            if (Module1.コアタイプ == 14)
            {
                if (Module1.ＯＳＣＣＡＬサイズ > 0)
                {
                    var codeEnd = Module1.コードメモリサイズ * 2 - 2;
                    for (i = 0; i <= codeEnd; i += 2)
                    {
                        Module1.コードバッファ14[i] = 255;
                        Module1.コードバッファ14[i + 1] = 63;
                    }
                }
                else
                {
                    var codeEnd = Module1.コードメモリサイズ * 2 - 1;
                    for (i = 0; i <= codeEnd; i += 2)
                    {
                        Module1.コードバッファ14[i] = 255;
                        Module1.コードバッファ14[i + 1] = 63;
                    }
                }

                var dataEnd = Module1.データメモリサイズ * 2 - 1;
                for (i = 0; i <= dataEnd; i++)
                {
                        Module1.データバッファ[i] = 255;
                }
                for (int i3 = 0; i3 <= 7; i3++)
                {
                    Module1.ユーザーＩＤ[i3] = 255;
                }
            }

            // The 16-bit core fills both bytes of each word with 255.
            if (Module1.コアタイプ == 16)
            {
                if (Module1.ＯＳＣＣＡＬサイズ > 0)
                {
                    var codeEnd = Module1.コードメモリサイズ * 2 - 2;
                    for (i = 0; i <= codeEnd; i += 2)
                    {
                        Module1.コードバッファ16[i] = 255;
                        Module1.コードバッファ16[i + 1] = 255;
                    }

                }
                else
                {
                    var codeEnd = Module1.コードメモリサイズ * 2 - 1;
                    for (i = 0; i <= codeEnd; i += 2)
                    {
                        Module1.コードバッファ16[i] = 255;
                        Module1.コードバッファ16[i + 1] = 255;
                    }
                }

                var dataEnd = Module1.データメモリサイズ * 2 - 1;
                for (i = 0; i <= dataEnd; i++)
                {
                    Module1.データバッファ[i] = 255;
                }
                for (int i4 = 0; i4 <= 7; i4++)
                {
                    Module1.ユーザーＩＤ[i4] = 255;
                }
            }

            // Here the loop steps by three and writes three consecutive bytes per pass. The end is
            // still computed as Module1.コードメモリサイズ * 2 − 1.
            if (Module1.コアタイプ == 24)
            {
                int codeEnd = Module1.コードメモリサイズ * 2 - 1;
                for (i = 0; i <= codeEnd; i += 3)
                {
                    Module1.コードバッファ24[i] = 255;
                    Module1.コードバッファ24[i + 1] = 255;
                    Module1.コードバッファ24[i + 2] = 255;
                }

                var dataEnd = Module1.データメモリサイズ * 2 - 1;
                for (i = 0; i <= dataEnd;i++)
                {
                    Module1.データバッファ[i] = 255;
                }
                for (int i4 = 0; i4 <= 7; i4++)
                {
                    Module1.ユーザーＩＤ[i4] = 255;
                }
            }

            // The configuration memory buffer is always cleared over indices 0 to 8191, whatever
            // the core type.
            for (i = 0; i <= 8191; i++)
            {
                Module1.コンフィグメモリバッファ[i] = 255;
            }
        }

        /// <summary>
        /// Writes 255 into Module1.バッファ at indices 0 through 262143, which is 262144 entries. No
        /// size check is made against the array.
        /// </summary>
        public void 汎用バッファクリア()
        {
            var lastIndex = 262143;
            for (int i = 0; i <= lastIndex; i++)
            {
                Module1.バッファ[i] = 255;
            }

        }

        /// <summary>
        /// Rebuilds the text of コードメモリボックス as rows of eight words, each row showing an address
        /// label, the word values and an ASCII column. The progress bar advances once per row. No
        /// branch matches core type 24 or any value other than 12, 14 or 16, so the box keeps its
        /// earlier text in those cases.
        /// </summary>
        public void コードメモリグリッド表示更新()
        {
            float x = 0f;
            Module1.frm1.プログレスバー.Visible = true;

            コードメモリボックス.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            // When Module1.ツールバー is true, the box is hidden but its text is still rebuilt below.
            if ((Module1.ツールバー))
            {
                コードメモリボックス.Visible = false;
            }
            else
            {
                コードメモリボックス.Visible = true;
            }

            int k;
            string b;
            int i;

            if (Module1.コアタイプ == 12)
            {
                k = 0;
                string exp = "";
                // Math.Round uses round-half-to-even by default, so the row count for sizes that
                // are not multiples of eight can round down. For example, 20 words gives 2.5,
                // which rounds to 2 rows, while 12 words gives 1.5, which rounds to 2.
                int adr_G = (int)Math.Round((double)Module1.コードメモリサイズ / 8d);
                var lastRow = adr_G - 1;
                for (int adr = 0; adr <= lastRow; adr++)
                {
                    // Application.DoEvents lets the form repaint and handle input between rows
                    // while the text is built.
                    Application.DoEvents();

                    // The fraction runs from 0 on the first row to exactly 1 on the last. For 64
                    // rows, row 63 gives 63/63 = 1, which is the only value that switches the bar
                    // to blue and hides it.
                    x = (float)adr/ (float)(adr_G - 1);
                    // The label is the index of the row's first word, adr * 8, padded to three
                    // digits. Row 2 is labelled with 16.
                    exp = exp + " " + Module1.Dec2Hex(adr * 8, 3) + ":";
                    Module1.アスキーコード = "";
                    i = 1;
                    do
                    {
                        b = "";
                        int byteCount = 0;
                        do
                        {
                            // Each new byte's text is put in front of b, so the second byte of the
                            // pair prints first. If Dec2Hex gives two digits, the bytes 255 then
                            // 15 build "0F" + "FF" = "0FFF". An empty result puts " FFF" in front
                            // instead.
                            if (Operators.CompareString(Module1.Dec2Hex(Module1.コードバッファ[k], 2), "", false) == 0)
                            {
                                b = " FFF" + b;
                            }
                            else if (Operators.CompareString(Module1.Dec2Hex(Module1.コードバッファ[k], 2), "", false) != 0)
                            {
                                b = Module1.Dec2Hex(Module1.コードバッファ[k], 2) + b;
                            }
                            k++;
                            byteCount++;
                        }
                        while (byteCount <= 1);
                        // Strings.Mid is 1-based. Taking three characters from position 2 drops
                        // the leading digit, so "0FFF" becomes "FFF".
                        b = Strings.Mid(b, 2, 3);
                        exp = exp + " " + b;
                        // After the inner loop, k − 1 is the high byte and k − 2 the low byte, so
                        // the ASCII column also shows the high byte first. Bytes below 33 are
                        // shown as "･".
                        if (Module1.コードバッファ[k - 1] < 33)
                        {
                            Module1.アスキーコード += "･";
                        }
                        else
                        {
                            Module1.アスキーコード += Convert.ToChar(Module1.コードバッファ[k - 1]).ToString();
                        }
                        if (Module1.コードバッファ[k - 2] < 33)
                        {
                            Module1.アスキーコード += "･";
                        }
                        else
                        {
                            Module1.アスキーコード += Convert.ToChar(Module1.コードバッファ[k - 2]).ToString();
                        }
                        i++;
                    }
                    while (i <= 8);

                    exp = exp + " " + Module1.アスキーコード + "\r\n";

                    // Only the last row reaches 1, so the blue fill and hiding happen once, after
                    // the final row has been appended.
                    if (x >= 1f)
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, 1f, Brushes.Blue, true);
                        Module1.frm1.プログレスバー.Visible = false;
                    }
                    else
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, x, Brushes.Gold, true);
                    }
                }

                コードメモリボックス.Text = exp;
            }


            // This mirrors the 12-bit branch, except that it reads Module1.コードバッファ14, pads labels
            // to four digits and keeps all four digits of each word.
            if (Module1.コアタイプ == 14)
            {
                k = 0;
                string exp = "";
                int adr_G = (int)Math.Round((double)Module1.コードメモリサイズ / 8d);
                var lastRow = adr_G - 1;
                for (int adr = 0; adr <= lastRow; adr++)
                {
                    Application.DoEvents();

                    x = (float)adr / (float)(adr_G - 1);
                    exp = exp + " " + Module1.Dec2Hex(adr * 8, 4) + ":";
                    Module1.アスキーコード = "";
                    i = 1;
                    do
                    {
                        b = "";
                        int byteCount = 0;
                        do
                        {
                            if (Operators.CompareString(Module1.Dec2Hex(Module1.コードバッファ14[k], 2), "", false) == 0)
                            {
                                b = " FFF" + b;
                            }
                            else if (Operators.CompareString(Module1.Dec2Hex(Module1.コードバッファ14[k], 2), "", false) != 0)
                            {
                                b = Module1.Dec2Hex(Module1.コードバッファ14[k], 2) + b;
                            }
                            k++;
                            byteCount++;
                        }
                        while (byteCount <= 1);
                        // Strings.Mid(b, 1, 4) keeps the first four characters. For bytes 255 and
                        // 63, that is "3FFF" if Dec2Hex gives two digits.
                        b = Strings.Mid(b, 1, 4);
                        exp = exp + " " + b;
                        if (Module1.コードバッファ14[k - 1] < 33)
                        {
                            Module1.アスキーコード += "･";
                        }
                        else
                        {
                            Module1.アスキーコード += Convert.ToChar(Module1.コードバッファ14[k - 1]).ToString();
                        }
                        if (Module1.コードバッファ14[k - 2] < 33)
                        {
                            Module1.アスキーコード += "･";
                        }
                        else
                        {
                            Module1.アスキーコード += Convert.ToChar(Module1.コードバッファ14[k - 2]).ToString();
                        }
                        i++;
                    }
                    while (i <= 8);

                    exp = exp + " " + Module1.アスキーコード + "\r\n";

                    if (x >= 1f)
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, 1f, Brushes.Blue, true);
                        Module1.frm1.プログレスバー.Visible = false;
                    }
                    else
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, x, Brushes.Gold, true);
                    }
                }

                コードメモリボックス.Text = exp;
            }

            // The 16-bit branch builds the hex part of every row into rows[] first, then makes a
            // second pass for the ASCII columns, and joins both into exp there.
            if (Module1.コアタイプ == 16)
            {
                k = 0;
                int adr_G = (int)Math.Round((double)Module1.コードメモリサイズ / 8d);
                string exp = "";
                string[] rows = new string[adr_G];
                var lastRow = adr_G - 1;
                for (int adr = 0; adr <= lastRow; adr++)
                {
                    Application.DoEvents();

                    x = (float)adr / (float)(adr_G - 1);
                    rows[adr] = " " + Module1.Dec2Hex(adr * 8, 4) + ":";
                    i = 1;
                    do
                    {
                        b = "";
                        int byteCount = 0;
                        do
                        {
                            // Unlike the other branches, an empty Dec2Hex result replaces b with
                            // "FFFF" and does not advance k. Only a non-empty result is put in
                            // front and moves k on.
                            if (Operators.CompareString(Module1.Dec2Hex(Module1.コードバッファ16[k], 2), "", false) == 0)
                            {
                                b = "FFFF";
                            }
                            else if (Operators.CompareString(Module1.Dec2Hex(Module1.コードバッファ16[k], 2), "", false) != 0)
                            {
                                b = Module1.Dec2Hex(Module1.コードバッファ16[k], 2) + b;
                                k++;
                            }
                            byteCount++;
                        }
                        while (byteCount <= 1);
                        b = Strings.Mid(b, 1, 4);
                        rows[adr] = rows[adr] + " " + b;
                        i++;
                    }
                    while (i <= 8);

                    if (x >= 1f)
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, 1f, Brushes.Blue, true);
                        Module1.frm1.プログレスバー.Visible = false;
                    }
                    else
                    {
                        Module1.frm1.プログレスバー表示(Module1.frm1.プログレスバー, x, Brushes.Gold, true);
                    }
                }

                // k is reset to 0, so the ASCII pass walks the buffer two bytes per word from the
                // start, whatever happened to k in the hex pass.
                k = 0;
                var asciiLastRow = adr_G - 1;
                for (int adr = 0; adr <= asciiLastRow; adr++)
                {
                    Module1.アスキーコード = "";
                    i = 1;
                    do
                    {
                        // Step forward to read the higher-indexed byte of the pair first, then
                        // step back to read the lower one. The k += 2 below lands on the next
                        // pair. For words at bytes 0–1 and 2–3, the reads go 1, 0, 3, 2.
                        k++;

                        // ビッグエンディアン 
                        if (Module1.コードバッファ16[k] < 33)
                        {
                            Module1.アスキーコード += "･";
                        }
                        else
                        {
                            Module1.アスキーコード += Convert.ToChar(Module1.コードバッファ16[k]).ToString();
                        }
                        k--;
                        if (Module1.コードバッファ16[k] < 33)
                        {
                            Module1.アスキーコード += "･";
                        }
                        else
                        {
                            Module1.アスキーコード += Convert.ToChar(Module1.コードバッファ16[k]).ToString();
                        }
                        k += 2;

                        i++;
                    }
                    while (i <= 8);

                    // Each finished row is the stored hex text, a space, the ASCII column and
                    // CR-LF. The progress bar is not updated in this second pass.
                    exp = exp + rows[adr] + " " + Module1.アスキーコード + "\r\n";
                }

                コードメモリボックス.Text = exp;
            }
        }


    }
}
