/*
 * Refreshes the main form's device panel from the shared device settings held in Module1. With no
 * device name set, it blanks the value boxes and stops. Otherwise it switches menus, a toolbar
 * button, check boxes and group boxes on or off by memory type and core type, runs several helper
 * methods of this form, and then fills each label, text box and tooltip. Caption text is picked
 * separately for each of the six language codes in Module1.言語. Values are rendered through
 * Module1.Dec2Hex with a second argument that depends on the core type. It also writes back to
 * Module1: the config word and band gap can be rebuilt from masked bits, and the device ID can be
 * replaced by the buffered ID. It ends by showing the checksum and pumping the message queue.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PICProg4U
{
    public partial class Form1
    {
        /// <summary>
        /// Rebuilds every device-dependent control from Module1 state and may change Module1.コンフィグ,
        /// Module1.バンドギャップ and Module1.デバイスＩＤ as a side effect. Every branch reads the Module1
        /// fields directly and none of them checks the values, so those fields must be set for the
        /// chosen device before this is called.
        /// </summary>
        public void デバイス情報更新()
        {
            // Scratch strings for the binary text of calibration bit fields: bin holds the 7-bit
            // field, 中位ビット the middle field and 下位ビット the low 3-bit field. They are filled only in
            // the core-type-14 calibration branches, and the WUR/LVD block reuses 中位ビット and 下位ビット
            // after the FCAL/POR/BOR block has written them.
            var bin = "";
            var 中位ビット = "";
            var 下位ビット = "";

            // An empty device name means nothing is selected, so the nine value boxes are blanked
            // and the method returns at once. Menus, toolbar, check boxes, captions and Module1
            // values keep their previous state, and none of the helper refreshes further down run.
            if (Module1.デバイス名 == "")
            {

                コードメモリサイズテキスト.Text = "";
                データメモリサイズテキスト.Text = "";
                デバイスＩＤテキスト.Text = "";
                リビジョン番号テキスト.Text = "";
                ユーザーＩＤテキスト.Text = "";
                コンフィグワード１テキスト.Text = "";
                コンフィグワード２テキスト.Text = "";
                ＯＳＣＣＡＬテキスト.Text = "";
                ＯＳＣＣＡＬ２テキスト.Text = "";
                return;
            }

            // Only memory type "E2" turns on MenuItem35, toolbar button index 5, the ＥＥメモリＢＧＮD
            // check box (checked and visible) and GroupBox1. Every other type, including "OTP",
            // turns them off and unchecks the box. Button index 5 requires ToolBar1 to have at
            // least six buttons.
            if (Module1.メモリタイプ == "E2")
            {
                MenuItem35.Enabled = true;
                ToolBar1.Buttons[5].Enabled = true;
                ＥＥメモリＢＧＮD.Checked = true;
                ＥＥメモリＢＧＮD.Visible = true;
                GroupBox1.Visible = true;
            }
            else
            {
                MenuItem35.Enabled = false;
                ToolBar1.Buttons[5].Enabled = false;
                ＥＥメモリＢＧＮD.Checked = false;
                ＥＥメモリＢＧＮD.Visible = false;
                GroupBox1.Visible = false;
            }

            // Second argument passed to Module1.Dec2Hex for config word, band gap and OSCCAL text.
            // It is 3 for core type 12 and 4 for core type 14. Any other core type, such as the 24
            // tested further down, leaves it at 0 for the rest of the method.
            int コンフィグサイズ = default;
            // Core types other than 12 and 14 match no case, so the data check boxes, コンフィグ拡張チェック
            // and MenuItem29 keep the visibility and enabled state left by the previous device.
            switch (Module1.コアタイプ)
            {
                case 12:
                    コンフィグサイズ = 3;
                    データ消去チェック.Visible = false;
                    データ書込チェック.Visible = false;
                    コンフィグ拡張チェック.Visible = false;
                    データ読込チェック.Visible = false;
                    MenuItem29.Enabled = false;
                    break;
                case 14:
                    コンフィグサイズ = 4;
                    // The data erase, write and read check boxes and MenuItem29 appear only when
                    // the device has data memory and is not "OTP". For example, size 128 with type
                    // "E2" shows them, while size 128 with "OTP" or size 0 with any type hides
                    // them. コンフィグ拡張チェック is shown for every core-14 device either way.
                    if (Module1.データメモリサイズ > 0 & (Module1.メモリタイプ != "OTP"))
                    {
                        データ消去チェック.Visible = true;
                        データ書込チェック.Visible = true;
                        データ読込チェック.Visible = true;
                        MenuItem29.Enabled = true;
                    }
                    else
                    {
                        データ消去チェック.Visible = false;
                        データ書込チェック.Visible = false;
                        データ読込チェック.Visible = false;
                        MenuItem29.Enabled = false;
                    }

                    コンフィグ拡張チェック.Visible = true;
                    break;
            }

            // MenuItem10 depends on ＯＳＣＣＡＬサイズ alone; devices that only have ＯＳＣＣＡＬ１サイズ or
            // ＯＳＣＣＡＬ２サイズ leave it disabled.
            if (Module1.ＯＳＣＣＡＬサイズ != 0)
            {
                MenuItem10.Enabled = true;
            }
            else
            {
                MenuItem10.Enabled = false;
            }

            // Hidden on every refresh. Only the core-14 branches for a positive ＯＳＣＣＡＬ１サイズ or
            // ＯＳＣＣＡＬ２サイズ show it again, so a device without those words never inherits a visible
            // group from the previous one.
            グループボックス.Visible = false;

            // These five form helpers run for every selected device before any caption or value
            // below is written. The core type, memory type and config values they read must
            // already be in Module1 at this point.
            共通制御フラグ化();
            コンフィグワード更新();
            コンフィグワード内容チェック();
            コンフィグワードマスク更新();
            チェックサムとプロテクト更新();
            // The device name label gets the Module1 remark text as its tooltip, so hovering over
            // the name shows the note for the current device.
            デバイス名ラベル.Text = Module1.デバイス名;
            ToolTip1.SetToolTip(デバイス名ラベル, Module1.備考);
            // Only "OTP" and "E2" produce caption text: Chinese for "cn" and English for every
            // other language code. Any other memory type leaves メモリタイプラベル unchanged.
            if (Module1.メモリタイプ == "OTP")
            {
                if (Module1.言語 == "cn")
                {
                    メモリタイプラベル.Text = "一次性可编程";
                }
                else
                {
                    メモリタイプラベル.Text = "OTP";
                }
            }
            else if (Module1.メモリタイプ == "E2")
            {
                if (Module1.言語 == "cn")
                {
                    メモリタイプラベル.Text = "闪存";
                }
                else
                {
                    メモリタイプラベル.Text = "FLASH";
                }
            }

            // The "#,###" pattern inserts group separators of the current culture, so a code
            // memory size of 2048 appears as 2,048 with a comma separator.
            コードメモリサイズテキスト.Text = Strings.Format(Module1.コードメモリサイズ, "#,###");
            // Three exclusive cases pick the data memory display. Size 0 shows "---" and hides
            // データメモリボックス. A name matching the pattern in the next test shows a fixed 16. Any other
            // positive size shows the stored size and shows the box. A negative size matches none
            // of them, so the caption, text and box stay as they were.
            if (Module1.データメモリサイズ == 0)
            {
                // Each language test is a separate if, not an else-if chain, and in this case the
                // "---" text is set only inside those tests. A language code other than ja, en,
                // es, cn, uk or hr therefore keeps both the caption and the value text from the
                // previous device.
                if (Module1.言語 == "ja")
                {
                    データメモリサイズラベル.Text = "ＥＥデータメモリ";
                    データメモリサイズテキスト.Text = "---";
                }

                if (Module1.言語 == "en")
                {
                    データメモリサイズラベル.Text = "Data Memory";
                    データメモリサイズテキスト.Text = "---";
                }

                if (Module1.言語 == "es")
                {
                    データメモリサイズラベル.Text = "Memoria-datos";
                    データメモリサイズテキスト.Text = "---";
                }

                if (Module1.言語 == "cn")
                {
                    データメモリサイズラベル.Text = "数据存储器";
                    データメモリサイズテキスト.Text = "---";
                }

                if (Module1.言語 == "uk")
                {
                    データメモリサイズラベル.Text = "Пам'ять даних";
                    データメモリサイズテキスト.Text = "---";
                }

                if (Module1.言語 == "hr")
                {
                    データメモリサイズラベル.Text = "Data Memory";
                    データメモリサイズテキスト.Text = "---";
                }

                データメモリボックス.Visible = false;
            }
            else if (Operators.LikeString(Module1.デバイス名, "PIC12CE*", CompareMethod.Binary))
            {
                // LikeString with CompareMethod.Binary is a case-sensitive match in which * stands
                // for any tail. Every name starting with the literal prefix therefore takes this
                // branch, whatever its stored data memory size, as long as that size is not 0. Box
                // visibility is not touched here.
                if (Module1.言語 == "ja")
                {
                    データメモリサイズラベル.Text = "ＥＥデータメモリ";
                    データメモリサイズテキスト.Text = "16";
                }

                if (Module1.言語 == "en")
                {
                    データメモリサイズラベル.Text = "Data Memory";
                    データメモリサイズテキスト.Text = "16";
                }

                if (Module1.言語 == "es")
                {
                    データメモリサイズラベル.Text = "Memoria-datos";
                    データメモリサイズテキスト.Text = "16";
                }

                if (Module1.言語 == "cn")
                {
                    データメモリサイズラベル.Text = "数据存储器";
                    データメモリサイズテキスト.Text = "16";
                }

                if (Module1.言語 == "uk")
                {
                    データメモリサイズラベル.Text = "Пам'ять даних";
                    データメモリサイズテキスト.Text = "16";
                }

                if (Module1.言語 == "hr")
                {
                    データメモリサイズラベル.Text = "Data Memory";
                    データメモリサイズテキスト.Text = "16";
                }
            }
            else if (Module1.データメモリサイズ > 0)
            {
                // The size text for this case is written after the language tests, for every
                // language code. The value shown is therefore the stored size, even where a test
                // below first sets other text.
                if (Module1.言語 == "ja")
                {
                    データメモリサイズラベル.Text = "ＥＥデータメモリ";
                }

                if (Module1.言語 == "en")
                {
                    データメモリサイズラベル.Text = "Data Memory";
                }

                if (Module1.言語 == "es")
                {
                    データメモリサイズラベル.Text = "Memoria-datos";
                }

                if (Module1.言語 == "cn")
                {
                    データメモリサイズラベル.Text = "数据存储器";
                }

                if (Module1.言語 == "uk")
                {
                    データメモリサイズラベル.Text = "Пам'ять даних";
                    データメモリサイズテキスト.Text = "16";
                }

                if (Module1.言語 == "hr")
                {
                    データメモリサイズラベル.Text = "Data Memory";
                    データメモリサイズテキスト.Text = "16";
                }

                // Conversion.Val turns the integer into a Double, and Conversions.ToString renders
                // whole numbers without decimals, so a size of 256 becomes "256".
                データメモリサイズテキスト.Text = Conversions.ToString(Conversion.Val(Module1.データメモリサイズ));
                データメモリボックス.Visible = true;
            }

            // Both ID boxes are blanked first. A negative ID matches neither branch below, and the
            // core-24 path writes only the caption, so both end with empty boxes unless the
            // buffered ID gets copied in.
            デバイスＩＤテキスト.Text = "";
            リビジョン番号テキスト.Text = "";
            // An ID of 0 shows "---" for the six known language codes and disables both boxes.
            // With an unknown language code the boxes stay empty from the lines above.
            if (Module1.デバイスＩＤ == 0)
            {
                if (Module1.言語 == "ja")
                {
                    デバイスＩＤラベル.Text = "デバイスＩＤ";
                    デバイスＩＤテキスト.Text = "---";
                    リビジョン番号ラベル.Text = "リビジョン番号";
                    リビジョン番号テキスト.Text = "---";
                }

                if (Module1.言語 == "en")
                {
                    デバイスＩＤラベル.Text = "Device ID";
                    デバイスＩＤテキスト.Text = "---";
                    リビジョン番号ラベル.Text = "Revision";
                    リビジョン番号テキスト.Text = "---";
                }

                if (Module1.言語 == "es")
                {
                    デバイスＩＤラベル.Text = "ID de dispositivo";
                    デバイスＩＤテキスト.Text = "---";
                    リビジョン番号ラベル.Text = "Revisión";
                    リビジョン番号テキスト.Text = "---";
                }

                if (Module1.言語 == "cn")
                {
                    デバイスＩＤラベル.Text = "器件ID";
                    デバイスＩＤテキスト.Text = "---";
                    リビジョン番号ラベル.Text = "版本号码";
                    リビジョン番号テキスト.Text = "---";
                }

                if (Module1.言語 == "uk")
                {
                    デバイスＩＤラベル.Text = "ІД пристрою";
                    デバイスＩＤテキスト.Text = "---";
                    リビジョン番号ラベル.Text = "Ревізія";
                    リビジョン番号テキスト.Text = "---";
                }

                if (Module1.言語 == "hr")
                {
                    デバイスＩＤラベル.Text = "Device ID";
                    デバイスＩＤテキスト.Text = "---";
                    リビジョン番号ラベル.Text = "Revision";
                    リビジョン番号テキスト.Text = "---";
                }

                デバイスＩＤテキスト.Enabled = false;
                リビジョン番号テキスト.Enabled = false;
            }
            else if (Module1.デバイスＩＤ > 0)
            {
                // For core type 24 the whole ID is written into the caption after a Japanese
                // prefix, with 8 as the Dec2Hex argument, and the two boxes stay empty. Other core
                // types get a localized caption, and the ID is split between the two boxes.
                デバイスＩＤテキスト.Enabled = false;
                リビジョン番号テキスト.Enabled = false;
                if (Module1.コアタイプ == 24)
                {
                    デバイスＩＤラベル.Text = "デバイスＩＤ：　0x" + Module1.Dec2Hex(Module1.デバイスＩＤ, 8);
                }
                else
                {
                    if (Module1.言語 == "ja")
                    {
                        デバイスＩＤラベル.Text = "デバイスＩＤ";
                        リビジョン番号ラベル.Text = "リビジョン番号";
                    }

                    if (Module1.言語 == "en")
                    {
                        デバイスＩＤラベル.Text = "Device ID";
                        リビジョン番号ラベル.Text = "Revision";
                    }

                    if (Module1.言語 == "es")
                    {
                        デバイスＩＤラベル.Text = "ID de dispositivo";
                        リビジョン番号ラベル.Text = "Revisión";
                    }

                    if (Module1.言語 == "cn")
                    {
                        デバイスＩＤラベル.Text = "器件ID";
                        リビジョン番号ラベル.Text = "版本号码";
                    }

                    if (Module1.言語 == "uk")
                    {
                        デバイスＩＤラベル.Text = "ІД пристрою";
                        リビジョン番号ラベル.Text = "Ревізія";
                    }

                    if (Module1.言語 == "hr")
                    {
                        デバイスＩＤラベル.Text = "Device ID";
                        リビジョン番号ラベル.Text = "Revision";
                    }

                    // The ID is split by Module1.デバイスＩＤマスク: bits inside the mask go to the device
                    // ID box and bits outside it go to the revision box. With mask 0x3FE0 and ID
                    // 0x0FA3, the first is 0x0FA3 & 0x3FE0 = 0x0FA0 and the second is ~0x3FE0 &
                    // 0x0FA3 = 0x0003.
                    デバイスＩＤテキスト.Text = Module1.Dec2Hex(Module1.デバイスＩＤマスク & Module1.デバイスＩＤ, 4);
                    リビジョン番号テキスト.Text = Module1.Dec2Hex(~Module1.デバイスＩＤマスク & Module1.デバイスＩＤ, 2);
                }

                // A buffered ID is taken over when it is positive and agrees with the current ID
                // on every masked bit, so only the revision bits can differ. For core type 24 this
                // also replaces the prefixed caption set above with the localized one and fills
                // the two boxes that were left empty.
                if (Module1.デバイスＩＤバッファ > 0 && ((Module1.デバイスＩＤ & Module1.デバイスＩＤマスク) == (Module1.デバイスＩＤバッファ & Module1.デバイスＩＤマスク)))
                {
                    if (Module1.言語 == "ja")
                    {
                        デバイスＩＤラベル.Text = "デバイスＩＤ";
                        リビジョン番号ラベル.Text = "リビジョン番号";
                    }

                    if (Module1.言語 == "en")
                    {
                        デバイスＩＤラベル.Text = "Device ID";
                        リビジョン番号ラベル.Text = "Revision";
                    }

                    if (Module1.言語 == "es")
                    {
                        デバイスＩＤラベル.Text = "ID de dispositivo";
                        リビジョン番号ラベル.Text = "Revisión";
                    }

                    if (Module1.言語 == "cn")
                    {
                        デバイスＩＤラベル.Text = "器件ID";
                        リビジョン番号ラベル.Text = "版本号码";
                    }

                    if (Module1.言語 == "uk")
                    {
                        デバイスＩＤラベル.Text = "ІД пристрою";
                        リビジョン番号ラベル.Text = "Ревізія";
                    }

                    if (Module1.言語 == "hr")
                    {
                        デバイスＩＤラベル.Text = "Device ID";
                        リビジョン番号ラベル.Text = "Revision";
                    }

                    // This changes shared state as well as the display: any later code reading
                    // Module1.デバイスＩＤ sees the buffered value, including its revision bits.
                    Module1.デバイスＩＤ = Module1.デバイスＩＤバッファ;
                    デバイスＩＤテキスト.Text = Module1.Dec2Hex(Module1.デバイスＩＤマスク & Module1.デバイスＩＤ, 4);
                    リビジョン番号テキスト.Text = Module1.Dec2Hex(~Module1.デバイスＩＤマスク & Module1.デバイスＩＤ, 2);
                }
            }

            // The user ID summary is the plain concatenation of the four ID text boxes in order,
            // with no separator or padding added here.
            ユーザーＩＤテキスト.Text = ＩＤ１.Text + ＩＤ２.Text + ＩＤ３.Text + ＩＤ４.Text;
            if (Module1.コアタイプ == 12)
            {
                if (Module1.言語 == "ja")
                {
                    コンフィグワード１ラベル.Text = "コンフィグワード";
                }

                if (Module1.言語 == "en")
                {
                    コンフィグワード１ラベル.Text = "Configuration Word";
                }

                if (Module1.言語 == "es")
                {
                    コンフィグワード１ラベル.Text = "Palabra de config.";
                }

                if (Module1.言語 == "cn")
                {
                    コンフィグワード１ラベル.Text = "配置字";
                }

                if (Module1.言語 == "uk")
                {
                    コンフィグワード１ラベル.Text = "Конфігураційне слово";
                }

                if (Module1.言語 == "hr")
                {
                    コンフィグワード１ラベル.Text = "Configuration Word";
                }

                // Forces every bit set in the mask to 1 and keeps the rest. Clearing the masked
                // bits and OR-ing the mask back in gives the same result as コンフィグ | コンフィグマスク; for
                // example, 0x0F0 with mask 0x00F becomes 0x0FF. The result is stored back into
                // Module1.コンフィグ before it is shown with argument 3.
                Module1.コンフィグ = (Module1.コンフィグ & ~Module1.コンフィグマスク) | Module1.コンフィグマスク;
                コンフィグワード１テキスト.Text = Module1.Dec2Hex(Module1.コンフィグ, コンフィグサイズ);
                コンフィグワード１テキスト.Enabled = false;
                コンフィグワード１テキスト.ReadOnly = false;
                コンフィグワード２ラベル.Text = "";
                コンフィグワード２テキスト.Text = "";
                コンフィグワード２テキスト.Enabled = false;
            }

            if (Module1.コアタイプ == 14)
            {
                コンフィグワード２テキスト.Text = "";
                // Four specific device names get the band gap layout, in which the second config
                // box shows the band gap value instead of a second config word. All other core-14
                // names take the else branch.
                if (Module1.デバイス名 == "PIC12F629" | Module1.デバイス名 == "PIC12F675" | Module1.デバイス名 == "PIC16F630" | Module1.デバイス名 == "PIC16F676")
                {
                    if (Module1.デフォルトバンドギャップ使用)
                    {
                        if (Module1.言語 == "ja")
                        {
                            コンフィグワード１ラベル.Text = "コンフィグワード";
                        }

                        if (Module1.言語 == "en")
                        {
                            コンフィグワード１ラベル.Text = "Configuration Word";
                        }

                        if (Module1.言語 == "es")
                        {
                            コンフィグワード１ラベル.Text = "Palabra de config.";
                        }

                        if (Module1.言語 == "cn")
                        {
                            コンフィグワード１ラベル.Text = "配置字";
                        }

                        if (Module1.言語 == "uk")
                        {
                            コンフィグワード１ラベル.Text = "Конфігураційне слово";
                        }

                        if (Module1.言語 == "hr")
                        {
                            コンフィグワード１ラベル.Text = "Configuration Word";
                        }

                        // With the default flag set, the stored default band gap replaces the
                        // current one and is merged with the low 9 bits of the config word; mask
                        // 511 keeps bits 0 to 8, and the higher bits come from the band gap alone.
                        // For example, band gap 0x3000 and config 0x0FFF give 0x3000 + 0x1FF =
                        // 0x31FF.
                        Module1.バンドギャップ = Module1.デフォルトバンドギャップ;
                        Module1.コンフィグ = (int)(Module1.バンドギャップ + (Module1.コンフィグ & 511));
                        コンフィグワード１テキスト.Enabled = false;
                        コンフィグワード１テキスト.Text = Module1.Dec2Hex(Module1.コンフィグ, コンフィグサイズ);
                    }
                    else if (Module1.デフォルトバンドギャップ使用 == false)
                    {
                        if (Module1.言語 == "ja")
                        {
                            コンフィグワード１ラベル.Text = "コンフィグワード";
                        }

                        if (Module1.言語 == "en")
                        {
                            コンフィグワード１ラベル.Text = "Configuration Word";
                        }

                        if (Module1.言語 == "es")
                        {
                            コンフィグワード１ラベル.Text = "Palabra de config.";
                        }

                        if (Module1.言語 == "cn")
                        {
                            コンフィグワード１ラベル.Text = "配置字";
                        }

                        if (Module1.言語 == "uk")
                        {
                            コンフィグワード１ラベル.Text = "Конфігураційне слово";
                        }

                        if (Module1.言語 == "hr")
                        {
                            コンフィグワード１ラベル.Text = "Configuration Word";
                        }

                        // Without the default flag, the band gap is taken from the config word
                        // itself: mask 12288 (0x3000) keeps bits 12 and 13. The word is then
                        // rebuilt from those bits plus bits 0 to 8, so bits 9 to 11 end up 0. For
                        // example, 0x3FFF gives band gap 0x3000 and config 0x31FF.
                        Module1.バンドギャップ = Module1.コンフィグ & 12288;
                        Module1.コンフィグ = (int)(Module1.バンドギャップ + (Module1.コンフィグ & 511));
                        コンフィグワード１テキスト.Enabled = false;
                        コンフィグワード１テキスト.Text = Module1.Dec2Hex(Module1.コンフィグ, コンフィグサイズ);
                    }

                    if (Module1.言語 == "ja")
                    {
                        コンフィグワード２ラベル.Text = "ＢＧ電圧補正値";
                    }

                    if (Module1.言語 == "en")
                    {
                        コンフィグワード２ラベル.Text = "Band Gap Calib.";
                    }

                    if (Module1.言語 == "es")
                    {
                        コンフィグワード２ラベル.Text = "Band Gap Calib.";
                    }

                    if (Module1.言語 == "cn")
                    {
                        コンフィグワード２ラベル.Text = "带隙较准值";
                    }

                    if (Module1.言語 == "uk")
                    {
                        コンフィグワード２ラベル.Text = "Band Gap калібр.";
                    }

                    if (Module1.言語 == "hr")
                    {
                        コンフィグワード２ラベル.Text = "Band Gap Calib.";
                    }

                    コンフィグワード２テキスト.Enabled = false;
                    // The band gap is shown in the second config box with the same Dec2Hex
                    // argument as the config word, which is 4 on this core.
                    コンフィグワード２テキスト.Text = Module1.Dec2Hex(Module1.バンドギャップ, コンフィグサイズ);
                }
                else
                {
                    if (Module1.言語 == "ja")
                    {
                        コンフィグワード１ラベル.Text = "コンフィグワード";
                    }

                    if (Module1.言語 == "en")
                    {
                        コンフィグワード１ラベル.Text = "Configuration Word";
                    }

                    if (Module1.言語 == "es")
                    {
                        コンフィグワード１ラベル.Text = "Palabra de config.";
                    }

                    if (Module1.言語 == "cn")
                    {
                        コンフィグワード１ラベル.Text = "配置字";
                    }

                    if (Module1.言語 == "uk")
                    {
                        コンフィグワード１ラベル.Text = "Конфігураційне слово";
                    }

                    if (Module1.言語 == "hr")
                    {
                        コンフィグワード１ラベル.Text = "Configuration Word";
                    }

                    // Devices without the band gap layout show the config word as it stands, with
                    // no masking. A non-zero コンフィグ２サイズ renames both captions with 1 and 2
                    // suffixes, overriding the caption just set, and fills the second box from
                    // Module1.コンフィグ２. Otherwise the second caption and box are blanked.
                    コンフィグワード１テキスト.Enabled = false;
                    コンフィグワード１テキスト.Text = Module1.Dec2Hex(Module1.コンフィグ, コンフィグサイズ);
                    if (Module1.コンフィグ２サイズ != 0)
                    {
                        if (Module1.言語 == "ja")
                        {
                            コンフィグワード１ラベル.Text = "コンフィグワード１";
                            コンフィグワード２ラベル.Text = "コンフィグワード２";
                        }

                        if (Module1.言語 == "en")
                        {
                            コンフィグワード１ラベル.Text = "Configuration Word 1";
                            コンフィグワード２ラベル.Text = "Configuration Word 2";
                        }

                        if (Module1.言語 == "es")
                        {
                            コンフィグワード１ラベル.Text = "Palabra de config.1";
                            コンフィグワード２ラベル.Text = "Palabra de config.2";
                        }

                        if (Module1.言語 == "cn")
                        {
                            コンフィグワード１ラベル.Text = "配置字1";
                            コンフィグワード２ラベル.Text = "配置字2";
                        }

                        if (Module1.言語 == "uk")
                        {
                            コンフィグワード１ラベル.Text = "Конфігураційне слово 1";
                            コンフィグワード２ラベル.Text = "Конфігураційне слово 2";
                        }

                        if (Module1.言語 == "hr")
                        {
                            コンフィグワード１ラベル.Text = "Configuration Word 1";
                            コンフィグワード２ラベル.Text = "Configuration Word 2";
                        }

                        コンフィグワード２テキスト.Enabled = false;
                        コンフィグワード２テキスト.Text = Module1.Dec2Hex(Module1.コンフィグ２, コンフィグサイズ);
                    }
                    else
                    {
                        コンフィグワード２ラベル.Text = "";
                        コンフィグワード２テキスト.Text = "";
                        コンフィグワード２テキスト.Enabled = false;
                    }
                }
            }

            // The OSCCAL boxes start read-only and disabled on every refresh. The state-flag
            // branches below are the only places that unlock them, so when no flag is set they
            // stay locked.
            ＯＳＣＣＡＬテキスト.ReadOnly = true;
            ＯＳＣＣＡＬ２テキスト.ReadOnly = true;
            ＯＳＣＣＡＬテキスト.Enabled = false;
            ＯＳＣＣＡＬ２テキスト.Enabled = false;
            // With no OSCCAL word of any kind, the three calibration radio buttons are disabled
            // and both OSCCAL captions and boxes are cleared. Nothing in this method enables those
            // radio buttons again.
            if (Module1.ＯＳＣＣＡＬサイズ == 0 && Module1.ＯＳＣＣＡＬ１サイズ == 0 && Module1.ＯＳＣＣＡＬ２サイズ == 0)
            {
                ラジオボタンデフォルト.Enabled = false;
                ラジオボタン修正.Enabled = false;
                ラジオボタン消去.Enabled = false;
                ＯＳＣＣＡＬラベル.Text = "";
                ＯＳＣＣＡＬ２ラベル.Text = "";
                ＯＳＣＣＡＬテキスト.Text = "";
                ＯＳＣＣＡＬ２テキスト.Text = "";
            }

            // In the core-12 path, the OSCCAL box shows the working value from Module1.ＯＳＣＣＡＬバッファ,
            // while the tooltip below reports Module1.デフォルトＯＳＣＣＡＬ, so the box and its tooltip can
            // show different numbers.
            if ((Module1.コアタイプ == 12) && (Module1.ＯＳＣＣＡＬサイズ > 0))
            {
                if (Module1.言語 == "ja")
                {
                    ＯＳＣＣＡＬラベル.Text = "周波数補正値";
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内蔵クロック周波数補正値(OSCCAL)");
                }

                if (Module1.言語 == "en")
                {
                    ＯＳＣＣＡＬラベル.Text = "OSCCAL Value";
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Oscillator Calibration Value");
                }

                if (Module1.言語 == "es")
                {
                    ＯＳＣＣＡＬラベル.Text = "Valor OSCCAL";
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Valor de calibración del oscilador interno(OSCCAL)");
                }

                if (Module1.言語 == "cn")
                {
                    ＯＳＣＣＡＬラベル.Text = "振荡器校准值";
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内部振荡器的校准值(OSCCAL)");
                }

                if (Module1.言語 == "uk")
                {
                    ＯＳＣＣＡＬラベル.Text = "Значення OSCCAL";
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Конфігураційне слово осциоятора");
                }

                if (Module1.言語 == "hr")
                {
                    ＯＳＣＣＡＬラベル.Text = "OSCCAL Value";
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Oscillator Calibration Value");
                }

                // Mask 4095 keeps the low 12 bits, so a buffer of 0x1C34 is shown as C34 with
                // argument 3.
                ＯＳＣＣＡＬテキスト.Text = Module1.Dec2Hex(Module1.ＯＳＣＣＡＬバッファ & 4095, コンフィグサイズ);
                // The default-value tooltip is set only when the stored default is positive. With
                // 0, the text box keeps whatever tooltip it had before.
                if (Module1.デフォルトＯＳＣＣＡＬ > 0)
                {
                    if (Module1.言語 == "ja")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内蔵クロック周波数補正値(OSCCAL)");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "デバイスから読み込んだデフォルト値は" + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 4095, コンフィグサイズ) + " です。");
                    }

                    if (Module1.言語 == "en")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Oscillator Calibration Value");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "Readout Default OSCCAL Value is" + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 4095, コンフィグサイズ));
                    }

                    if (Module1.言語 == "es")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Valor de calibración del oscilador interno(OSCCAL)");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "OSSCAL de fábrica " + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 4095, コンフィグサイズ));
                    }

                    if (Module1.言語 == "cn")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内部振荡器的校准值(OSCCAL)");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "在器件中的校准值是" + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 4095, コンフィグサイズ) + " です。");
                    }

                    if (Module1.言語 == "uk")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Конфігураційне слово осциоятора");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "Вичитане OSCCAL значення по зам. = " + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 4095, コンフィグサイズ));
                    }

                    if (Module1.言語 == "hr")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Oscillator Calibration Value");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "Readout Default OSCCAL Value is" + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 4095, コンフィグサイズ));
                    }
                }

                // The backup row is filled only for devices with a backup word. Its box shows the
                // backup buffer masked to 12 bits, and its tooltip shows the default backup value
                // with an h suffix.
                if (Module1.バックアップＯＳＣＣＡＬサイズ > 0)
                {
                    if (Module1.言語 == "ja")
                    {
                        ＯＳＣＣＡＬ２ラベル.Text = "予備の補正値";
                    }

                    if (Module1.言語 == "en")
                    {
                        ＯＳＣＣＡＬ２ラベル.Text = "Backup OSCCAL";
                    }

                    if (Module1.言語 == "es")
                    {
                        ＯＳＣＣＡＬ２ラベル.Text = "OSCCAL de respaldo";
                    }

                    if (Module1.言語 == "cn")
                    {
                        ＯＳＣＣＡＬ２ラベル.Text = "备用校准值";
                    }

                    if (Module1.言語 == "uk")
                    {
                        ＯＳＣＣＡＬ２ラベル.Text = "Backup OSCCAL";
                    }

                    if (Module1.言語 == "hr")
                    {
                        ＯＳＣＣＡＬ２ラベル.Text = "Backup OSCCAL";
                    }

                    ＯＳＣＣＡＬ２テキスト.Text = Module1.Dec2Hex(Module1.バックアップＯＳＣＣＡＬバッファ & 4095, コンフィグサイズ);

                    if (Module1.言語 == "ja")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Backup OSCCAL");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "デフォルトの Backup OSCCAL = " + Module1.Dec2Hex(Module1.デフォルトバックアップＯＳＣＣＡＬ & 4095, コンフィグサイズ) + "h");
                    }

                    if (Module1.言語 == "en")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Backup OSCCAL");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "Readout Default Backup OSCCAL Value = " + Module1.Dec2Hex(Module1.デフォルトバックアップＯＳＣＣＡＬ & 4095, コンフィグサイズ) + "h");
                    }

                    if (Module1.言語 == "es")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "OSSCAL de respaldo");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "OSSCAL de respaldo = " + Module1.Dec2Hex(Module1.デフォルトバックアップＯＳＣＣＡＬ & 4095, コンフィグサイズ) + "h");
                    }

                    if (Module1.言語 == "cn")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "内部振荡器的备用校准值");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "备用校准值 = " + Module1.Dec2Hex(Module1.デフォルトバックアップＯＳＣＣＡＬ & 4095, コンフィグサイズ) + "h");
                    }

                    if (Module1.言語 == "uk")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Backup OSCCAL");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "Вичитане Backup OSCCAL значення по зам. = " + Module1.Dec2Hex(Module1.デフォルトバックアップＯＳＣＣＡＬ & 4095, コンフィグサイズ) + "h");
                    }

                    if (Module1.言語 == "hr")
                    {
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Backup OSCCAL");
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "Readout Default Backup OSCCAL Value = " + Module1.Dec2Hex(Module1.デフォルトバックアップＯＳＣＣＡＬ & 4095, コンフィグサイズ) + "h");
                    }
                }

                // The three flags are tested in order and the first true one wins. Saving makes
                // both boxes light yellow, read-only and disabled. Using a corrected value makes
                // them yellow, writable and enabled. Erasing makes them red and disabled. With no
                // flag set, the boxes keep the locked state from above and their previous colour.
                if (Module1.補正値保存)
                {
                    ＯＳＣＣＡＬテキスト.BackColor = Color.LightYellow;
                    ＯＳＣＣＡＬ２テキスト.BackColor = Color.LightYellow;
                    ＯＳＣＣＡＬテキスト.ReadOnly = true;
                    ＯＳＣＣＡＬ２テキスト.ReadOnly = true;
                    ＯＳＣＣＡＬテキスト.Enabled = false;
                    ＯＳＣＣＡＬ２テキスト.Enabled = false;
                }
                else if (Module1.修正値使用)
                {
                    ＯＳＣＣＡＬテキスト.BackColor = Color.Yellow;
                    ＯＳＣＣＡＬ２テキスト.BackColor = Color.Yellow;
                    ＯＳＣＣＡＬテキスト.ReadOnly = false;
                    ＯＳＣＣＡＬ２テキスト.ReadOnly = false;
                    ＯＳＣＣＡＬテキスト.Enabled = true;
                    ＯＳＣＣＡＬ２テキスト.Enabled = true;
                }
                else if (Module1.補正値消去)
                {
                    ＯＳＣＣＡＬテキスト.BackColor = Color.Red;
                    ＯＳＣＣＡＬ２テキスト.BackColor = Color.Red;
                    ＯＳＣＣＡＬテキスト.ReadOnly = false;
                    ＯＳＣＣＡＬ２テキスト.ReadOnly = false;
                    ＯＳＣＣＡＬテキスト.Enabled = false;
                    ＯＳＣＣＡＬ２テキスト.Enabled = false;
                }
            }

            // In the core-14 path, the first row shows a plain OSCCAL word when ＯＳＣＣＡＬサイズ is
            // positive, or else a packed calibration word when ＯＳＣＣＡＬ１サイズ is positive. The second
            // row is handled separately by the ＯＳＣＣＡＬ２サイズ test below.
            if (Module1.コアタイプ == 14)
            {
                if (Module1.ＯＳＣＣＡＬサイズ > 0)
                {
                    if (Module1.言語 == "ja")
                    {
                        ＯＳＣＣＡＬラベル.Text = "周波数補正値";
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内蔵クロック周波数補正値(OSCCAL)");
                    }

                    if (Module1.言語 == "en")
                    {
                        ＯＳＣＣＡＬラベル.Text = "OSCCAL Value";
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration Value(OSCCAL)");
                    }

                    if (Module1.言語 == "es")
                    {
                        ＯＳＣＣＡＬラベル.Text = "Valor OSCCAL";
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Valor de calibración del oscilador interno(OSCCAL)");
                    }

                    if (Module1.言語 == "cn")
                    {
                        ＯＳＣＣＡＬラベル.Text = "振荡器的校准值";
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内部振荡器的校准值(OSCCAL)");
                    }

                    if (Module1.言語 == "uk")
                    {
                        ＯＳＣＣＡＬラベル.Text = "Значення OSCCAL";
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Калібраційне слово внутрішнього осцилятора(OSCCAL)");
                    }

                    if (Module1.言語 == "hr")
                    {
                        ＯＳＣＣＡＬラベル.Text = "OSCCAL Value";
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration Value(OSCCAL)");
                    }

                    // Here mask 16383 keeps the low 14 bits instead of 12, and the result is shown
                    // with argument 4; for example, 0x7FFF is shown as 3FFF.
                    ＯＳＣＣＡＬテキスト.Text = Module1.Dec2Hex(Module1.ＯＳＣＣＡＬバッファ & 16383, コンフィグサイズ);
                    // Same flag order as the core-12 path, but only the first box changes colour;
                    // the second box gets only its read-only and enabled state.
                    if (Module1.補正値保存)
                    {
                        ＯＳＣＣＡＬテキスト.BackColor = Color.LightYellow;
                        ＯＳＣＣＡＬテキスト.ReadOnly = true;
                        ＯＳＣＣＡＬ２テキスト.ReadOnly = true;
                        ＯＳＣＣＡＬテキスト.Enabled = false;
                        ＯＳＣＣＡＬ２テキスト.Enabled = false;
                    }
                    else if (Module1.修正値使用)
                    {
                        ＯＳＣＣＡＬテキスト.BackColor = Color.Yellow;
                        ＯＳＣＣＡＬテキスト.ReadOnly = false;
                        ＯＳＣＣＡＬ２テキスト.ReadOnly = false;
                        ＯＳＣＣＡＬテキスト.Enabled = true;
                        ＯＳＣＣＡＬ２テキスト.Enabled = true;
                    }
                    else if (Module1.補正値消去)
                    {
                        ＯＳＣＣＡＬテキスト.BackColor = Color.Red;
                        ＯＳＣＣＡＬテキスト.ReadOnly = false;
                        ＯＳＣＣＡＬ２テキスト.ReadOnly = false;
                        ＯＳＣＣＡＬテキスト.Enabled = false;
                        ＯＳＣＣＡＬ２テキスト.Enabled = false;
                    }

                    // As on core 12, the tooltip with the default is set only for a positive
                    // default, but it uses the same 14-bit mask as the box.
                    if (Module1.デフォルトＯＳＣＣＡＬ > 0)
                    {
                        if (Module1.言語 == "ja")
                        {
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内蔵クロック周波数補正値(OSCCAL)");
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "デバイスから読み込んだデフォルト値は" + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 16383, コンフィグサイズ) + " です。");
                        }

                        if (Module1.言語 == "en")
                        {
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration Value(OSCCAL)");
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "Readout Default OSCCAL Value = " + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 16383, コンフィグサイズ));
                        }

                        if (Module1.言語 == "es")
                        {
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Valor de calibración del oscilador interno(OSCCAL)");
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "OSSCAL de fábrica = " + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 16383, コンフィグサイズ));
                        }

                        if (Module1.言語 == "cn")
                        {
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内部振荡器的校准值(OSCCAL)");
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "在器件中的校准值是" + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 16383, コンフィグサイズ) + " です。");
                        }

                        if (Module1.言語 == "uk")
                        {
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Калібраційне слово внутрішнього осцилятора(OSCCAL)");
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "Вичитане OSCCAL значення по зам. = " + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 16383, コンフィグサイズ));
                        }

                        if (Module1.言語 == "hr")
                        {
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration Value(OSCCAL)");
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "Readout Default OSCCAL Value = " + "\r\n" + Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ & 16383, コンフィグサイズ));
                        }
                    }
                }
                else if (Module1.ＯＳＣＣＡＬ１サイズ > 0)
                {
                    // For a packed calibration word, the group with the bit-field displays is
                    // shown and the first box is enabled before the device-specific blocks fill
                    // them. A name outside the listed ones keeps the box enabled, but its text is
                    // not set here.
                    グループボックス.Visible = true;
                    ＯＳＣＣＡＬテキスト.Enabled = true;
                    // For these three names the second box is cleared, and the form's
                    // radio-button, FCAL and POR/BOR helpers run. The box then shows the default
                    // calibration word, not a buffer value.
                    if (Module1.デバイス名 == "PIC12F683" | Module1.デバイス名 == "PIC16F684" | Module1.デバイス名 == "PIC16F688")
                    {
                        ＯＳＣＣＡＬ２テキスト.Text = "";
                        ＯＳＣＣＡＬＣＡＬＩＢラジオボタン０更新();
                        ＦＣＡＬ表示更新();
                        ＰＯＲＢＯＲ表示更新();
                        ＯＳＣＣＡＬテキスト.Text = Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ１, コンフィグサイズ);
                        if (Module1.言語 == "ja")
                        {
                            ＯＳＣＣＡＬラベル.Text = "周波数等補正値";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内蔵クロック周波数補正値(FCAL)" + "\r\n" + "パワーオンリセット(POR)電圧補正値" + "\r\n" + "ブラウンアウトリセット(BOR)電圧補正値");
                        }

                        if (Module1.言語 == "en")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Frequency etc. Calib.";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration bits(FCAL)" + "\r\n" + "Power-On Reset Calibration bits(POR)" + "\r\n" + "Brown-Out Detect Calibration bits(BOR)");
                        }

                        if (Module1.言語 == "es")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Frecuencia etc. Calib.";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Bits de calibración del OSC interno(FCAL)" + "\r\n" + "Bits de calibración del reset de encendido(POR)" + "\r\n" + "Bits de calibración voltaje de detección de Brown-out(BOR)");
                        }

                        if (Module1.言語 == "cn")
                        {
                            ＯＳＣＣＡＬラベル.Text = "频率等的校准值";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内部振荡器频率校准值(FCAL)" + "\r\n" + "上电复位电压校准值(POR)" + "\r\n" + "欠压复位电压校准值(BOR)");
                        }

                        if (Module1.言語 == "uk")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Слово калібрації";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Калібраційні біти внутрішнього осцилятора(FCAL)" + "\r\n" + "Калібраційні біти Power-On Reset(POR)" + "\r\n" + "Калібраційні біти Brown-Out Detect(BOR)");
                        }

                        if (Module1.言語 == "hr")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Frequency etc. Calib.";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration bits(FCAL)" + "\r\n" + "Power-On Reset Calibration bits(POR)" + "\r\n" + "Brown-Out Detect Calibration bits(BOR)");
                        }

                        // The word is split into fields. Mask 8128 (0x1FC0) shifted right by 6
                        // gives bits 6 to 12, mask 24 (0x18) shifted by 3 gives bits 3 and 4, and
                        // mask 7 gives bits 0 to 2; for 0x1ABD that is 1101010, 11 and 101.
                        // Convert.ToString with base 2 drops leading zeros, so each string goes
                        // through ビット整形 with its field width of 7, 2 or 3.
                        bin = Convert.ToString((Module1.デフォルトＯＳＣＣＡＬ１ & 8128) >> 6, 2);
                        ビット整形(ref bin, 7);
                        中位ビット = Convert.ToString((Module1.デフォルトＯＳＣＣＡＬ１ & 24) >> 3, 2);
                        ビット整形(ref 中位ビット, 2);
                        下位ビット = Convert.ToString(Module1.デフォルトＯＳＣＣＡＬ１ & 7, 2);
                        ビット整形(ref 下位ビット, 3);

                        // The same three strings feed both the box tooltip, each with a b suffix,
                        // and the FCAL, POR and BOR text fields.
                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "FCAL = " + bin + "b" + "\r\n" + "POR = " + 中位ビット + "b" + "\r\n" + "BOR = " + 下位ビット + "b");
                        FCAL.Text = bin;
                        POR.Text = 中位ビット;
                        BOR.Text = 下位ビット;
                    }

                    // Four other names use the same layout, except that the middle field is 3 bits
                    // wide: mask 56 (0x38) keeps bits 3 to 5, so 0x1ABD gives 111 there instead of
                    // 11.
                    if (Module1.デバイス名 == "PIC16F685" | Module1.デバイス名 == "PIC16F687" | Module1.デバイス名 == "PIC16F689" | Module1.デバイス名 == "PIC16F690")
                    {
                        ＯＳＣＣＡＬ２テキスト.Text = "";
                        ＯＳＣＣＡＬＣＡＬＩＢラジオボタン０更新();
                        ＦＣＡＬ表示更新();
                        ＰＯＲＢＯＲ表示更新();
                        ＯＳＣＣＡＬテキスト.Text = Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ１, コンフィグサイズ);
                        if (Module1.言語 == "ja")
                        {
                            ＯＳＣＣＡＬラベル.Text = "周波数等補正値";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内蔵クロック周波数補正値(FCAL)" + "\r\n" + "パワーオンリセット(POR)電圧補正値" + "\r\n" + "ブラウンアウトリセット(BOR)電圧補正値 ");
                        }

                        if (Module1.言語 == "en")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Frequency etc. Calib.";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration bits(FCAL)" + "\r\n" + "Power-On Reset Calibration bits(POR)" + "\r\n" + "Brown-Out Detect Calibration bits(BOR)");
                        }

                        if (Module1.言語 == "es")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Frecuencia etc. Calib.";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Bits de calibración del OSC interno(FCAL)" + "\r\n" + "Bits de calibración del reset de encendido(POR)" + "\r\n" + "Bits de calibración voltaje de detección de Brown-out(BOR)");
                        }

                        if (Module1.言語 == "cn")
                        {
                            ＯＳＣＣＡＬラベル.Text = "频率等的校准值";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内部振荡器频率校准值(FCAL)" + "\r\n" + "上电复位电压校准值(POR)" + "\r\n" + "欠压复位电压校准值(BOR)");
                        }

                        if (Module1.言語 == "uk")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Слово калібрації";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Калібраційні біти внутрішнього осцилятора(FCAL)" + "\r\n" + "Калібраційні біти Power-On Reset(POR)" + "\r\n" + "Калібраційні біти Brown-Out Detect(BOR)");
                        }

                        if (Module1.言語 == "hr")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Frequency etc. Calib.";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration bits(FCAL)" + "\r\n" + "Power-On Reset Calibration bits(POR)" + "\r\n" + "Brown-Out Detect Calibration bits(BOR)");
                        }

                        bin = Convert.ToString((Module1.デフォルトＯＳＣＣＡＬ１ & 8128) >> 6, 2);
                        ビット整形(ref bin, 7);
                        中位ビット = Convert.ToString((Module1.デフォルトＯＳＣＣＡＬ１ & 56) >> 3, 2);
                        ビット整形(ref 中位ビット, 3);
                        下位ビット = Convert.ToString(Module1.デフォルトＯＳＣＣＡＬ１ & 7, 2);
                        ビット整形(ref 下位ビット, 3);

                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "FCAL = " + bin + "b" + "\r\n" + "POR = " + 中位ビット + "b" + "\r\n" + "BOR = " + 下位ビット + "b");
                        FCAL.Text = bin;
                        POR.Text = 中位ビット;
                        BOR.Text = 下位ビット;
                    }

                    // This group, including names matched by pattern with LikeString, shows the
                    // word as calibration word 1 and does not clear the second box. The second box
                    // for these same names is filled by the ＯＳＣＣＡＬ２サイズ block below when that size
                    // is positive.
                    if (Module1.デバイス名 == "PIC12F635" | Module1.デバイス名 == "PIC16F636" | Module1.デバイス名 == "PIC16F639" | Module1.デバイス名 == "PIC16F946" | Operators.LikeString(Module1.デバイス名, "PIC16F91*", CompareMethod.Binary))
                    {
                        ＯＳＣＣＡＬＣＡＬＩＢラジオボタン０更新();
                        ＦＣＡＬ表示更新();
                        ＰＯＲＢＯＲ表示更新();
                        ＯＳＣＣＡＬテキスト.Text = Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ１, コンフィグサイズ);
                        if (Module1.言語 == "ja")
                        {
                            ＯＳＣＣＡＬラベル.Text = "補正値(CALIB1)";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内蔵クロック周波数補正値(FCAL)" + "\r\n" + "パワーオンリセット(POR)電圧補正値" + "\r\n" + "ブラウンアウトリセット(BOR)電圧補正値");
                        }

                        if (Module1.言語 == "en")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Calibration Word 1";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration bits(FCAL)" + "\r\n" + "Power-On Reset Calibration bits(POR)" + "\r\n" + "Brown-Out Detect Calibration bits(BOR)");
                        }

                        if (Module1.言語 == "es")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Palabra de calib. 1";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Bits de calibración del OSC interno(FCAL)" + "\r\n" + "Bits de calibración del reset de encendido(POR)" + "\r\n" + "Bits de calibración voltaje de detección de Brown-out(BOR)");
                        }

                        if (Module1.言語 == "cn")
                        {
                            ＯＳＣＣＡＬラベル.Text = "校准值(CALIB1)";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "内部振荡器频率校准值(FCAL)" + "\r\n" + "上电复位电压校准值(POR)" + "\r\n" + "欠压复位电压校准值(BOR)");
                        }

                        if (Module1.言語 == "uk")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Слово калібрації 1";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Калібраційні біти внутрішнього осцилятора(FCAL)" + "\r\n" + "Калібраційні біти Power-On Reset(POR)" + "\r\n" + "Калібраційні біти Brown-Out Detect(BOR)");
                        }

                        if (Module1.言語 == "hr")
                        {
                            ＯＳＣＣＡＬラベル.Text = "Calibration Word 1";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬラベル, "Internal Oscillator Calibration bits(FCAL)" + "\r\n" + "Power-On Reset Calibration bits(POR)" + "\r\n" + "Brown-Out Detect Calibration bits(BOR)");
                        }

                        bin = Convert.ToString((Module1.デフォルトＯＳＣＣＡＬ１ & 8128) >> 6, 2);
                        ビット整形(ref bin, 7);
                        中位ビット = Convert.ToString((Module1.デフォルトＯＳＣＣＡＬ１ & 56) >> 3, 2);
                        ビット整形(ref 中位ビット, 3);
                        下位ビット = Convert.ToString(Module1.デフォルトＯＳＣＣＡＬ１ & 7, 2);
                        ビット整形(ref 下位ビット, 3);

                        ToolTip1.SetToolTip(ＯＳＣＣＡＬテキスト, "FCAL = " + bin + "b" + "\r\n" + "POR = " + 中位ビット + "b" + "\r\n" + "BOR = " + 下位ビット + "b");
                        FCAL.Text = bin;
                        POR.Text = 中位ビット;
                        BOR.Text = 下位ビット;
                    }
                }

                // The second calibration word is handled whether or not a first one exists. It
                // also shows the group and enables the second box, even for a name that neither
                // block below lists.
                if (Module1.ＯＳＣＣＡＬ２サイズ > 0)
                {
                    グループボックス.Visible = true;
                    ＯＳＣＣＡＬ２テキスト.Enabled = true;
                    if (Module1.デバイス名 == "PIC12F635" | Module1.デバイス名 == "PIC16F636" | Module1.デバイス名 == "PIC16F639")
                    {
                        ＷＵＲ表示更新();
                        ＬＶＤ表示更新();
                        // The box shows the default second calibration word as a whole, with the
                        // core-14 argument 4; the tooltip and the WUR and LVD fields below show
                        // its parts.
                        ＯＳＣＣＡＬ２テキスト.Text = Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ２, コンフィグサイズ);
                        if (Module1.言語 == "ja")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "補正値(CALIB2)";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "ウェイクアップリセット(WUR)電圧補正値" + "\r\n" + "低電圧検出(LVD)電圧補正値");
                        }

                        if (Module1.言語 == "en")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Calibration Word 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Wake-Up Reset(WUR)" + "\r\n" + "Low-Voltage Detect(LVD)");
                        }

                        if (Module1.言語 == "es")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Palabra de calib. 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Reset Wake-Up(WUR)" + "\r\n" + "Detect. Voltage-bajo (LVD)");
                        }

                        if (Module1.言語 == "cn")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "校准值(CALIB2)";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "唤醒复位电压校准值(WUR)" + "\r\n" + "低压检测电压校准值(LVD)");
                        }

                        if (Module1.言語 == "uk")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Слово калібрації 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Wake-Up Reset(WUR)" + "\r\n" + "Low-Voltage Detect(LVD)");
                        }

                        if (Module1.言語 == "hr")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Calibration Word 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Wake-Up Reset(WUR)" + "\r\n" + "Low-Voltage Detect(LVD)");
                        }

                        // Word 2 carries two fields for these names: mask 56 shifted right by 3
                        // gives WUR from bits 3 to 5, and mask 7 gives LVD from bits 0 to 2. For
                        // 0x1D that is 11, passed through ビット整形 with width 3, and 101.
                        中位ビット = Convert.ToString((Module1.デフォルトＯＳＣＣＡＬ２ & 56) >> 3, 2);
                        ビット整形(ref 中位ビット, 3);
                        下位ビット = Convert.ToString(Module1.デフォルトＯＳＣＣＡＬ２ & 7, 2);
                        ビット整形(ref 下位ビット, 3);

                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "WUR = " + 中位ビット + "b" + "\r\n" + "LVD = " + 下位ビット + "b");
                        WUR.Text = 中位ビット;
                        LVD.Text = 下位ビット;
                    }

                    // The remaining names carry only the LVD field in word 2, from bits 0 to 2, so
                    // only LVD is shown and WUR.Text is left as it was.
                    if (Module1.デバイス名 == "PIC16F946" | Operators.LikeString(Module1.デバイス名, "PIC16F91*", CompareMethod.Binary))
                    {
                        ＬＶＤ表示更新();
                        ＯＳＣＣＡＬ２テキスト.Text = Module1.Dec2Hex(Module1.デフォルトＯＳＣＣＡＬ２, コンフィグサイズ);
                        if (Module1.言語 == "ja")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "補正値(CALIB2)";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "低電圧検出(LVD)電圧補正値");
                        }

                        if (Module1.言語 == "en")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Calibration Word 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Low-Voltage Detect(LVD)");
                        }

                        if (Module1.言語 == "es")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Palabra de calib. 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Detect. Voltage-bajo (LVD)");
                        }

                        if (Module1.言語 == "cn")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "校准值(CALIB2)";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "低压检测电压校准值(LVD)");
                        }

                        if (Module1.言語 == "uk")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Слово калібрації 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Low-Voltage Detect(LVD)");
                        }

                        if (Module1.言語 == "hr")
                        {
                            ＯＳＣＣＡＬ２ラベル.Text = "Calibration Word 2";
                            ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "Low-Voltage Detect(LVD)");
                        }

                        下位ビット = Convert.ToString(Module1.デフォルトＯＳＣＣＡＬ２ & 7, 2);
                        ビット整形(ref 下位ビット, 3);

                        ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "LVD = " + 下位ビット + "b");
                        LVD.Text = 下位ビット;
                    }
                }
                else
                {
                    // Without a second calibration word, the tooltips and the WUR and LVD fields
                    // are cleared, but the caption and the box text are cleared only by the second
                    // test below.
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬ２ラベル, "");
                    ToolTip1.SetToolTip(ＯＳＣＣＡＬ２テキスト, "");
                    WUR.Text = "";
                    LVD.Text = "";
                }

                // The first row is blanked when neither a plain nor a packed first word exists,
                // which also drops any OSCCAL text left from an earlier device.
                if (!(Module1.ＯＳＣＣＡＬサイズ > 0 | Module1.ＯＳＣＣＡＬ１サイズ > 0))
                {
                    ＯＳＣＣＡＬラベル.Text = "";
                    ＯＳＣＣＡＬテキスト.Text = "";
                }

                // The second row is blanked only when there is neither a backup OSCCAL nor a
                // second calibration word. A backup size counts here even though only the core-12
                // path fills the backup row.
                if (!(Module1.バックアップＯＳＣＣＡＬサイズ > 0 | Module1.ＯＳＣＣＡＬ２サイズ > 0))
                {
                    ＯＳＣＣＡＬ２ラベル.Text = "";
                    ＯＳＣＣＡＬ２テキスト.Text = "";
                }
            }

            // The test memory view and the checksum text are refreshed last, after every Module1
            // change above. The checksum box shows Module1.チェックサム as it stands at this point.
            テストメモリ更新();
            チェックサムテキストボックス.Text = Module1.チェックサム;

            // Application.DoEvents processes pending window messages so the updated controls
            // repaint before control returns to the caller. It can also run other queued event
            // handlers in the middle of this call chain.
            Application.DoEvents();
        }

    }
}
