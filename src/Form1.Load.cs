/*
 * Form1_Load sets up the main window at startup: it records the working directory, reads the
 * settings, and ends the process if another instance is running and double start is not allowed.
 * It then clears the device fields, applies the saved language and shows the version information.
 * Next it asks WMI for the chassis type codes of every system enclosure and for the OS version.
 * For each, it builds a localized sentence in Module1.情報 and passes it on through 詳細情報更新. Last, it
 * restores the saved programmer, device history and file history into the controls; Module1.言語 and
 * Module1.情報 are the shared state most steps read or write.
 */
namespace PICProg4U
{
    using System;
    using System.Collections;
    using System.Drawing;
    using System.IO;
    using System.Runtime.CompilerServices;
    using System.Timers;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Neither sender nor e is used. The steps run in a fixed order because later steps read
        /// Module1 fields that earlier steps fill: 言語 is read by every localized branch, and 情報 is
        /// overwritten by each message step before its text is shown.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {
            // Directory.GetCurrentDirectory returns the process working directory, which is not
            // necessarily the folder holding the executable. It is stored in Module1 before any
            // other step runs.
            Module1.カレントディレクトリ = Directory.GetCurrentDirectory();
            // The first of four settings reads in this method. It runs before the double-start
            // check and before any language branch, so both see whatever values this read leaves
            // in the controls and Module1 fields.
            設定ファイル読み込み();
            // Both conditions must hold to stop: the double-start checkbox is unchecked and
            // Module1.PrevInstance reports true. Because && short-circuits, PrevInstance is not
            // called at all when the checkbox is checked.
            if(二重起動を許可する.Checked==false && Module1.PrevInstance() == true)
            {
                // Message number 20 is fetched into the shared Module1.情報 through a ref argument,
                // so the message box on the next line shows whatever text the fetch leaves there.
                Module1.情報取得(20, ref Module1.情報);
                // ApplicationModal combined with Exclamation gives a warning-icon box that must be
                // dismissed before the application continues to EndApp.
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.ApplicationModal | MsgBoxStyle.Exclamation);
                // ProjectData.EndApp from the Visual Basic runtime ends the whole application
                // here, so none of the remaining setup runs in the duplicate instance.
                ProjectData.EndApp();
            }
            // The device selector and the data-memory label start hidden, and the three text boxes
            // below start empty. They hold no device details until a device is chosen elsewhere.
            デバイスを選択.Visible = false;
            データメモリラベル.Visible = false;
            データメモリサイズテキスト.Text = "";
            デバイスＩＤテキスト.Text = "";
            リビジョン番号テキスト.Text = "";

            // The shared toolbar flag is set to false before ツールバー表示 is called, so that routine
            // always runs with the flag cleared at startup, whatever value the flag held before.
            Module1.ツールバー = false;
            ツールバー表示();
            // DrawMode is set explicitly and the DrawItem handler is attached in code rather than
            // in the designer. Attaching it again elsewhere would add a second subscription.
            TabControl1.DrawMode = TabDrawMode.Normal;
            TabControl1.DrawItem += TabControl1_DrawItem;

            // StringType.StrCmp with false as its third argument is a binary, case-sensitive
            // compare that returns 0 on a match, so "JA" would not match "ja". The Visual Basic
            // runtime treats a null string as empty, so a null 言語 matches none of the codes.
            if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
            {
                // The menu item for the active language is disabled, and the display routine for
                // that language runs. For any other language the same item stays enabled so the
                // user can switch to it.
                MenuItem25.Enabled = false;
                日本語表示();
            }
            else
            {
                MenuItem25.Enabled = true;
            }

            // Same pattern as the block above, for the "en" code with MenuItem32 and the English
            // display routine. The blocks are independent ifs, not else-ifs, so every block is
            // tested even after one has matched.
            if (StringType.StrCmp(Module1.言語, "en", false) == 0)
            {
                MenuItem32.Enabled = false;
                英語表示();
            }
            else
            {
                MenuItem32.Enabled = true;
            }
            // Same pattern for the "es" code with MenuItem36 and the Spanish display routine.
            if (StringType.StrCmp(Module1.言語, "es", false) == 0)
            {
                MenuItem36.Enabled = false;
                スペイン語表示();
            }
            else
            {
                MenuItem36.Enabled = true;
            }

            // Same pattern for the "cn" code with MenuItem18 and the Chinese display routine.
            if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
            {
                MenuItem18.Enabled = false;
                中国語表示();
            }
            else
            {
                MenuItem18.Enabled = true;
            }
            // Same pattern for the "uk" code with MenuItem37 and the Ukrainian display routine.
            if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
            {
                MenuItem37.Enabled = false;
                ウクライナ語表示();
            }
            else
            {
                MenuItem37.Enabled = true;
            }

            // When the language code is "hr", the Croatian display routine runs.
            if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
            {
                MenuItem38.Enabled = false;
                クロアチア語表示();
            }
            else
            {
                MenuItem38.Enabled = false;
            }
            MenuItem38.Enabled = false;
            // The progress bar is drawn once at startup with a value of 0, a blue brush and a
            // final flag of true.
            プログレスバー表示(プログレスバー, 0, Brushes.Blue, true);
            // The version string is assigned to the shared Module1 field after the language
            // routines and before message 21 is fetched.
            Module1.バージョン = "0.8.2";
            // Message 21 is fetched into Module1.情報 and copied straight into the detail text box.
            // This is the first text it shows, before the chassis and OS lines are passed to
            // 詳細情報更新.
            Module1.情報取得(21, ref Module1.情報);
            詳細情報.Text = Module1.情報;
            // In a WMI moniker, "." names the local machine, so the query below reads this
            // computer's own hardware.
            string computerName = ".";
            // The winmgmts moniker binds through COM with impersonation to the root\cimv2
            // namespace. Interaction.GetObject returns a late-bound object, so a failure to
            // connect shows up only at run time.
            object wmiService = RuntimeHelpers.GetObjectValue(Interaction.GetObject("winmgmts:{impersonationLevel=impersonate}!\\\\" + computerName + "\\root\\cimv2", null));
            // ExecQuery is called through NewLateBinding because the WMI object has no
            // compile-time type. The result is a collection of Win32_SystemEnclosure instances,
            // one per enclosure WMI reports.
            object enclosures = RuntimeHelpers.GetObjectValue(NewLateBinding.LateGet(wmiService, null, "ExecQuery", new object[] { "Select * from Win32_SystemEnclosure" }, null, null, null));

            // An outer loop over enclosures and an inner loop over each enclosure's ChassisTypes
            // array mean that one sentence is produced per reported code. Two enclosures, or one
            // enclosure with two codes, give two calls to 詳細情報更新.
            foreach (object EnclosureObject in (IEnumerable)enclosures)
            {
                // ChassisTypes is read late-bound with no arguments and cast to IEnumerable so
                // that each array element can be visited in turn.
                foreach (object type in (IEnumerable)NewLateBinding.LateGet(RuntimeHelpers.GetObjectValue(EnclosureObject), null, "ChassisTypes", new object[0], null, null, null))
                {
                    // Conversions.ToInteger turns each boxed code into an int for the switch.
                    // Codes 1 to 24 have their own sentences, and any other value falls to the
                    // default branch. Example: a code of 3 with 言語 "en" sets "Your Computer
                    // chassis is Desktop." before the update call.
                    switch (Conversions.ToInteger(RuntimeHelpers.GetObjectValue(type)))
                    {
                        // Code 1 gives the "other" sentence. Only one of the six language ifs can
                        // match, since 言語 holds a single value. If none match, 情報 keeps its
                        // earlier text and 詳細情報更新 receives that text again.
                        case 1:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は「その他」です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is other.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es other.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是其他.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є інше.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is other.";
                                }
                                // Every case ends with this call, so each enclosure code sends one
                                // line to the detail output whether or not the language matched.
                                詳細情報更新();
                                break;
                            }

                        // Code 2 gives the unknown sentence. Its ja, es, cn and uk texts are
                        // identical to the default branch; its en text differs only in the
                        // lowercase "unknown".
                        case 2:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は「不明」です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is unknown.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Desconocido.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑不明.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є невідомо.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is other.";
                                }
                                詳細情報更新();
                                break;
                            }

                        // Code 3 gives the desktop sentence. Each case assigns 情報 directly instead
                        // of appending, so only the text of the last matching language if is kept.
                        case 3:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はデスクトップです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Desktop.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es De mesa.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是台式机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Desktop.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is other.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 4 gives the low-profile desktop sentence, built the same way as the
                        // desktop case.
                        case 4:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はロープロファイルデスクトップです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Low Profile Desktop.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es De mesa de bajo perfil.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是低台式机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Low Profile Desktop.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is other.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 5 gives the pizza-box sentence. Each string here is a complete
                        // sentence; nothing is appended to 情報.
                        case 5:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はピザボックス型です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Pizza Box.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Caja de Pizza.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是比萨饼箱式机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Pizza Box.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is other.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 6 gives the mini-tower sentence.
                        case 6:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はミニタワー型です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Mini Tower.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Mini torre.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是小型塔式机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Mini Tower.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is other.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 7 gives the tower sentence, on the same six-language pattern as the
                        // cases above.
                        case 7:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はタワー型です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Tower.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Torre.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是塔式机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Tower.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Tower.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 8 gives the portable sentence. The es text matches that of code 9,
                        // so Spanish output cannot tell these two codes apart.
                        case 8:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はポータブルパソコンです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Portable.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Portatil.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是携式机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Portable.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Portable.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 9 gives the laptop sentence. Its en, cn and uk texts differ from
                        // code 8, while its es text does not.
                        case 9:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はラップトップです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Laptop.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Portatil.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是膝上型机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Laptop.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Portable.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 10 gives the notebook sentence. Its es text is the same as code 11,
                        // so those two codes also read alike in Spanish.
                        case 10:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はノートブックです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Notebook.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es De mano.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是笔记本机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Notebook.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Notebook.";
                                }
                                詳細情報更新();

                                break;
                            }

                        // Code 11 gives the handheld sentence.
                        case 11:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はハンドヘルドです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Handheld.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es De mano.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是手持机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Handheld.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Handheld.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 12 gives the docking-station sentence. Its es text is the shared
                        // portable wording used by several codes.
                        case 12:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はドッキングステーションです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Docking Station.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Portatil.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是对接站.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Docking Station.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Docking Station.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 13 gives the all-in-one sentence, with a distinct text in all six
                        // languages.
                        case 13:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はオールインワン型です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is All-in-One.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Todo en uno.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是一体式机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є All-in-One.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is All-in-One.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 14 gives the sub-notebook sentence. Its es text again reuses the
                        // portable wording.
                        case 14:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はサブノートブックです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Sub-Notebook.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Portatil.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是辅助笔记本机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Sub-Notebook.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Sub-Notebook.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 15 gives the space-saving sentence. The Japanese text says a small
                        // type.
                        case 15:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は小型です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Space Saving.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Portatil.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是不占空间机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Space Saving.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Space Saving.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 16 gives the lunch-box sentence. Codes 8, 9, 12, 14, 15 and 16 all
                        // share the same es text.
                        case 16:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はランチボックス型です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Lunch Box.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Portatil.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是饭盒儿型机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Lunch Box.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Lunch Box.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 17 gives the main system chassis sentence. This and the following
                        // cases, up to 23, describe chassis enclosures rather than computer form
                        // factors.
                        case 17:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はメインシステムシャーシです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Main System Chassis.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Chasis principal.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是主系统机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Main System Chassis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Main System Chassis.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 18 gives the expansion chassis sentence.
                        case 18:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は拡張シャーシです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Expansion Chassis.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Chasis de expansión.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是扩展机箱.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Expansion Chassis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Expansion Chassis.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 19 gives the sub-chassis sentence.
                        case 19:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はサブシャーシです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Sub-Chassis.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Subchasis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是辅助机箱.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Sub-Chassis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Sub-Chassis.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 20 gives the bus expansion chassis sentence.
                        case 20:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はバス拡張シャーシです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Bus Expansion Chassis.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Chasis del bus de expansión.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是总线扩展机箱.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Bus Expansion Chassis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Bus Expansion Chassis.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 21 gives the peripheral chassis sentence.
                        case 21:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は周辺機器シャーシです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Peripheral Chassis.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Casis de periféricos.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是外围设备机箱.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Peripheral Chassis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Peripheral Chassis.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 22 gives the storage chassis sentence.
                        case 22:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は記憶装置シャーシです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Storage Chassis.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Chasis de almacenamiento.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是存储设备机箱.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Storage Chassis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Storage Chassis.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 23 gives the rack-mount chassis sentence.
                        case 23:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類はラックマウント方式シャーシです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Rack Mount Chassis.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Chasis de rack.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是机架式机箱.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Rack Mount Chassis.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Rack Mount Chassis.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 24 gives the sealed-case PC sentence, the highest code with its own
                        // branch.
                        case 24:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は密閉ケースＰＣです。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Sealed-Case PC.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es PC sellado.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑是密封盒机.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є Sealed-Case PC.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Sealed-Case PC.";
                                }

                                詳細情報更新();

                                break;
                            }

                        // Code 0, negative codes and codes above 24 all land here and produce the
                        // unknown sentence. Example: a code of 30 with 言語 "ja" gives the same
                        // Japanese text as code 2.
                        default:
                            {
                                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                                {
                                    Module1.情報 = "パソコンの種類は「不明」です。";
                                }

                                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Unknown.";
                                }

                                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                                {
                                    Module1.情報 = "Su chasis es Desconocido.";
                                }
                                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                                {
                                    Module1.情報 = "你的电脑不明.";
                                }
                                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                                {
                                    Module1.情報 = "Ваш комп'ютер є невідомо.";
                                }
                                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                                {
                                    Module1.情報 = "Your Computer chassis is Unknown.";
                                }

                                詳細情報更新();

                                break;
                            }
                    }
                }
            }

            Module1.getVersion();
            // Each language branch calls getVersion again inside its own expression and adds
            // Environment.OSVersion details. Example: if getVersion returned N on an NT platform
            // with version 10.0 build 19045, the en text would be "OS:N, Win32NT, Version:10,
            // Build:19045".
            if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
            {
                // Only the major version number and the build number are shown; the minor and
                // revision parts of OSVersion.Version are left out. Platform is the PlatformID
                // enum name produced by ToString.
                Module1.情報 = "OSは " + Module1.getVersion() + " です（" + Environment.OSVersion.Platform.ToString() + "、バージョン" + Conversions.ToString(Environment.OSVersion.Version.Major) + "、ビルド" + Conversions.ToString(Environment.OSVersion.Version.Build) + "）。";
            }

            // The English, Spanish and Croatian branches use the same comma-separated layout, with
            // fixed field labels after each colon; the Spanish one uses its own labels.
            if (StringType.StrCmp(Module1.言語, "en", false) == 0)
            {
                Module1.情報 = "OS:" + Module1.getVersion() + ", " + Environment.OSVersion.Platform.ToString() + ", Version:" + Conversions.ToString(Environment.OSVersion.Version.Major) + ", Build:" + Conversions.ToString(Environment.OSVersion.Version.Build);
            }

            if (StringType.StrCmp(Module1.言語, "es", false) == 0)
            {
                Module1.情報 = "SO:" + Module1.getVersion() + ", " + Environment.OSVersion.Platform.ToString() + ", Version:" + Conversions.ToString(Environment.OSVersion.Version.Major) + ", Entrega:" + Conversions.ToString(Environment.OSVersion.Version.Build);
            }

            // The Chinese branch keeps the comma-separated layout but translates the three field
            // labels.
            if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
            {
                Module1.情報 = "操作系统:" + Module1.getVersion() + ", " + Environment.OSVersion.Platform.ToString() + ", 版本:" + Conversions.ToString(Environment.OSVersion.Version.Major) + ", 组建:" + Conversions.ToString(Environment.OSVersion.Version.Build);
            }

            // In the Ukrainian branch the version label has no colon before the major number, so
            // the number follows the label directly.
            if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
            {
                Module1.情報 = "Операційна система:" + Module1.getVersion() + ", " + Environment.OSVersion.Platform.ToString() + ", Версія" + Conversions.ToString(Environment.OSVersion.Version.Major) + ", Білд:" + Conversions.ToString(Environment.OSVersion.Version.Build);
            }
            if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
            {
                Module1.情報 = "OS:" + Module1.getVersion() + ", " + Environment.OSVersion.Platform.ToString() + ", Version:" + Conversions.ToString(Environment.OSVersion.Version.Major) + ", Build:" + Conversions.ToString(Environment.OSVersion.Version.Build);
            }
            // One call sends the OS line to the detail output. For a language matching none of the
            // six codes, 情報 still holds the last chassis text and that text is sent again.
            詳細情報更新();
            // 実行時間計測 is called here, after the hardware and OS lines and before the form reference
            // is published.
            実行時間計測();
            // The form stores a reference to itself in the shared Module1.frm1. Routines called
            // earlier in this method ran before this assignment, so any that read frm1 saw its
            // earlier value.
            Module1.frm1 = this;

            // The language-save checkbox is only ever set to true here. When the flag is false,
            // the checkbox keeps its existing state rather than being cleared.
            if (Module1.使用言語を保存する == true)
            {
                使用言語.Checked = true;
            }
            // The settings are read again after the form reference is set, and before the saved
            // programmer, device and file values are copied into the controls below.
            設定ファイル読み込み();
            // The saved programmer name is restored only when saving is enabled and the name is
            // not empty, so an empty saved name leaves both controls unchanged. The same name goes
            // to the hardware selector and to the control named Ｔ.
            if (Module1.使用プログラマを保存する == true)
            {
                使用プログラマ名.Checked = true;
                if (StringType.StrCmp(Module1.プログラマ, "", false) != 0)
                {
                    ハードウェアの選択.Text = Module1.プログラマ;
                    Ｔ.Text = Module1.プログラマ;
                }
            }
            // Row 1 of デバイス履歴 holds the most recent device: column 0 goes to the type selector and
            // column 1 to the device selector. Each is copied only when it is not empty.
            if (Module1.使用デバイス名を保存する == true)
            {
                使用デバイス名.Checked = true;
                if (StringType.StrCmp(Module1.デバイス履歴[1, 0], "", false) != 0)
                {
                    種類を選択.Text = Module1.デバイス履歴[1, 0];
                }

                if (StringType.StrCmp(Module1.デバイス履歴[1, 1], "", false) != 0)
                {
                    デバイスを選択.Text = Module1.デバイス履歴[1, 1];
                }
                // Another settings read runs between restoring the selectors and filling the five
                // history labels, so the labels use the values present after this read.
                設定ファイル読み込み();
                // Each label is its 1-based position, a space, and column 1 of that history row.
                // Example: if row 2 column 1 held X, the second label reads "2 X". A null entry
                // concatenates as empty, giving just "2 ". Rows 1 to 5 must exist or the index
                // throws.
                デバイス履歴１.Text = "1 " + Module1.デバイス履歴[1, 1];
                デバイス履歴２.Text = "2 " + Module1.デバイス履歴[2, 1];
                デバイス履歴３.Text = "3 " + Module1.デバイス履歴[3, 1];
                デバイス履歴４.Text = "4 " + Module1.デバイス履歴[4, 1];
                デバイス履歴５.Text = "5 " + Module1.デバイス履歴[5, 1];
            }
            // The settings are read once more, whatever the device-save flag, before the file
            // history is restored.
            設定ファイル読み込み();
            // For the file history, rows 1 to 5 of 履歴 fill the labels from column 2, and row 0
            // holds the current entry. The array therefore needs at least six rows and four
            // columns.
            if (Module1.使用ファイル名を保存する == true)
            {
                使用ファイル名.Checked = true;
                // The restore runs only when MyFile is already non-empty. In that case MyFile is
                // replaced by column 2 of row 0 and the hex file name by column 3, and ファイル履歴による更新
                // then runs with both values set.
                if (StringType.StrCmp(Module1.MyFile, "", false) != 0)
                {
                    Module1.MyFile = Module1.履歴[0, 2];
                    Module1.ヘキサファイル名 = Module1.履歴[0, 3];
                    ファイル履歴による更新();
                }
                // The file labels follow the same "position, space, entry" format as the device
                // labels, taking column 2 of rows 1 to 5. They are filled whenever file saving is
                // enabled, even if MyFile was empty.
                履歴１.Text = "1 " + Module1.履歴[1, 2];
                履歴２.Text = "2 " + Module1.履歴[2, 2];
                履歴３.Text = "3 " + Module1.履歴[3, 2];
                履歴４.Text = "4 " + Module1.履歴[4, 2];
                履歴５.Text = "5 " + Module1.履歴[5, 2];
            }
        }
    }
}
