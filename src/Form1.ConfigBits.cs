/*
 * Manages the configuration-bit controls of the device selection screen and the two status outputs
 * used across the form. コンフィグ配置 reveals one of 25 label and combo-box pairs chosen by
 * Module1.グループ番号 and appends Module1.コンフィグビット名 to it. コンフィグ並び替え walks the rows of Module1.コンフィグワード
 * and, in each group's combo box, selects the entry whose mask and value match the current CONFIG1
 * or CONFIG2 word. Selection handlers copy the chosen item back into コンフィグビット名 and call
 * コンフィグビット再計算, so that one field is the input of placement and the output of selection. 情報ボックス更新
 * colours and prefixes the one-line status box, and 詳細情報更新 appends a timestamped line to the
 * detail log.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;
namespace PICProg4U
{
    public partial class Form1 : Form
    {
        // ========================================
        // デバイス選択画面
        // ========================================

        // -------- コンフィグ配置 --------

        // コンフィグ励起
        private void コンフィグ配置()
        {

            // グループ1
            if (DoubleType.FromString(Module1.グループ番号) == 1d)
            {
                // Each block below tests one group number from 1 to 25, parsing グループ番号 as a number
                // on every test rather than comparing text. A fractional value such as 2.5 matches
                // no block and is still inside the range checked at the end, so it is silently
                // ignored.
                Label1.Visible = true;
                Label1.Text = Module1.グループ名;
                ComboBox1.Visible = true;
                // AddRange receives a one-element array holding the current name, so each call
                // adds exactly one entry in call order. The label text is overwritten on each
                // call, so the last group name given for a group stays visible.
                ComboBox1.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ2
            if (DoubleType.FromString(Module1.グループ番号) == 2d)
            {
                // The group blocks are independent ifs rather than else-ifs, so all 25 comparisons
                // run on every call, even after one has matched.
                Label2.Visible = true;
                Label2.Text = Module1.グループ名;
                ComboBox2.Visible = true;
                ComboBox2.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ3
            if (DoubleType.FromString(Module1.グループ番号) == 3d)
            {
                Label3.Visible = true;
                Label3.Text = Module1.グループ名;
                ComboBox3.Visible = true;
                ComboBox3.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ4
            if (DoubleType.FromString(Module1.グループ番号) == 4d)
            {
                Label4.Visible = true;
                Label4.Text = Module1.グループ名;
                ComboBox4.Visible = true;
                ComboBox4.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ5
            if (DoubleType.FromString(Module1.グループ番号) == 5d)
            {
                Label5.Visible = true;
                Label5.Text = Module1.グループ名;
                ComboBox5.Visible = true;
                ComboBox5.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ6
            if (DoubleType.FromString(Module1.グループ番号) == 6d)
            {
                Label6.Visible = true;
                Label6.Text = Module1.グループ名;
                ComboBox6.Visible = true;
                ComboBox6.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ7
            if (DoubleType.FromString(Module1.グループ番号) == 7d)
            {
                Label7.Visible = true;
                Label7.Text = Module1.グループ名;
                ComboBox7.Visible = true;
                ComboBox7.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ8
            if (DoubleType.FromString(Module1.グループ番号) == 8d)
            {
                Label8.Visible = true;
                Label8.Text = Module1.グループ名;
                ComboBox8.Visible = true;
                ComboBox8.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ9
            if (DoubleType.FromString(Module1.グループ番号) == 9d)
            {
                Label9.Visible = true;
                Label9.Text = Module1.グループ名;
                ComboBox9.Visible = true;
                ComboBox9.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ10
            if (DoubleType.FromString(Module1.グループ番号) == 10d)
            {
                Label10.Visible = true;
                Label10.Text = Module1.グループ名;
                ComboBox10.Visible = true;
                ComboBox10.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ11
            if (DoubleType.FromString(Module1.グループ番号) == 11d)
            {
                Label11.Visible = true;
                Label11.Text = Module1.グループ名;
                ComboBox11.Visible = true;
                ComboBox11.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ12
            if (DoubleType.FromString(Module1.グループ番号) == 12d)
            {
                Label12.Visible = true;
                Label12.Text = Module1.グループ名;
                ComboBox12.Visible = true;
                ComboBox12.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ13
            if (DoubleType.FromString(Module1.グループ番号) == 13d)
            {
                Label13.Visible = true;
                Label13.Text = Module1.グループ名;
                ComboBox13.Visible = true;
                ComboBox13.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ14
            if (DoubleType.FromString(Module1.グループ番号) == 14d)
            {
                Label14.Visible = true;
                Label14.Text = Module1.グループ名;
                ComboBox14.Visible = true;
                ComboBox14.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ15
            if (DoubleType.FromString(Module1.グループ番号) == 15d)
            {
                Label15.Visible = true;
                Label15.Text = Module1.グループ名;
                ComboBox15.Visible = true;
                ComboBox15.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ16
            if (DoubleType.FromString(Module1.グループ番号) == 16d)
            {
                Label16.Visible = true;
                Label16.Text = Module1.グループ名;
                ComboBox16.Visible = true;
                ComboBox16.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ17
            if (DoubleType.FromString(Module1.グループ番号) == 17d)
            {
                Label17.Visible = true;
                Label17.Text = Module1.グループ名;
                ComboBox17.Visible = true;
                ComboBox17.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ18
            if (DoubleType.FromString(Module1.グループ番号) == 18d)
            {
                Label18.Visible = true;
                Label18.Text = Module1.グループ名;
                ComboBox18.Visible = true;
                ComboBox18.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ19
            if (DoubleType.FromString(Module1.グループ番号) == 19d)
            {
                Label19.Visible = true;
                Label19.Text = Module1.グループ名;
                ComboBox19.Visible = true;
                ComboBox19.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ20
            if (DoubleType.FromString(Module1.グループ番号) == 20d)
            {
                Label20.Visible = true;
                Label20.Text = Module1.グループ名;
                ComboBox20.Visible = true;
                ComboBox20.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ21
            if (DoubleType.FromString(Module1.グループ番号) == 21d)
            {
                Label21.Visible = true;
                Label21.Text = Module1.グループ名;
                ComboBox21.Visible = true;
                ComboBox21.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ22
            if (DoubleType.FromString(Module1.グループ番号) == 22d)
            {
                Label22.Visible = true;
                Label22.Text = Module1.グループ名;
                ComboBox22.Visible = true;
                ComboBox22.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ23
            if (DoubleType.FromString(Module1.グループ番号) == 23d)
            {
                Label23.Visible = true;
                Label23.Text = Module1.グループ名;
                ComboBox23.Visible = true;
                ComboBox23.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ24
            if (DoubleType.FromString(Module1.グループ番号) == 24d)
            {
                Label24.Visible = true;
                Label24.Text = Module1.グループ名;
                ComboBox24.Visible = true;
                ComboBox24.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // グループ25
            if (DoubleType.FromString(Module1.グループ番号) == 25d)
            {
                Label25.Visible = true;
                Label25.Text = Module1.グループ名;
                ComboBox25.Visible = true;
                ComboBox25.Items.AddRange(new object[]
                {
                    Module1.コンフィグビット名
                });
            }

            // 異常事態
            if ((DoubleType.FromString(Module1.グループ番号) <= 0d) | (DoubleType.FromString(Module1.グループ番号) > 25d))
            {
                // Numbers at or below 0 or above 25 have no control pair. Message 132 is shown in
                // the warning colour, logged, and raised in a critical dialog, and no control is
                // changed.
                Module1.情報取得(132, ref Module1.情報);
                Module1.情報ボックス背景色 = "警告";
                this.情報ボックス更新();
                this.詳細情報更新();
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical, null);
            }

        }

        // コンフィグ並び替え
        private void コンフィグ並び替え()
        {

            // コンフィグバッファブリッジ(データ化け防止)
            if (Module1.コンフィグバッファ != 0)
            {
                // A buffer value of 0 counts as empty: the working word keeps its current value,
                // and only a non-zero buffer replaces it. CONFIG1 and CONFIG2 are handled
                // independently.
                Module1.コンフィグ = Module1.コンフィグバッファ;
            }
            if (Module1.コンフィグバッファ２ != 0)
            {
                Module1.コンフィグ２ = Module1.コンフィグバッファ２;
            }

            // 初期設定
            int i = 0;

            // グループ数分ループ
            int num = Module1.コンフィグ行 - 1;
            // Visits rows 0 through コンフィグ行-1. With コンフィグ行 at 0 the bound is -1 and the body never
            // runs. Column 0 of each row gives its group number.
            for (i = 0; i <= num; i = checked(i + 1))
            {

                // グループ番号とコンフィグ値
                Module1.グループ番号 = Module1.コンフィグワード[i, 0];
                // A row matches when column 2 names the word it belongs to and that word, masked
                // by column 6, equals column 7. Example: for a CONFIG1 row with mask 3 and value
                // 2, a コンフィグ of 14 gives 14 & 3 = 2, so it matches; 13 gives 1, so it does not.
                // Conversion.Val reads the columns as numbers, including &H hex text. In C#, ==
                // binds tighter than &, so each comparison is made first and the booleans are then
                // combined.
                if (((StringType.StrCmp(Module1.コンフィグワード[i, 2], "CONFIG1", false) == 0) & ((long)Math.Round(Conversion.Val(Module1.コンフィグワード[i, 6])) & Module1.コンフィグ) == Conversion.Val(Module1.コンフィグワード[i, 7])) | ((StringType.StrCmp(Module1.コンフィグワード[i, 2], "CONFIG2", false) == 0) & ((long)Math.Round(Conversion.Val(Module1.コンフィグワード[i, 6])) & Module1.コンフィグ２) == Conversion.Val(Module1.コンフィグワード[i, 7])))
                {

                    // グループ{1,1} コンフィグ系 
                    Module1.順序 = Convert.ToInt32(Math.Round(Conversion.Val(Module1.コンフィグワード[i, 8])));
                    // Column 8 is the item index: 順序 1 puts the text of the group's second combo
                    // entry into the box. The index must be below that combo box's item count, or
                    // the Items lookup throws. When several rows of one group match, the last row
                    // processed wins.
                    if (DoubleType.FromString(Module1.グループ番号) == 1d)
                    {
                        ComboBox1.Text = Conversions.ToString(ComboBox1.Items[Module1.順序]); 
                    }

                    // グループ{1,2} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 2d)
                    {
                        // Same lookup as group 1, using ComboBox2; the pattern repeats unchanged
                        // through group 25.
                        ComboBox2.Text = Conversions.ToString(ComboBox2.Items[Module1.順序]);
                    }

                    // グループ{1,3} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 3d)
                    {
                        ComboBox3.Text = Conversions.ToString(ComboBox3.Items[Module1.順序]);
                    }

                    // グループ{1,4} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 4d)
                    {
                        ComboBox4.Text = Conversions.ToString(ComboBox4.Items[Module1.順序]);
                    }

                    // グループ{1,5} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 5d)
                    {
                        ComboBox5.Text = Conversions.ToString(ComboBox5.Items[Module1.順序]);
                    }

                    // グループ{1,6} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 6d)
                    {
                        ComboBox6.Text = Conversions.ToString(ComboBox6.Items[Module1.順序]);
                    }

                    // グループ{1,7} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 7d)
                    {
                        ComboBox7.Text = Conversions.ToString(ComboBox7.Items[Module1.順序]);
                    }

                    // グループ{1,8} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 8d)
                    {
                        ComboBox8.Text = Conversions.ToString(ComboBox8.Items[Module1.順序]);
                    }

                    // グループ{1,9} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 9d)
                    {
                        ComboBox9.Text = Conversions.ToString(ComboBox9.Items[Module1.順序]);
                    }

                    // グループ{1,10} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 10d)
                    {
                        ComboBox10.Text = Conversions.ToString(ComboBox10.Items[Module1.順序]);
                    }

                    // グループ{1,11} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 11d)
                    {
                        ComboBox11.Text = Conversions.ToString(ComboBox11.Items[Module1.順序]);
                    }

                    // グループ{1,12} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 12d)
                    {
                        ComboBox12.Text = Conversions.ToString(ComboBox12.Items[Module1.順序]);
                    }

                    // グループ{1,13} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 13d)
                    {
                        ComboBox13.Text = Conversions.ToString(ComboBox13.Items[Module1.順序]);
                    }

                    // グループ{1,14} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 14d)
                    {
                        ComboBox14.Text = Conversions.ToString(ComboBox14.Items[Module1.順序]);
                    }

                    // グループ{1,15} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 15d)
                    {
                        ComboBox15.Text = Conversions.ToString(ComboBox15.Items[Module1.順序]);
                    }

                    // グループ{1,16} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 16d)
                    {
                        ComboBox16.Text = Conversions.ToString(ComboBox16.Items[Module1.順序]);
                    }

                    // グループ{1,17} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 17d)
                    {
                        ComboBox17.Text = Conversions.ToString(ComboBox17.Items[Module1.順序]);
                    }

                    // グループ{1,18} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 18d)
                    {
                        ComboBox18.Text = Conversions.ToString(ComboBox18.Items[Module1.順序]);
                    }

                    // グループ{1,19} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 19d)
                    {
                        ComboBox19.Text = Conversions.ToString(ComboBox19.Items[Module1.順序]);
                    }

                    // グループ{1,20} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 20d)
                    {
                        ComboBox20.Text = Conversions.ToString(ComboBox20.Items[Module1.順序]);
                    }

                    // グループ{1,21} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 21d)
                    {
                        ComboBox21.Text = Conversions.ToString(ComboBox21.Items[Module1.順序]);
                    }

                    // グループ{1,22} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 22d)
                    {
                        ComboBox22.Text = Conversions.ToString(ComboBox22.Items[Module1.順序]);
                    }

                    // グループ{1,23} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 23d)
                    {
                        ComboBox23.Text = Conversions.ToString(ComboBox23.Items[Module1.順序]);
                    }

                    // グループ{1,24} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 24d)
                    {
                        ComboBox24.Text = Conversions.ToString(ComboBox24.Items[Module1.順序]);
                    }

                    // グループ{1,25} コンフィグ系 
                    if (DoubleType.FromString(Module1.グループ番号) == 25d)
                    {
                        // Group 25 is the last pair. A group number outside 1 to 25 matches none
                        // of these blocks, so the row is skipped without a message, unlike in
                        // コンフィグ配置.
                        ComboBox25.Text = Conversions.ToString(ComboBox25.Items[Module1.順序]);
                    }

                }
            }
        }

        // ========================================
        // 操作部分
        // ========================================

        // -------- 詳細情報更新 --------
        public void 詳細情報更新()
        {

            // [エラー回避モードON]
            try
            {

                // 詳細情報を入力
                if (Strings.Len(詳細情報.Text + "[" + DateAndTime.TimeString + "] " + Module1.情報 + "\r\n") < 2147480)
                {
                    // Appends "[time] message" plus CR LF. The candidate length is computed first,
                    // and only a result below 2147480 characters takes this plain path. Example: a
                    // 100-character log plus "[12:00:00] Done" and CR LF gives 100 + 11 + 4 + 2 =
                    // 117 characters.
                    詳細情報.Text = Conversions.ToString(Operators.ConcatenateObject(詳細情報.Text + "[" + DateAndTime.TimeString + "] " + Module1.情報, "\r\n"));
                }
                else
                {

                    // 詳細情報を入力
                    詳細情報.Text = Conversions.ToString(Operators.ConcatenateObject(詳細情報.Text + "[" + DateAndTime.TimeString + "] " + Module1.情報, "\r\n"));

                    // 異常事態
                    Module1.情報ボックス背景色 = "注意";
                    // Overflow path. The line is still appended, then message 133 replaces 情報 and
                    // the detail box is emptied. The method then calls itself so that 133 becomes
                    // the first line of the fresh log; that nested call takes the short path
                    // because the box is now empty.
                    Module1.情報取得(133, ref Module1.情報);
                    this.情報ボックス更新();
                    詳細情報.Text = "";
                    this.詳細情報更新();
                    // 詳細情報出力 runs after the clear and after the 133 line has been re-logged, and
                    // the dialog comes last.
                    this.詳細情報出力();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Information, null);
                }
            }

            // [エラー回避モードOFF]
            catch (Exception e)
            {
                // Any exception during the update is recorded in the Visual Basic Err object and
                // reported in the status box as message 134. Message 135 is then loaded and shown
                // only in the dialog, so the status box keeps 134. The detail log is emptied
                // before ClearProjectError resets the Err state.
                ProjectData.SetProjectError(e);

                // 警告文
                Module1.情報取得(134, ref Module1.情報);
                Module1.情報ボックス背景色 = "警告";
                this.情報ボックス更新();
                Module1.情報取得(135, ref Module1.情報);
                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
                詳細情報.Text = "";
                ProjectData.ClearProjectError();

            }

        }

        // -------- 情報ボックス更新 --------
        public void 情報ボックス更新()
        {

            // ■情報
            if (StringType.StrCmp(Module1.情報ボックス背景色, "情報", false) == 0)
            {
                // Three severity keys are recognised: 情報 gives PaleGreen, 注意 Yellow and 警告 Red.
                // The prefix is picked by 言語 from ja, en, es, cn, uk and hr, and StrCmp with false
                // compares in binary mode, so case must match. An unknown language changes only
                // the colour and leaves the previous text; an unknown severity changes nothing.
                this.情報ボックス.BackColor = System.Drawing.Color.PaleGreen;
                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                {
                    this.情報ボックス.Text = "情報: " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                {
                    this.情報ボックス.Text = "Info: " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                {
                    this.情報ボックス.Text = "Info: " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                {
                    this.情報ボックス.Text = "信息: " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                {
                    this.情報ボックス.Text = "Інфо: " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                {
                    this.情報ボックス.Text = "Info: " + Module1.情報;
                }
            }

            // ■注意
            if (StringType.StrCmp(Module1.情報ボックス背景色, "注意", false) == 0)
            {
                this.情報ボックス.BackColor = System.Drawing.Color.Yellow;
                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                {
                    this.情報ボックス.Text = "注意！ " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                {
                    this.情報ボックス.Text = "Notice!  " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                {
                    this.情報ボックス.Text = "¡Nota!  " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                {
                    this.情報ボックス.Text = "注意! " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                {
                    // The uk prefix uses a no-break space followed by an ordinary space after the
                    // exclamation mark.
                    this.情報ボックス.Text = "Повідомлення!\u00A0 " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                {
                    this.情報ボックス.Text = "Notice!  " + Module1.情報;
                }
            }

            // ■警告
            if (StringType.StrCmp(Module1.情報ボックス背景色, "警告", false) == 0)
            {
                // This red level is the one the write and configuration paths use for a failed
                // verify, an out-of-range group number and an exception in the log update.
                this.情報ボックス.BackColor = System.Drawing.Color.Red;
                if (StringType.StrCmp(Module1.言語, "ja", false) == 0)
                {
                    this.情報ボックス.Text = "警告！ " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "en", false) == 0)
                {
                    this.情報ボックス.Text = "Caution！  " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "es", false) == 0)
                {
                    this.情報ボックス.Text = "Cuidado?  " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "cn", false) == 0)
                {
                    this.情報ボックス.Text = "警告! " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "uk", false) == 0)
                {
                    this.情報ボックス.Text = "Увага!\u00A0 " + Module1.情報;
                }
                if (StringType.StrCmp(Module1.言語, "hr", false) == 0)
                {
                    this.情報ボックス.Text = "Caution！  " + Module1.情報;
                }
            }


        }

        // ========================================
        // デバイス選択画面
        // ========================================
        // -------- コンフィグ --------

        // 値変更
        private void ComboBox1_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Copies the chosen entry's text into the shared コンフィグビット名 before calling コンフィグビット再計算,
            // so the value is already in place when that call runs. Swapping these two lines would
            // leave the previous name in the field during the call.
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox1.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox2_SelectedIndexChanged(object sender, EventArgs e)
        {
            // ComboBox2 through ComboBox10 repeat the same two steps with their own SelectedItem.
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox2.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox3_SelectedIndexChanged(object sender, EventArgs e)
        {
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox3.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox4_SelectedIndexChanged(object sender, EventArgs e)
        {
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox4.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox5_SelectedIndexChanged(object sender, EventArgs e)
        {
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox5.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox6_SelectedIndexChanged(object sender, EventArgs e)
        {
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox6.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox7_SelectedIndexChanged(object sender, EventArgs e)
        {
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox7.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox8_SelectedIndexChanged(object sender, EventArgs e)
        {
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox8.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox9_SelectedIndexChanged(object sender, EventArgs e)
        {
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox9.SelectedItem);
            this.コンフィグビット再計算();
        }
        private void ComboBox10_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Every handler writes the same field, so only the most recent selection from any
            // group is held there.
            Module1.コンフィグビット名 = StringType.FromObject(ComboBox10.SelectedItem);
            this.コンフィグビット再計算();
        }


    }
}
