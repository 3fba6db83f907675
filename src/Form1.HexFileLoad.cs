/*
 * Reads the Intel HEX file named in Module1.MyFile into shared Module1 buffers, and fills the
 * device combo box from devices.ini. 読み込み処理 picks a parsing loop by Module1.コアタイプ (12, 14, 16 or
 * 24). Each loop decodes ':' records and routes every data byte, by its byte address, into code,
 * ID, EEPROM or configuration storage. It stops at an end record or end of file, after which the
 * 12 and 14 branches derive OSCCAL and configuration words or insert defaults with a warning. The
 * family combo handler lists the rows of devices.ini for the chosen family under a heading. The
 * device combo handler stores the pick and passes it to デバイス選択処理 unless it is that heading or
 * empty. Status text goes through Module1.情報取得 into Module1.情報 and is shown by 詳細情報更新 and
 * 情報ボックス更新.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Forms;
using System.IO;
using Microsoft.VisualBasic;

namespace PICProg4U
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Loads the HEX file into Module1 storage for the current core type. Module1.MyFile, コアタイプ
        /// and the address and size fields must be set first, and the buffers must be large enough
        /// for every index written. A core type other than 12, 14, 16 or 24 opens and closes the
        /// file without reading it. Buffers are not cleared here, so bytes the file does not cover
        /// keep their earlier contents.
        /// </summary>
        private void 読み込み処理()
        {
            // Set to 1 by a type 01 (end of file) record; each while condition tests it, so
            // reading stops there even if more lines follow.
            int q = 0;

            string p;	//①１行データ

            int m;		//②ループカウンタ：テンポラリ

            int y;		//③ワードカウント：テンポラリ

            int u;		//④格納位置アドレス：テンポラリ

            int n;		//⑤レコード種：テンポラリ

            // Becomes true only when a byte at the low configuration address is seen. It lets the
            // later checks tell an all-zero configuration supplied by the file (kept as is) from
            // one absent from the file (replaced by a default).
            bool o = false;		//⑥コンフィグバッファの初期化確認フラグ

            //*****コンフィグレーション関係の初期値を設定*****

            Module1.ConfigH = 0;	//　コンフィグレーションデータの上位

            // Both halves start at 0, so a file without configuration bytes leaves the combined
            // value 0, which the checks after the 12 and 14 loops treat as missing.
            Module1.ConfigL = 0;	//  コンフィグレーションデータの下位

            // The box is shown again after the finally block, so it reappears whether loading
            // succeeded or failed.
            コードメモリボックス.Visible = false;	//サマリー部分の表示を停止

            //*****サマリー的な情報表示*****

            Module1.情報取得(103, ref Module1.情報);
            // 情報取得 writes the text for the given number into Module1.情報 through ref; here that
            // text becomes the window title before the next call overwrites 情報.
            Text = Module1.情報;

            Module1.情報取得(104, ref Module1.情報);
            Module1.情報ボックス背景色 = "情報";
            情報ボックス更新();

            詳細情報更新();

            //*****読んだデータを格納する*****
            try
            {
                //*****ファイルの読み込み開始*****
                FileSystem.FileOpen(1, Module1.MyFile, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1);

                //　PIC16FシリーズのHEXファイルの解釈
                if (Module1.コアタイプ == 12)
                {
                    // File number 1 is opened just above and closed in finally. The
                    // non-short-circuit | checks both the EOF test and the end flag on every pass,
                    // ending at end of file or after a type 01 record.
                    while (!(FileSystem.EOF(1) | q == 1))
                    {
                        // Lines that do not start with ':' are skipped without error.
                        p = FileSystem.LineInput(1);
                        if (string.Compare(Strings.Mid(p, 1, 1), ":", 0) == 0)	//　レコードの頭が”：”のとき
                        {

                            // Mid is 1-based: in an Intel HEX record, characters 2-3 hold the byte
                            // count, 4-7 the 16-bit load address and 8-9 the record type, with
                            // data pairs from character 10. For example ':02001000AB12' gives y =
                            // 2, u = 0x10 = 16, n = 0. Val with the &H prefix parses hex and
                            // returns a double, hence the rounding.
                            y = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 2, 2)));
                            n = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 8, 2)));
                            u = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 4, 4)));
                            // Only record types 00, 01 and 04 are handled; any other type is
                            // ignored.
                            switch (n)
                            {
                                case 0:
                                    {
                                        //　レコード種が00のとき（通常処理）
                                        for (m = 0; m <= y - 1; m++)
                                        {
                                            int b;	//⑦格納アドレス：テンポラリ

                                            int t;	//⑧格納データ：テンポラリ

                                            // b is a byte address, so every word address from
                                            // Module1 is doubled before comparison. A word
                                            // occupies byte 2*word for its low byte and 2*word+1
                                            // for its high byte.
                                            b = u + m;

                                            // Data byte m sits at characters 10+2m and 11+2m; with
                                            // y = 2 the loop reads characters 10-11, then 12-13.
                                            t = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10 + 2 * m, 2)));
                                            //　プログラムメモリ領域
                                            if (b < 2 * Module1.コードメモリサイズ)
                                            {
                                                // Code memory covers byte addresses below twice
                                                // コードメモリサイズ and is stored at the unchanged byte
                                                // address, so コードバッファ needs at least that many
                                                // entries.
                                                Module1.コードバッファ[b] = (byte)(t);

                                            }
                                            //　IDロケーション領域　セキュリティを考慮！！
                                            else if (b >= 2 * Module1.ユーザーＩＤ番地 & b < 2 * (Module1.ユーザーＩＤ番地 + Module1.ユーザーＩＤサイズ))
                                            {
                                                // ID bytes are stored relative to the start of the
                                                // ID range; for example, ユーザーＩＤサイズ 4 gives an 8-byte
                                                // range using offsets 0 to 7.
                                                Module1.ユーザーＩＤ[b - 2 * Module1.ユーザーＩＤ番地] = (byte)(t);
                                            }
                                            //　CONFIGメモリ（下位８ビット）領域
                                            else if (b == 2 * Module1.コンフィグ論理番地)
                                            {
                                                // Only the low configuration byte sets o; a file
                                                // carrying just the high byte still leaves o false.
                                                Module1.ConfigL = (byte)(t);

                                                o = true;
                                            }
                                            //　CONFIGメモリ（上位８ビット）領域
                                            else if (b == 2 * Module1.コンフィグ論理番地 + 1)

                                            {
                                                // A byte that matches none of these regions is
                                                // dropped.
                                                Module1.ConfigH = (byte)(t);//コンフィグレーションファイルの上位8ビット
                                            }
                                        }
                                        break;
                                    }
                                case 1:
                                    //　レコード種が01のとき
                                    q = 1;

                                    break;
                                // Type 04 is the Intel HEX extended linear address record; its
                                // four hex digits at characters 10-13 are parsed into m.
                                case 4:
                                    //　レコード種が04のとき

                                    //　ユーザーアドレス上2桁を取得

                                    m = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10, 4)));

                                    break;

                            }

                        }

                    }

                    //*****コアタイプ１２番(PIC16F,PIC10F,PIC12F)のＯＳＣＣＡＬ値の大きさと位置を取得して変数に格納*****
                    Module1.OsccalL = Module1.コードバッファ[2 * Module1.ＯＳＣＣＡＬ番地];	//　OSCCAL値の下位バイト（LSB）
                    Module1.OsccalH = Module1.コードバッファ[2 * Module1.ＯＳＣＣＡＬ番地 + 1];//　OSCCAL値の上位バイト（MSB）
                    // OSCCAL is read back from the code buffer after all records, so it holds
                    // whatever the file wrote at ＯＳＣＣＡＬ番地, or the buffer's earlier contents if the
                    // file skipped it; the word is high*256+low.
                    Module1.ＯＳＣＣＡＬバッファ = Module1.OsccalH * 256 + Module1.OsccalL;

                    //*****HexファイルからConfigレジスタの値を読み込んで変数に格納*****
                    if (Module1.ConfigH * 256 + Module1.ConfigL != 0)
                    {
                        //　通常はこの条件を満たしている
                        Module1.コンフィグバッファ = Module1.ConfigH * 256 + Module1.ConfigL;
                    }

                    else if (Module1.ConfigH * 256 + Module1.ConfigL == 0 & o == false)
                    {
                        //　まれにコンフィグレーションが取得できないケース（なぜ取得できないか不明、自動化ヘッダの書式ミス？）。マイコンコードの方ではあり得る。
                        Module1.情報取得(105, ref Module1.情報);
                        // Reached only when both configuration bytes are zero and no low
                        // configuration byte was read. A zero value the file did supply (o true)
                        // leaves コンフィグバッファ unchanged, while a nonzero value was copied just above.
                        Module1.情報ボックス背景色 = "注意";
                        詳細情報更新();
                        情報ボックス更新();

                        // The modal box blocks until dismissed; message 106 then replaces the text
                        // in the detail view.
                        Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);

                        //	コンフィグデータを自動挿入し、情報ボックスに表示。
                        Module1.情報取得(106, ref Module1.情報);
                        詳細情報更新();

                        // 4095 has bits 0 to 11 set, so the inserted default has all of those bits
                        // at 1.
                        Module1.コンフィグバッファ = 4095;

                    }

                }

                //*****コアタイプ１４番(PIC16F,PIC10F,PIC12Fの一部)の処理*****
                if (Module1.コアタイプ == 14)
                {

                    // Same record loop as core 12, but code goes to コードバッファ14, and EEPROM bytes,
                    // the second configuration word and the configuration memory copy are also
                    // captured.
                    while (!(FileSystem.EOF(1) | q == 1))
                    {
                        p = FileSystem.LineInput(1);
                        if (string.Compare(Strings.Mid(p, 1, 1), ":", 0) == 0)	//　レコードの頭が”：”のとき
                        {

                            y = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 2, 2)));
                            n = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 8, 2)));
                            u = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 4, 4)));

                            switch (n)
                            {
                                case 0:
                                    //　レコード種が00のとき（通常処理）

                                    for (m = 0; m <= y - 1; m++)
                                    {

                                        int b;	//⑦格納アドレス：テンポラリ

                                        int t;	//⑧格納データ：テンポラリ

                                        b = u + m;

                                        t = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10 + 2 * m, 2)));

                                        //　プログラムメモリ領域
                                        if (b < 2 * Module1.コードメモリサイズ)
                                        {
                                            // Core 14 code is kept in コードバッファ14, separate from the
                                            // コードバッファ used by the other core types.
                                            Module1.コードバッファ14[b] = (byte)(t);

                                            //　EEPROMメモリ領域
                                        }
                                        else if (b >= 16896 & b <= 17406 & b % 2 == 0)
                                        {
                                            // 16896 is 0x4200. Only even addresses from there up
                                            // to 17406 are kept, so each stored EEPROM value is
                                            // the low byte of a word and the odd high byte is
                                            // dropped. Example: b = 16900 goes to データバッファ[2]. A
                                            // device with no data memory, or of memory type OTP,
                                            // discards these bytes.
                                            if ((Module1.データメモリサイズ > 0 & string.Compare(Module1.メモリタイプ, "OTP") != 0))
                                            {
                                                Module1.データバッファ[(b - 16896) / 2] = (byte)(t);
                                            }

                                        }
                                        else if (b >= 2 * Module1.ユーザーＩＤ番地 & b < 2 * (Module1.ユーザーＩＤ番地 + Module1.ユーザーＩＤサイズ))
                                        {
                                            Module1.ユーザーＩＤ[b - 2 * Module1.ユーザーＩＤ番地] = (byte)(t);

                                        }
                                        else if (b == 2 * Module1.コンフィグ論理番地)
                                        {
                                            Module1.ConfigL = (byte)(t);

                                            o = true;	//　はんていよう：Configレジスタの初期値を与えたかどうか判定

                                        }
                                        else if (b == 2 * Module1.コンフィグ論理番地 + 1)
                                        {
                                            Module1.ConfigH = (byte)(t);

                                        }
                                        else if (b == 2 * Module1.コンフィグ２番地)
                                        {
                                            // The second configuration word is split the same way,
                                            // low byte at twice コンフィグ２番地 and high byte one above;
                                            // o does not track it.
                                            Module1.Config2L = (byte)(t);

                                        }
                                        else if (b == 2 * Module1.コンフィグ２番地 + 1)
                                        {
                                            Module1.Config2H = (byte)(t);

                                        }


                                        //*****コンフィグメモリの値を読み込んで変数に格納*****
                                        if (b >= 2 * Module1.テスト番地)
                                        {
                                            // This test is separate from the chain above, so a
                                            // byte can be stored both there and here. Every byte
                                            // at or above twice テスト番地 is copied to コンフィグメモリバッファ at
                                            // its offset from that address; e.g. b = 2*テスト番地 + 3
                                            // goes to index 3. The buffer must therefore cover
                                            // every such address the file contains.
                                            Module1.コンフィグメモリバッファ[b - 2 * Module1.テスト番地] = (byte)(t);

                                        }
                                        else if (b == 2 * Module1.テスト番地 + 1)
                                        {
                                            Module1.コンフィグメモリバッファ[b - 2 * Module1.テスト番地 + 1] = (byte)(t);

                                        }

                                    }

                                    break;

                                case 1:
                                    //　レコード種が01のとき：レコードの最後

                                    q = 1;

                                    break;

                                case 4:
                                    //　レコード種が04のとき


                                    //　ユーザーアドレス上2桁を取得

                                    m = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10, 4)));

                                    break;

                            }


                        }


                    }


                    //*****コアタイプ１４番(PIC16F,PIC10F,PIC12Fの一部)のＯＳＣＣＡＬ値の大きさと位置を取得して変数に格納*****
                    Module1.OsccalL = Module1.コードバッファ14[2 * Module1.ＯＳＣＣＡＬ番地];	//　OSCCAL値の下位バイト（LSB）

                    Module1.OsccalH = Module1.コードバッファ14[2 * Module1.ＯＳＣＣＡＬ番地 + 1];//　OSCCAL値の上位バイト（MSB）

                    // Same OSCCAL derivation as core 12, read from コードバッファ14 instead.
                    Module1.ＯＳＣＣＡＬバッファ = Module1.OsccalH * 256 + Module1.OsccalL;


                    //*****HExファイルからConfigレジスタの値を読み込んで変数に格納*****
                    if (Module1.ConfigH * 256 + Module1.ConfigL != 0)
                    {
                        //　通常はこの条件を満たしている

                        Module1.コンフィグバッファ = Module1.ConfigH * 256 + Module1.ConfigL;

                    }

                    else if (Module1.ConfigH * 256 + Module1.ConfigL == 0 & o == false)
                    {
                        //　まれにコンフィグレーションが取得できないケース（なぜ取得できないか不明、自動化ヘッダの書式ミス？）。マイコンコードの方ではあり得る。
                        Module1.情報取得(105, ref Module1.情報);
                        // As for core 12, this default path runs only when the configuration is
                        // zero and its low byte never appeared in the file.
                        Module1.情報ボックス背景色 = "注意";
                        詳細情報更新();
                        情報ボックス更新();

                        Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);

                        //	コンフィグデータを自動挿入し、情報ボックスに表示。
                        Module1.情報取得(107, ref Module1.情報);
                        詳細情報更新();

                        // 16383 has its low 14 bits set; clearing the bits of コンフィグマスク leaves 1
                        // only in the unmasked bits, e.g. a mask of 0x0080 gives 0x3F7F.
                        Module1.コンフィグバッファ = 16383 & ~Module1.コンフィグマスク;

                    }



                    //*****HExファイルからConfig2レジスタの値を読み込んで変数に格納*****
                    if (Module1.Config2H * 256 + Module1.Config2L != 0)
                    {
                        //　通常はこの条件を満たしている

                        Module1.コンフィグバッファ２ = Module1.Config2H * 256 + Module1.Config2L;

                    }

                    else if (Module1.Config2H * 256 + Module1.Config2L == 0 & Module1.コンフィグ２サイズ != 0)
                    {
                        //　まれにコンフィグレーションが取得できないケース（なぜ取得できないか不明、自動化ヘッダの書式ミス？）。マイコンコードの方ではあり得る。
                        Module1.コンフィグバッファ２ = 16383 & ~Module1.コンフィグ２マスク;

                        // Here the default is assigned before the messages. The test uses
                        // コンフィグ２サイズ instead of a seen flag, so a device with no second
                        // configuration word gets no warning and keeps its earlier コンフィグバッファ２.
                        Module1.情報取得(108, ref Module1.情報);
                        Module1.情報ボックス背景色 = "注意";
                        詳細情報更新();
                        情報ボックス更新();

                        Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation);

                        //	コンフィグデータを自動挿入し、情報ボックスに表示。
                        Module1.情報取得(109, ref Module1.情報);
                        詳細情報更新();

                    }

                }

                //　PIC18FシリーズのHEXファイルの解釈
                if (Module1.コアタイプ == 16)
                {

                    // Core 16 uses fixed byte addresses instead of Module1 fields: code below
                    // 4095, eight ID bytes from 0x4000, and configuration bytes at 0x400E and
                    // 0x400F. After the loop, ConfigH and ConfigL stay as read; this branch
                    // neither copies them into コンフィグバッファ nor reads OSCCAL.
                    while (!(FileSystem.EOF(1) | q == 1))
                    {
                        p = FileSystem.LineInput(1);
                        if (string.Compare(Strings.Mid(p, 1, 1), ":", 0) == 0)//　レコードの頭が”：”のとき
                        {

                            y = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 2, 2)));
                            n = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 8, 2)));
                            u = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 4, 4)));

                            switch (n)
                            {
                                case 0:
                                    //　レコード種が00のとき（通常処理）

                                    for (m = 0; m <= y - 1; m++)
                                    {

                                        int b;	//⑦格納アドレス：テンポラリ

                                        int t;	//⑧格納データ：テンポラリ

                                        b = u + m;

                                        t = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10 + 2 * m, 2)));

                                        //　プログラムメモリ領域
                                        if (b < 4095)
                                        {
                                            Module1.コードバッファ[b] = (byte)(t);

                                        }
                                        //　IDロケーション領域
                                        else if (b >= 0x4000 & b < 0x4000 + 8)
                                        {
                                            // Offsets 0 to 7 from 0x4000 map to ユーザーＩＤ[0] through
                                            // ユーザーＩＤ[7].
                                            Module1.ユーザーＩＤ[b - 0x4000] = (byte)(t);

                                        }
                                        //　CONFIGメモリ領域下位８ビット
                                        else if (b == 0x4000 + 14)
                                        {
                                            Module1.ConfigL = (byte)(t);

                                            o = true;

                                        }
                                        //　CONFIGメモリ領域上位８ビット
                                        else if (b == 0x4000 + 15)
                                        {
                                            Module1.ConfigH = (byte)(t);

                                        }


                                    }

                                    break;

                                case 1:
                                    //　レコード種が01のとき：レコードの最後

                                    q = 1;

                                    break;

                                case 4:
                                    //　レコード種が04のとき


                                    //　ユーザーアドレス上2桁を取得

                                    m = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10, 4)));

                                    break;

                            }
                        }
                    }

                }

                //　PIC24FシリーズのHEXファイルの解釈
                if (Module1.コアタイプ == 24)
                {

                    // Core 24 uses the same fixed addresses and routing as core 16, and likewise
                    // ends without deriving configuration or OSCCAL values.
                    while (!(FileSystem.EOF(1) | q == 1))
                    {
                        p = FileSystem.LineInput(1);
                        if (string.Compare(Strings.Mid(p, 1, 1), ":", 0) == 0)//　レコードの頭が”：”のとき
                        {

                            y = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 2, 2)));
                            n = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 8, 2)));
                            u = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 4, 4)));

                            switch (n)
                            {
                                case 0:
                                    //　レコード種が00のとき（通常処理）

                                    for (m = 0; m <= y - 1; m++)
                                    {

                                        int b;	//⑦格納アドレス：テンポラリ

                                        int t;	//⑧格納データ：テンポラリ

                                        b = u + m;

                                        t = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10 + 2 * m, 2)));

                                        //　プログラムメモリ領域
                                        if (b < 4095)
                                        {
                                            Module1.コードバッファ[b] = (byte)(t);

                                        }
                                        //　IDロケーション領域
                                        else if (b >= 0x4000 & b < 0x4000 + 8)
                                        {
                                            Module1.ユーザーＩＤ[b - 0x4000] = (byte)(t);

                                        }
                                        //　CONFIGメモリ領域下位８ビット
                                        else if (b == 0x4000 + 14)
                                        {
                                            Module1.ConfigL = (byte)(t);

                                            o = true;

                                        }
                                        //　CONFIGメモリ領域上位８ビット
                                        else if (b == 0x4000 + 15)
                                        {
                                            Module1.ConfigH = (byte)(t);

                                        }

                                    }

                                    break;

                                case 1:
                                    //　レコード種が01のとき：レコードの最後

                                    q = 1;

                                    break;

                                case 4:
                                    //　レコード種が04のとき

                                    //　ユーザーアドレス上2桁を取得

                                    m = (int)Math.Round(Conversion.Val("&H" + Strings.Mid(p, 10, 4)));

                                    break;


                            }
                        }
                    }


                }

            }

            catch (Exception ex)
            {
                // Any exception lands here, whether from opening or reading the file, hex parsing,
                // or a buffer index outside its array. Bytes stored before the failure stay in the
                // buffers, and the rest of the branch, including the configuration and OSCCAL
                // steps, is skipped.
                Module1.情報取得(110, ref Module1.情報);
                Module1.情報ボックス背景色 = "警告";
                情報ボックス更新();
                詳細情報更新();

                Interaction.MsgBox(Module1.情報, MsgBoxStyle.Critical);

            }

            finally
            {
                // Closes file number 1 on every path, so a later FileOpen with the same number
                // does not meet a file that is still open.
                FileSystem.FileClose(new[] { 1 });
            }

            コードメモリボックス.Visible = true;	//サマリー部分の表示

        }

        /// <summary>
        /// Refills デバイスを選択 with the devices of the family chosen in 種類を選択, read from devices.ini
        /// under Module1.カレントディレクトリ. Each row is split on commas: field 0 is the device name, field
        /// 1 the family, and field 33 a numeric flag that decides whether the row is listed. The
        /// heading text from message 112 goes first and stays displayed, and a supported family is
        /// recorded in 履歴[0,0] and デバイス履歴[0,0].
        /// </summary>
        private void ComboBoxDeviceType_SelectedIndexChanged(object sender, EventArgs e)
        {
            デバイスを選択.Visible = true;	// コンボボックスを表示
            // The list is cleared before the file check, so a missing devices.ini leaves it empty
            // yet visible.
            デバイスを選択.Items.Clear();

            string q, p;

            p = Convert.ToString(種類を選択.SelectedItem);

            //　devicesフォルダにdevices.iniがない場合はエラーとする。

            if (!File.Exists(Module1.カレントディレクトリ + @"\devices\devices.ini"))
            {
                Module1.情報取得(111, ref Module1.情報);
                詳細情報更新();
                Module1.情報ボックス背景色 = "警告";
                情報ボックス更新();
                // This return comes before the StreamReader is created, so nothing needs closing.
                return;
            }

            // StreamReaderのオブジェクト作成
            var sr = new StreamReader(Module1.カレントディレクトリ + @"\devices\devices.ini", Encoding.GetEncoding("UTF-8"));

            // 見出し行の処理
            Module1.情報取得(112, ref Module1.情報);
            // 見出し is kept so the device combo handler can recognise the heading item and refuse
            // it.
            Module1.見出し = Module1.情報;

            string s;		//　一時格納用
            string[] b;	//　一時格納用

            // Family names are matched exactly with ==, so a value matching no branch falls
            // through to the final Close with an empty list.
            if (p == "PIC10F")
            {
                Module1.PIC10Fグループ = Module1.見出し;

                Module1.履歴[0, 0] = p;
                Module1.デバイス履歴[0, 0] = p;
                //見出し項目の挿入
                デバイスを選択.Items.AddRange(new object[] { Module1.PIC10Fグループ });

                // 読み出しながら処理を行う
                q = sr.ReadLine();
                // Each row needs at least 34 fields, since b[1] and b[33] are indexed directly; an
                // exception from a short row or a non-numeric field 33 is not caught in this
                // handler.
                while (q != null)
                {
                    // カンマ区切りをStringクラスの配列に格納
                    b = Strings.Split(q, ",");

                    s = b[1];		//　種類が指定した型と合っているかどうか
                    // The non-short-circuit & converts field 33 on every row, whatever its family;
                    // the row is listed when the family is PIC10F and the flag is nonzero.
                    if (String.Compare(s, "PIC10F") == 0 & Convert.ToDouble(b[33]) != 0)
                    {
                        // The group field is overwritten with each listed name, so after the loop
                        // it holds the last one, or the heading when none matched.
                        Module1.PIC10Fグループ = b[0];

                        デバイスを選択.Items.AddRange(new object[] { Module1.PIC10Fグループ });

                    }
                    q = sr.ReadLine();
                }
                // Each supported branch closes the reader itself; the Close after all branches is
                // then a second call, which a StreamReader accepts.
                sr.Close();

                //トップの表示項目を表示しておく
                デバイスを選択.Text = Convert.ToString(デバイスを選択.Items[0]);

            }

            if (p == "PIC12C")
            {
                Module1.履歴[0, 0] = p;
                Module1.デバイス履歴[0, 0] = p;

                Module1.PIC12Cグループ = Module1.見出し;

                デバイスを選択.Items.AddRange(new object[] { Module1.PIC12Cグループ });
                q = sr.ReadLine();
                while (q != null)
                {
                    b = Strings.Split(q, ",");
                    s = b[1];
                    // Precedence makes this family && (flag == 1 | (flag == 2 & ハードウェア番号 != 1)). A
                    // flag 1 row is always listed, and a flag 2 row only when ハードウェア番号 is not 1;
                    // field 33 is parsed only for PIC12C rows. Example: flag 2 with ハードウェア番号 1 is
                    // skipped.
                    if (string.Compare(s, "PIC12C") == 0 && Convert.ToDouble(b[33]) == 1 | Convert.ToDouble(b[33]) == 2 & Module1.ハードウェア番号 != 1)
                    {
                        Module1.PIC12Cグループ = b[0];
                        デバイスを選択.Items.AddRange(new object[] { Module1.PIC12Cグループ });

                    }

                    q = sr.ReadLine();
                }

                sr.Close();
                // Items[0] is always the heading added above, so the box shows the heading rather
                // than a device until the user picks one.
                デバイスを選択.Text = Convert.ToString(デバイスを選択.Items[0]);

            }

            //PIC12F　は12C＋Fみたい
            if (p == "PIC12F")
            {
                Module1.履歴[0, 0] = p;
                Module1.デバイス履歴[0, 0] = p;

                Module1.PIC12Fグループ = Module1.見出し;
                デバイスを選択.Items.AddRange(new object[] { Module1.PIC12Fグループ });
                q = sr.ReadLine();
                while (q != null)
                {
                    b = Strings.Split(q, ",");
                    s = b[1];

                    // Same rule as PIC10F: any nonzero flag lists the row, regardless of ハードウェア番号.
                    if (string.Compare(s, "PIC12F") == 0 & Convert.ToDouble(b[33]) != 0)
                    {
                        Module1.PIC12Fグループ = b[0];
                        デバイスを選択.Items.AddRange(new object[] { Module1.PIC12Fグループ });

                    }

                    q = sr.ReadLine();
                }



                sr.Close();
                デバイスを選択.Text = Convert.ToString(デバイスを選択.Items[0]);

            }


            if (p == "PIC16C")
            {

                //2014/07/02 現在対応しない
                Module1.情報取得(22, ref Module1.情報);
                // PIC16C, PIC18C, PIC18F, dsPIC30F and dsPIC33F all show message 22, close the
                // reader and return. They leave the list empty without even the heading and do not
                // record the family in 履歴.
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();

                sr.Close();
                return;
            }

            if (p == "PIC16F")
            {

                Module1.履歴[0, 0] = p;
                Module1.デバイス履歴[0, 0] = p;

                Module1.PIC16Fグループ = Module1.見出し;
                デバイスを選択.Items.AddRange(new object[] { Module1.PIC16Fグループ });
                q = sr.ReadLine();
                while (q != null)
                {
                    b = Strings.Split(q, ",");
                    s = b[1];

                    // Same rule as PIC12C, applied to PIC16F rows.
                    if (string.Compare(s, "PIC16F") == 0 && Convert.ToDouble(b[33]) == 1 | Convert.ToDouble(b[33]) == 2 & Module1.ハードウェア番号 != 1)
                    {
                        Module1.PIC16Fグループ = b[0];
                        デバイスを選択.Items.AddRange(new object[] { Module1.PIC16Fグループ });

                    }

                    q = sr.ReadLine();
                }


                sr.Close();
                デバイスを選択.Text = Convert.ToString(デバイスを選択.Items[0]);

            }




            if (p == "PIC18C")
            {
                //2014/07/02 現在対応しない
                Module1.情報取得(22, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();

                sr.Close();
                return;
            }



            if (p == "PIC18F")
            {

                //2014/07/02 現在対応しない
                Module1.情報取得(22, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();

                sr.Close();
                return;

            }

            if (p == "dsPIC30F")
            {
                //2014/07/02 現在対応しない
                Module1.情報取得(22, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();

                sr.Close();
                return;

            }

            if (p == "dsPIC33F")
            {

                //2014/07/02 現在対応しない
                Module1.情報取得(22, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();

                sr.Close();
                return;
            }

            // Reached by the listed families and by any unknown one; for the listed families this
            // is the second Close.
            sr.Close();

            //シリアル装置で書き込みマシンとしてセットされている場合は、OTPの品番を除外する

            if (Module1.ハードウェア番号 == 1 & string.Compare(Module1.メモリタイプ, "OTP") == 0)
            {
                // Uses the メモリタイプ currently in Module1, which this handler does not change. When
                // it holds, the list is already filled, only message 23 is shown, and
                // ActiveControl is left as it was.
                Module1.情報取得(23, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";

                情報ボックス更新();

                return;
            }

            // Clearing ActiveControl moves focus off the combo box.
            this.ActiveControl = null;
        }

        /// <summary>
        /// Stores the chosen device name in Module1.デバイス名, even when it is the heading or empty,
        /// then either shows message 1 or runs デバイス選択処理.
        /// </summary>
        private void ComboBoxDeviceName_SelectedIndexChanged(object sender, EventArgs e)
        {

            string p;

            // Convert.ToString of a null SelectedItem gives an empty string, which the test below
            // treats like the heading.
            p = Convert.ToString(デバイスを選択.SelectedItem);

            Module1.デバイス名 = p;

            if (String.Compare(p, Module1.見出し) == 0 | string.Compare(p, "") == 0)
            {

                Module1.情報取得(1, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                情報ボックス更新();

            }

            //PIC16C等 で途中でModule1.見出しが選択された場合は、デバイス選択処理を省略する
            else if (String.Compare(p, Module1.見出し) != 0)
            {

                // Runs only for a real device row, since the heading and the empty case were
                // caught above.
                デバイス選択処理();

            }

            // Focus leaves the combo box on both paths.
            this.ActiveControl = null;

        }


    }
}
