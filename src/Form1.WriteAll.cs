/*
 * Runs the full write sequence for a target device from the Form1 window, with すべて書き込む１２ and
 * すべて書き込む１４ as the two entry points. Each one first branches on whether Module1.メモリタイプ is "OTP".
 * It then branches on whether Module1.ＯＳＣＣＡＬサイズ is nonzero, and on Module1 option flags that
 * choose which erase, program, configuration, OSCCAL and verify steps run. Every step reads and
 * writes shared static state in Module1, such as the abort flag 作業中止, the message buffer 情報 and
 * the size fields, and most device calls sit between a Module1.スタート() and a Module1.エンド() call.
 * Progress is shown by loading a numbered message into 情報 with 情報取得 and then refreshing the two
 * info displays, with 情報ボックス背景色 set to "情報", "注意" or "警告" beforehand.
 */
using System.IO.Ports;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PICProg4U
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Writes the device along one of three paths: the "OTP" path, the path where ＯＳＣＣＡＬサイズ is
        /// nonzero, or the path where it is zero. Module1.作業中止 is polled after several steps, and
        /// when it is set it is cleared back to false before returning, so the next operation
        /// starts with the flag down. An early return leaves the info box showing whatever message
        /// was loaded last.
        /// </summary>
        public void すべて書き込む１２()
        {
            int i;
            // These locals hold the user's configuration-write, configuration-verify and user-ID
            // flags while the "OTP" path overrides them for a while. The save and the restore are
            // guarded by the same ＣＰ test, so they happen together or not at all.
            bool savedWriteConfig = false;
            bool savedVerifyConfig = false;
            bool savedWriteUserId = false;
            // CompareString with false as its last argument does a binary, case-sensitive compare,
            // and 0 means equal, so only the exact string "OTP" takes this branch.
            if ((Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0))
            {
                Module1.ＯＴＰ用６ビットコマンドセット();
                Module1.ブランクチェック１２();
                if (Module1.作業中止)
                {
                    // The flag is cleared before the question is asked, so the later 作業中止 checks
                    // in this path do not fire on the blank-check result. Yes ends the run with
                    // message 154, and No carries on with message 155.
                    Module1.作業中止 = false;
                    Module1.情報ボックス背景色 = "注意";
                    Module1.情報取得(152, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    MsgBoxResult result = Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.YesNo, "PICProg4u");
                    if ((result == MsgBoxResult.Yes))
                    {
                        Module1.情報取得(154, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        return;
                    }
                    Module1.情報取得(155, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                }
                // デバイス情報更新 runs on every "OTP" run that gets past the blank-check question, before
                // the OSCCAL step.
                デバイス情報更新();
                // When the device has OSCCAL words, message 156 is shown. The calibration prompt
                // follows only when the default value has all its low 12 bits set.
                if ((Module1.ＯＳＣＣＡＬサイズ > 0))
                {
                    Module1.情報ボックス背景色 = "注意";
                    Module1.情報取得(156, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    // Masking with 4095 (0xFFF) keeps the low 12 bits. For example, 0x0FFF and
                    // 0xFFFF both pass, while 0x0C25 becomes 0x0C25 and fails, so it skips the
                    // prompt and the OSCCAL programming.
                    if (((Module1.デフォルトＯＳＣＣＡＬ & 4095) == 4095))
                    {
                        Module1.情報取得(157, ref Module1.情報);
                        string firstMessage = Module1.情報;
                        情報ボックス更新();
                        詳細情報更新();
                        Module1.情報取得(158, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        // The two messages are joined with CR LF so the box shows them on two
                        // lines. Cancel abandons the write with message 154, and OK opens Form3.
                        MsgBoxResult result = Microsoft.VisualBasic.Interaction.MsgBox((firstMessage + ("\r\n" + Module1.情報)), MsgBoxStyle.OkCancel, "PICProg4u");
                        if ((result == MsgBoxResult.Cancel))
                        {
                            Module1.情報取得(154, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                            return;
                        }
                        if ((result == MsgBoxResult.Ok))
                        {
                            // ShowDialog blocks until Form3 is closed, so none of the steps below
                            // run while the dialog is open.
                            Form3 calibrationForm = new Form3();
                            Module1.カレントディレクトリ = Module1.カレントディレクトリ;
                            calibrationForm.ShowDialog();
                        }
                        // If 作業中止 is set when this point is reached, the write stops with message
                        // 146 and an exclamation box, and the OSCCAL programming below is skipped.
                        if (Module1.作業中止)
                        {
                            Module1.作業中止 = false;
                            Module1.情報ボックス背景色 = "注意";
                            Module1.情報取得(146, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                            Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
                            return;
                        }
                        Module1.情報取得(255, ref Module1.情報);
                        詳細情報更新();
                        情報ボックス更新();
                        // Inside one スタート/エンド pair, the device's address is stepped forward once
                        // per code-memory word. Then 一時ＯＳＣＣＡＬ is programmed at the position
                        // reached and read straight back.
                        Module1.スタート();
                        int first = 0;
                        {
                            // With コードメモリサイズ = 512, last is 511, and the loop sends the インクリメント
                            // command 512 times as i runs from 0 to 511. A size of 0 sends none.
                            int last = (Module1.コードメモリサイズ - 1);
                            i = first;
                            for ( ; (i <= last); i = (i + 1))
                            {
                                Module1.シリアルコマンド(Module1.インクリメント);
                            }
                        }
                        // The value is cast to short for the program cycle, while the readback
                        // check below compares against the uncast 一時ＯＳＣＣＡＬ.
                        Module1.プログラムサイクル１２Ｃ(((short)(Module1.一時ＯＳＣＣＡＬ)));
                        Module1.シリアルコマンド(Module1.リードデータＰ);
                        Module1.データ入力(ref Module1.データビット);
                        Module1.Bin2Hex();
                        // The word is rebuilt from Msb and Lsb as they stand after Bin2Hex. For
                        // example, Msb 0x0C and Lsb 0x25 give 12*256+37 = 3109, which must equal
                        // 一時ＯＳＣＣＡＬ exactly; otherwise warning 178 is shown and エンド() closes the
                        // session before returning.
                        if ((((Module1.Msb * 256) + Module1.Lsb) != Module1.一時ＯＳＣＣＡＬ))
                        {
                            Module1.情報取得(178, ref Module1.情報);
                            Module1.情報ボックス背景色 = "警告";
                            詳細情報更新();
                            情報ボックス更新();
                            Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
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
                // When プログラムメモリに書き込む is false, the "OTP" path ends at the return below, after only
                // the blank check and the OSCCAL step.
                if (Module1.プログラムメモリに書き込む)
                {
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(148, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    // When OSCCAL words exist, コードメモリサイズ is one smaller while プログラムメモリ書き込み１２Ｃ
                    // runs, so that write covers one word fewer than the full size.
                    if ((Module1.ＯＳＣＣＡＬサイズ > 0))
                    {
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ - 1);
                    }
                    Module1.スタート();
                    Module1.プログラムメモリ書き込み１２Ｃ();
                    Module1.エンド();
                    if (Module1.作業中止)
                    {
                        Module1.作業中止 = false;
                        return;
                    }
                    if ((Module1.ＯＳＣＣＡＬサイズ > 0))
                    {
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ + 1);
                    }
                    // A zero result from コンフィグ & ＣＰ means none of the ＣＰ bits is set in コンフィグ.
                    // Only then are the three flags saved and configuration write and verify
                    // switched off, so that the configuration pass and the verify below run with
                    // them false.
                    if (((Module1.コンフィグ & Module1.ＣＰ) == 0))
                    {
                        savedWriteConfig = Module1.コンフィグワードを書き込む;
                        Module1.コンフィグワードを書き込む = false;
                        savedVerifyConfig = Module1.コンフィグワードを照合する;
                        Module1.コンフィグワードを照合する = false;
                        savedWriteUserId = Module1.ユーザーＩＤを書き込む;
                    }
                    // When the flags were switched off, this pass runs with both configuration
                    // flags false while the user-ID flag keeps its value. Otherwise it runs with
                    // the user's settings unchanged.
                    Module1.スタート();
                    Module1.コンフィグ書き込み１２Ｃ();
                    Module1.エンド();
                    if (Module1.作業中止)
                    {
                        Module1.作業中止 = false;
                        Module1.情報取得(230, ref Module1.情報);
                        Module1.情報ボックス背景色 = "警告";
                        情報ボックス更新();
                        詳細情報更新();
                        Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
                        return;
                    }
                    // With ＣＰ clear, verification runs before the second configuration pass below,
                    // so the configuration word is written to the device only after 照合１２ has
                    // finished.
                    Module1.スタート();
                    Module1.照合１２();
                    Module1.エンド();
                    if (Module1.作業中止)
                    {
                        Module1.作業中止 = false;
                        Module1.情報取得(230, ref Module1.情報);
                        Module1.情報ボックス背景色 = "警告";
                        情報ボックス更新();
                        詳細情報更新();
                        Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
                        return;
                    }
                    // In the second configuration pass, configuration write is on and user-ID
                    // write is off. Afterwards all three saved flags are put back, so the user's
                    // settings outlive this call.
                    if (((Module1.コンフィグ & Module1.ＣＰ) == 0))
                    {
                        Module1.コンフィグワードを書き込む = true;
                        Module1.ユーザーＩＤを書き込む = false;
                        Module1.スタート();
                        Module1.コンフィグ書き込み１２Ｃ();
                        Module1.エンド();
                        Module1.コンフィグワードを書き込む = savedWriteConfig;
                        Module1.コンフィグワードを照合する = savedVerifyConfig;
                        Module1.ユーザーＩＤを書き込む = savedWriteUserId;
                    }
                    Module1.情報取得(169, ref Module1.情報);
                    // For the "ja" language setting, the text loaded for message 169 is replaced
                    // by fixed Japanese text before it is displayed.
                    if ((Operators.CompareString(Module1.言語, "ja", false) == 0))
                    {
                        Module1.情報 = "プログラム書き込みは完了しました。";
                    }
                    Module1.情報ボックス背景色 = "情報";
                    情報ボックス更新();
                    詳細情報更新();
                    return;
                }
                return;
            }
            // For any memory type other than "OTP", the command set is switched and the path
            // splits on whether the device has OSCCAL words.
            Module1.ＦＬＡＳＨ用６ビットコマンドセット();
            if ((Module1.ＯＳＣＣＡＬサイズ != 0))
            {
                // With 補正値保存 set, the OSCCAL value is read first. Then erase, program write,
                // OSCCAL restore, configuration write and verify run in that order, each erase,
                // write and restore followed by its own message.
                if (Module1.補正値保存)
                {
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(160, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.スタート();
                    Module1.ＯＳＣＣＡＬ読み込み１２();
                    // If the OSCCAL read sets 作業中止, the method returns with message 161 in an
                    // exclamation box, and none of the erase or write steps below run.
                    if (Module1.作業中止)
                    {
                        Module1.作業中止 = false;
                        Module1.情報ボックス背景色 = "注意";
                        Module1.情報取得(161, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
                        return;
                    }
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(162, ref Module1.情報);
                    詳細情報更新();
                    Module1.エンド();
                    Module1.情報取得(163, ref Module1.情報);
                    詳細情報更新();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(164, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    // The erase is optional and depends on 書き込む前に消去する. When it runs, message 165
                    // is displayed after it.
                    if (Module1.書き込む前に消去する)
                    {
                        Module1.スタート();
                        Module1.バルク消去１２();
                        Module1.エンド();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(165, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                    }
                    if (Module1.プログラムメモリに書き込む)
                    {
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(148, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        // The size is reduced by one only for the duration of プログラムメモリ書き込み１２ and
                        // restored straight after, so later steps see the full size. For example,
                        // a size of 512 is 511 while the write runs.
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ - 1);
                        Module1.スタート();
                        Module1.プログラムメモリ書き込み１２();
                        Module1.エンド();
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ + 1);
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(149, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        // ミリ秒(500) puts a fixed 500 ms pause between this program write and the
                        // OSCCAL restore that follows.
                        Module1.ミリ秒(500);
                    }
                    Module1.スタート();
                    // On this path ＯＳＣＣＡＬ復元１２ runs unconditionally, after the program write,
                    // followed by message 168 and another 500 ms pause.
                    Module1.ＯＳＣＣＡＬ復元１２();
                    Module1.エンド();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(168, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.ミリ秒(500);
                    // The | operator on two bools evaluates both flags. The configuration write
                    // runs when either the configuration word or the user ID is to be written.
                    if ((Module1.コンフィグワードを書き込む
                                | Module1.ユーザーＩＤを書き込む))
                    {
                        Module1.スタート();
                        Module1.コンフィグ書き込み１２();
                        Module1.エンド();
                    }
                    // After a 100 ms pause, デバイス情報更新 refreshes the device info before the
                    // completion message 169 and the optional verify.
                    Module1.ミリ秒(100);
                    デバイス情報更新();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(169, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    if (Module1.書き込み後に照合する)
                    {
                        Module1.照合１２();
                    }
                }
                // This block runs only when 補正値保存 is false and at least one of 修正値使用 or 補正値消去 is
                // set. When all three are false and OSCCAL words exist, nothing is written,
                // because the ＯＳＣＣＡＬサイズ == 0 branch below is skipped as well.
                if ((!Module1.補正値保存
                            & (Module1.修正値使用 | Module1.補正値消去)))
                {
                    // 一時ＯＳＣＣＡＬ is seeded from the stored ＯＳＣＣＡＬバッファ before any device read.
                    Module1.一時ＯＳＣＣＡＬ = Module1.ＯＳＣＣＡＬバッファ;
                    if (Module1.修正値使用)
                    {
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(158, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        Module1.スタート();
                        Module1.ＯＳＣＣＡＬ読み込み１２();
                        Module1.エンド();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(162, ref Module1.情報);
                        詳細情報更新();
                        // A value of 0 or 4095 triggers a three-way prompt. No copies 一時ＯＳＣＣＡＬ
                        // into ＯＳＣＣＡＬバッファ and continues. Cancel ends the write with message 154.
                        // Yes continues with the buffer unchanged.
                        if (((Module1.一時ＯＳＣＣＡＬ == 0)
                                    | (Module1.一時ＯＳＣＣＡＬ == 4095)))
                        {
                            Module1.情報ボックス背景色 = "注意";
                            Module1.情報取得(170, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                            Module1.情報取得(171, ref Module1.情報);
                            MsgBoxResult result = Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.YesNoCancel, "PICProg4u");
                            if ((result == MsgBoxResult.No))
                            {
                                Module1.ＯＳＣＣＡＬバッファ = Module1.一時ＯＳＣＣＡＬ;
                                Module1.情報ボックス背景色 = "情報";
                                Module1.情報取得(172, ref Module1.情報);
                                情報ボックス更新();
                                詳細情報更新();
                            }
                            else
                            {
                                if ((result == MsgBoxResult.Cancel))
                                {
                                    Module1.情報ボックス背景色 = "情報";
                                    Module1.情報取得(154, ref Module1.情報);
                                    情報ボックス更新();
                                    詳細情報更新();
                                    return;
                                }
                            }
                        }
                    }
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(164, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    if (Module1.書き込む前に消去する)
                    {
                        Module1.スタート();
                        Module1.バルク消去１２();
                        Module1.エンド();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(165, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                    }
                    if (Module1.プログラムメモリに書き込む)
                    {
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(148, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        Module1.スタート();
                        // Here スタート() comes before the size decrement, and the size is back to
                        // normal before エンド() is called.
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ - 1);
                        Module1.プログラムメモリ書き込み１２();
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ + 1);
                        Module1.エンド();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(149, ref Module1.情報);
                        詳細情報更新();
                        Module1.ミリ秒(500);
                    }
                    // The OSCCAL restore runs only with 修正値使用. With only 補正値消去 set, the program
                    // write is followed directly by the configuration step.
                    if (Module1.修正値使用)
                    {
                        Module1.スタート();
                        Module1.ＯＳＣＣＡＬ復元１２();
                        Module1.エンド();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(173, ref Module1.情報);
                        詳細情報更新();
                        Module1.ミリ秒(500);
                    }
                    if ((Module1.コンフィグワードを書き込む
                                | Module1.ユーザーＩＤを書き込む))
                    {
                        Module1.スタート();
                        Module1.コンフィグ書き込み１２();
                        Module1.エンド();
                    }
                    デバイス情報更新();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(169, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    if (Module1.書き込み後に照合する)
                    {
                        Module1.照合１２();
                    }
                }
            }
            // For devices without OSCCAL words, the steps are an optional bulk erase, a program
            // write at full size, the configuration write if either flag is set, and then an
            // optional verify.
            if ((Module1.ＯＳＣＣＡＬサイズ == 0))
            {
                Module1.情報ボックス背景色 = "情報";
                Module1.情報取得(164, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();
                if (Module1.書き込む前に消去する)
                {
                    Module1.スタート();
                    Module1.バルク消去１２();
                    Module1.エンド();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(165, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                }
                if (Module1.プログラムメモリに書き込む)
                {
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(148, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.スタート();
                    // Unlike the OSCCAL paths, コードメモリサイズ is not reduced here, so the write sees
                    // the whole code memory size.
                    Module1.プログラムメモリ書き込み１２();
                    Module1.エンド();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(149, ref Module1.情報);
                    詳細情報更新();
                    Module1.ミリ秒(500);
                }
                if ((Module1.コンフィグワードを書き込む | Module1.ユーザーＩＤを書き込む))
                {
                    Module1.スタート();
                    Module1.コンフィグ書き込み１２();
                    Module1.エンド();
                }
                デバイス情報更新();
                Module1.情報ボックス背景色 = "情報";
                Module1.情報取得(169, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();
                if (Module1.書き込み後に照合する)
                {
                    Module1.照合１２();
                }
            }
        }

        /// <summary>
        /// For "OTP" memory, the whole job is handed to すべて書き込む１４Ｃ. Otherwise the configuration
        /// memory is read first, and then the same OSCCAL / no-OSCCAL split as すべて書き込む１２ is
        /// followed. This method adds data-memory writes, a 1000 ms pause before each configuration
        /// write, and a verify that can stop with warning 178.
        /// </summary>
        public void すべて書き込む１４()
        {
            Module1.推定デバイス名 = "";
            if ((Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0))
            {
                すべて書き込む１４Ｃ();
                return;
            }
            Module1.ＦＬＡＳＨ用６ビットコマンドセット();
            Module1.スタート();
            // The configuration memory is read before anything is written. If that read sets 作業中止,
            // the method stops with message 154 in the info box, and no erase or write is
            // attempted.
            Module1.コンフィグメモリ読み込み();
            Module1.エンド();
            if (Module1.作業中止)
            {
                Module1.作業中止 = false;
                Module1.情報取得(154, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();
                詳細情報更新();
                return;
            }
            if ((Module1.ＯＳＣＣＡＬサイズ != 0))
            {
                if (Module1.補正値保存)
                {
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(160, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.スタート();
                    Module1.ＯＳＣＣＡＬ読み込み１４();
                    Module1.エンド();
                    if (Module1.作業中止)
                    {
                        Module1.作業中止 = false;
                        Module1.情報ボックス背景色 = "注意";
                        Module1.情報取得(154, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        return;
                    }
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(175, ref Module1.情報);
                    詳細情報更新();
                    if (Module1.書き込む前に消去する)
                    {
                        Module1.スタート();
                        // Chip erase is chosen when either チップ消去する or ユーザーＩＤを書き込む is set, and bulk
                        // erase otherwise, so exactly one of the two runs.
                        if ((Module1.チップ消去する | Module1.ユーザーＩＤを書き込む))
                        {
                            Module1.チップ消去１４();
                        }
                        else
                        {
                            Module1.バルク消去１４();
                        }
                        Module1.エンド();
                    }
                    if (Module1.プログラムメモリに書き込む)
                    {
                        Module1.スタート();
                        // As in すべて書き込む１２, the size is one smaller only while the program write
                        // runs. A size of 2048 is 2047 inside the call and 2048 again before
                        // エンド().
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ - 1);
                        Module1.プログラムメモリ書き込み１４();
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ + 1);
                        Module1.エンド();
                    }
                    // Each configuration write in this method is preceded by a 1000 ms pause,
                    // which runs only when one of the two flags asks for the write.
                    if ((Module1.コンフィグワードを書き込む
                                | Module1.ユーザーＩＤを書き込む))
                    {
                        Module1.ミリ秒(1000);
                        Module1.スタート();
                        Module1.コンフィグ書き込み１４();
                        Module1.エンド();
                    }
                    // Data memory is written only when requested, with messages 176 and 177 shown
                    // before and after the write.
                    if (Module1.データメモリに書き込む)
                    {
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(176, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        Module1.データメモリ書き込み();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(177, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                    }
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(169, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    // After 照合１４, a set 作業中止 is cleared and reported as warning 178 before
                    // returning.
                    if (Module1.書き込み後に照合する)
                    {
                        Module1.照合１４();
                        if (Module1.作業中止)
                        {
                            Module1.作業中止 = false;
                            Module1.情報ボックス背景色 = "警告";
                            Module1.情報取得(178, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                            return;
                        }
                    }
                }
                // This block runs whenever 補正値保存 is false. The OSCCAL read always happens, while
                // 修正値使用 adds message 158 before the read and the 0/65535 check after it.
                if (!Module1.補正値保存)
                {
                    Module1.一時ＯＳＣＣＡＬ = Module1.ＯＳＣＣＡＬバッファ;
                    if (Module1.修正値使用)
                    {
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(158, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                    }
                    Module1.スタート();
                    Module1.ＯＳＣＣＡＬ読み込み１４();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(175, ref Module1.情報);
                    詳細情報更新();
                    Module1.エンド();
                    // Because && short-circuits, the value test runs only when 修正値使用 is set. 65535
                    // is 0xFFFF, all 16 bits set. The prompt answers work as in すべて書き込む１２: No
                    // copies the value into ＯＳＣＣＡＬバッファ, Cancel ends with message 154, and Yes
                    // continues.
                    if ((Module1.修正値使用
                                && ((Module1.一時ＯＳＣＣＡＬ == 0)
                                        | (Module1.一時ＯＳＣＣＡＬ == 65535))))
                    {
                        Module1.情報ボックス背景色 = "注意";
                        Module1.情報取得(179, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        Module1.情報取得(180, ref Module1.情報);
                        MsgBoxResult result = Microsoft.VisualBasic.Interaction.MsgBox(Module1.情報, MsgBoxStyle.YesNoCancel, "PICProg4u");
                        if ((result == MsgBoxResult.No))
                        {
                            Module1.ＯＳＣＣＡＬバッファ = Module1.一時ＯＳＣＣＡＬ;
                            Module1.情報ボックス背景色 = "情報";
                            Module1.情報取得(181, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                        }
                        else
                        {
                            if ((result == MsgBoxResult.Cancel))
                            {
                                Module1.情報ボックス背景色 = "情報";
                                Module1.情報取得(154, ref Module1.情報);
                                情報ボックス更新();
                                詳細情報更新();
                                return;
                            }
                        }
                    }
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(164, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    // Here bulk erase always runs first, and chip erase follows only when チップ消去する
                    // is set. In the 補正値保存 block, by contrast, exactly one of the two runs.
                    if (Module1.書き込む前に消去する)
                    {
                        Module1.スタート();
                        Module1.バルク消去１４();
                        Module1.エンド();
                        if (Module1.チップ消去する)
                        {
                            Module1.スタート();
                            Module1.チップ消去１４();
                            Module1.エンド();
                        }
                    }
                    if (Module1.プログラムメモリに書き込む)
                    {
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ - 1);
                        Module1.スタート();
                        Module1.プログラムメモリ書き込み１４();
                        Module1.コードメモリサイズ = (Module1.コードメモリサイズ + 1);
                        Module1.エンド();
                        Module1.ミリ秒(500);
                    }
                    // ＯＳＣＣＡＬ復元１４ runs whether or not 修正値使用 is set. The flag only decides whether
                    // message 168 is loaded for the refresh below.
                    Module1.スタート();
                    Module1.ＯＳＣＣＡＬ復元１４();
                    Module1.エンド();
                    if (Module1.修正値使用)
                    {
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(168, ref Module1.情報);
                    }
                    // Without 修正値使用, the displays are refreshed with the message already in 情報,
                    // which is message 164 loaded before the erase step.
                    詳細情報更新();
                    情報ボックス更新();
                    if ((Module1.コンフィグワードを書き込む | Module1.ユーザーＩＤを書き込む))
                    {
                        Module1.ミリ秒(1000);
                        Module1.スタート();
                        Module1.コンフィグ書き込み１４();
                        Module1.エンド();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(182, ref Module1.情報);
                        詳細情報更新();
                        情報ボックス更新();
                    }
                    if (Module1.データメモリに書き込む)
                    {
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(176, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        Module1.データメモリ書き込み();
                        Module1.情報ボックス背景色 = "情報";
                        Module1.情報取得(177, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                    }
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(169, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    if (Module1.書き込み後に照合する)
                    {
                        Module1.照合１４();
                        if (Module1.作業中止)
                        {
                            Module1.作業中止 = false;
                            Module1.情報ボックス背景色 = "警告";
                            Module1.情報取得(178, ref Module1.情報);
                            情報ボックス更新();
                            詳細情報更新();
                            return;
                        }
                    }
                }
            }
            // For devices without OSCCAL words, both the erase method and the program-write method
            // are chosen by matching Module1.デバイス名 against fixed names and Like patterns.
            if ((Module1.ＯＳＣＣＡＬサイズ == 0))
            {
                Module1.情報ボックス背景色 = "情報";
                Module1.情報取得(164, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();
                if (Module1.書き込む前に消去する)
                {
                    // LikeString with CompareMethod.Binary is case-sensitive. The trailing "*"
                    // matches any run of characters, including none, so the bare prefix also
                    // matches.
                    if (LikeOperator.LikeString(Module1.デバイス名, "PIC16F84*", CompareMethod.Binary))
                    {
                        Module1.バルク消去８４();
                    }
                    else
                    {
                        // The three names in this test, two exact names and one prefix pattern,
                        // get chip erase alone. Any other name gets bulk erase, followed by chip
                        // erase when チップ消去する is set.
                        if ((Operators.CompareString(Module1.デバイス名, "PIC16F87", false) == 0
                            | (Operators.CompareString(Module1.デバイス名, "PIC16F88", false) == 0
                            | LikeOperator.LikeString(Module1.デバイス名, "PIC16F81*", CompareMethod.Binary))))
                        {
                            Module1.スタート();
                            Module1.チップ消去１４();
                            Module1.エンド();
                        }
                        else
                        {
                            Module1.スタート();
                            Module1.バルク消去１４();
                            Module1.エンド();
                            if (Module1.チップ消去する)
                            {
                                Module1.スタート();
                                Module1.チップ消去１４();
                                Module1.エンド();
                            }
                        }
                    }
                }
                if (Module1.プログラムメモリに書き込む)
                {
                    // The first match wins. Names in this test use プログラムメモリ書き込み４ワード, names in the
                    // next test use プログラムメモリ書き込み２ワード, and every other name uses プログラムメモリ書き込み１４. On
                    // this path コードメモリサイズ is never reduced.
                    if ((Operators.CompareString(Module1.デバイス名, "PIC16F87", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F88", false) == 0 | (LikeOperator.LikeString(Module1.デバイス名, "PIC16F81*", CompareMethod.Binary) | (Operators.CompareString(Module1.デバイス名, "PIC16F873A", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F874A", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F876A", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F877A", false) == 0 | (LikeOperator.LikeString(Module1.デバイス名, "PIC16F91*", CompareMethod.Binary) | (Operators.CompareString(Module1.デバイス名, "PIC16F946", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F716", false) == 0)))))))))))
                    {
                        Module1.スタート();
                        Module1.プログラムメモリ書き込み４ワード();
                        Module1.エンド();
                    }
                    else
                    {
                        // The "?" in the last pattern matches exactly one character. A name with
                        // one character in that place matches, while a name with two or none does
                        // not.
                        if ((Operators.CompareString(Module1.デバイス名, "PIC16F72", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F73", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F74", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F76", false) == 0 | (Operators.CompareString(Module1.デバイス名, "PIC16F77", false) == 0 | LikeOperator.LikeString(Module1.デバイス名, "PIC16F7?7", CompareMethod.Binary)))))))
                        {
                            Module1.スタート();
                            Module1.プログラムメモリ書き込み２ワード();
                            Module1.エンド();
                        }
                        else
                        {
                            Module1.スタート();
                            Module1.プログラムメモリ書き込み１４();
                            Module1.エンド();
                        }
                    }
                }
                if ((Module1.コンフィグワードを書き込む | Module1.ユーザーＩＤを書き込む))
                {
                    Module1.ミリ秒(1000);
                    Module1.スタート();
                    Module1.コンフィグ書き込み１４();
                    Module1.エンド();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(182, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                }
                // Data memory is written only when データメモリサイズ is above zero, the memory type is not
                // "OTP", and データメモリに書き込む is set. Because && short-circuits, the checks stop at the
                // first false one.
                if (((Module1.データメモリサイズ > 0)
                            && (!(Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)
                                    && Module1.データメモリに書き込む)))
                {
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(176, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                    Module1.データメモリ書き込み();
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報取得(177, ref Module1.情報);
                    情報ボックス更新();
                    詳細情報更新();
                }
                Module1.情報ボックス背景色 = "情報";
                Module1.情報取得(169, ref Module1.情報);
                情報ボックス更新();
                詳細情報更新();
                if (Module1.書き込み後に照合する)
                {
                    // For one device name, an extra 1000 ms pause runs before verification. A
                    // verify that sets 作業中止 ends with warning 178, as on the OSCCAL paths.
                    if ((Operators.CompareString(Module1.デバイス名, "PIC16F716", false) == 0))
                    {
                        Module1.ミリ秒(1000);
                    }
                    Module1.照合１４();
                    if (Module1.作業中止)
                    {
                        Module1.作業中止 = false;
                        Module1.情報ボックス背景色 = "警告";
                        Module1.情報取得(178, ref Module1.情報);
                        情報ボックス更新();
                        詳細情報更新();
                        return;
                    }
                }
            }
        }
    }
}
