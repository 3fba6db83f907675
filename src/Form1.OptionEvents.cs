/*
 * Handles the option controls of the main form for a PIC programmer: check boxes, radio buttons
 * and text boxes copy their state into shared flags and buffers on Module1, and most handlers then
 * call デバイス情報更新 so the form reflects the change. Typed hex values (the second or backup
 * calibration value, and user IDs 1 to 8) are checked digit by digit, turned into bytes and words,
 * and stored in Module1's arrays. Two menu handlers run a configuration write by calling スタート, a
 * core-specific write routine and エンド, and they briefly override the write flags around that call.
 * Messages shown to the user come from 情報取得 codes or from strings chosen by Module1.言語.
 */
using System;
using System.Windows.Forms;
using System.Xml.Schema;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace PICProg4U {
    public partial class Form1 : Form {
        /// <summary>
        /// Takes the text only once it is a complete hex value and stores it as the backup
        /// calibration value, as calibration word 2, or as both. Core 0xC needs exactly 3 digits
        /// and core 0xE exactly 4. For example, on core 0xE the text "3FA0" passes and is stored as
        /// 0x3FA0 = 16288.
        /// </summary>
        private void ＯＳＣＣＡＬ２テキスト_TextChanged(System.Object sender, System.EventArgs e)
        {
            // With both sizes zero there is nowhere to store the value, so edits are ignored.
            if (Module1.ＯＳＣＣＡＬ２サイズ == 0 && Module1.バックアップＯＳＣＣＡＬサイズ == 0) {
                return;
            }
            int asc;
            string s;
            byte length = 0;
            if (Module1.コアタイプ == 0xC) {
                length = 3;
            }
            if (Module1.コアタイプ == 0xE) {
                length = 4;
            }
            s = this.ＯＳＣＣＡＬ２テキスト.Text;
            // A partial or overlong entry returns silently, so nothing is stored while the user is
            // still typing. On core 0xC, "3F" waits and "3FF" goes on.
            if (Strings.Len(s) != length) {
                return;
            }
            int 開始位置 = 1;
            int 終了位置 = length;
            // Each character must fall in ASCII 48-57, 65-70 or 97-102 ('0'-'9', 'A'-'F',
            // 'a'-'f'). The first character outside these ranges shows warning message 191 and
            // returns, leaving the buffers unchanged.
            for (int i = 開始位置; i <= 終了位置; i++) {
                asc = Strings.Asc(Strings.Mid(s, i, 1));
                // Here & binds tighter than |, so the test reads as three separate range checks
                // joined by or.
                if (!(asc >= 48 & asc <= 57 | asc >= 65 & asc <= 70 | asc >= 97 & asc <= 102)) {
                    Module1.情報ボックス背景色 = "注意";
                    Module1.情報取得(191, ref Module1.情報);
                    this.情報ボックス更新();
                    return;
                }
            }
            // The message is picked by language code. "hr" reuses the English text, and any other
            // code leaves 情報 as it was.
            if (Module1.バックアップＯＳＣＣＡＬサイズ > 0) {
                Module1.情報ボックス背景色 = "情報";
                //情報ボックス表示
                if ((Operators.CompareString(Module1.言語, "ja", false) == 0)) {
                    Module1.情報 = ("予備の補正値が" + (this.ＯＳＣＣＡＬ２テキスト.Text + "hに設定されています。"));
                }
                if ((Operators.CompareString(Module1.言語, "en", false) == 0)) {
                    Module1.情報 = ("Backup OSCCAL value is set to " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                if ((Operators.CompareString(Module1.言語, "es", false) == 0)) {
                    Module1.情報 = ("El valor de respaldo de OSCCAL se puso a " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                if ((Operators.CompareString(Module1.言語, "cn", false) == 0)) {
                    Module1.情報 = ("内部振荡器备用校准值设定是" + (this.ＯＳＣＣＡＬ２テキスト.Text + "h."));
                }
                if ((Operators.CompareString(Module1.言語, "uk", false) == 0)) {
                    Module1.情報 = ("Значення Backup OSCCAL встановлено в " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                if ((Operators.CompareString(Module1.言語, "hr", false) == 0)) {
                    Module1.情報 = ("Backup OSCCAL value is set to " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                this.情報ボックス更新();
                this.詳細情報更新();
                // The "&H" prefix makes Conversions.ToInteger parse the text as hex. 一時ＯＳＣＣＡＬ２
                // gets the same value before the device information is refreshed.
                Module1.バックアップＯＳＣＣＡＬバッファ = Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬ２テキスト.Text);
                Module1.一時ＯＳＣＣＡＬ２ = Module1.バックアップＯＳＣＣＡＬバッファ;
                this.デバイス情報更新();
            }
            // This is not an else branch. When both sizes are positive, both buffers receive the
            // value, this message replaces the backup one, and 一時ＯＳＣＣＡＬ２ ends up holding the
            // calibration word 2 value.
            if (Module1.ＯＳＣＣＡＬ２サイズ > 0) {
                Module1.情報ボックス背景色 = "情報";
                //情報ボックス表示
                if ((Operators.CompareString(Module1.言語, "ja", false) == 0)) {
                    Module1.情報 = ("補正値２が" + (this.ＯＳＣＣＡＬ２テキスト.Text + "hに設定されています。"));
                }
                if ((Operators.CompareString(Module1.言語, "en", false) == 0)) {
                    Module1.情報 = ("Calibration word 2 is set to " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                if ((Operators.CompareString(Module1.言語, "es", false) == 0)) {
                    Module1.情報 = ("La palabra de calibración 2 se puso a " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                if ((Operators.CompareString(Module1.言語, "cn", false) == 0)) {
                    Module1.情報 = ("校准字2设定是" + (this.ＯＳＣＣＡＬ２テキスト.Text + "h."));
                }
                if ((Operators.CompareString(Module1.言語, "uk", false) == 0)) {
                    Module1.情報 = ("Калібраційне слово 2 встановлено в " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                if ((Operators.CompareString(Module1.言語, "hr", false) == 0)) {
                    Module1.情報 = ("Calibration word 2 is set to " + (this.ＯＳＣＣＡＬ２テキスト.Text + "h ."));
                }
                this.情報ボックス更新();
                this.詳細情報更新();
                Module1.ＯＳＣＣＡＬ２バッファ = Conversions.ToInteger("&H" + this.ＯＳＣＣＡＬ２テキスト.Text);
                Module1.一時ＯＳＣＣＡＬ２ = Module1.ＯＳＣＣＡＬ２バッファ;
                this.デバイス情報更新();
            }
        }
        /// <summary>
        /// Checking erase enables the band-gap box and all three calibration radio buttons, then
        /// shows detail message 192. Unchecking disables them and returns them to their defaults:
        /// band-gap on, default selected, modify and erase cleared. The matching Module1 flags are
        /// set directly here as well.
        /// </summary>
        private void チップ消去チェック_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.チップ消去チェック.Checked){
                this.ＢＧチェック.Enabled = true;
                Module1.チップ消去する = true;
                this.ラジオボタンデフォルト.Enabled = true;
                this.ラジオボタン修正.Enabled = true;
                this.ラジオボタン消去.Enabled = true;
                Module1.情報取得(192, ref Module1.情報);
                this.詳細情報更新();
            }else if (!this.チップ消去チェック.Checked){
                this.ＢＧチェック.Enabled = false;
                this.ＢＧチェック.Checked = true;
                Module1.チップ消去する = false;
                // Setting Checked from code raises CheckedChanged on that control whenever the
                // value actually changes.
                this.ラジオボタンデフォルト.Checked = true;
                this.ラジオボタンデフォルト.Enabled = false;
                Module1.補正値保存 = true;
                Module1.予備の補正値保存 = true;
                this.ラジオボタン修正.Checked = false;
                this.ラジオボタン修正.Enabled = false;
                Module1.修正値使用 = false;
                this.ラジオボタン消去.Checked = false;
                this.ラジオボタン消去.Enabled = false;
                Module1.補正値消去 = false;
            }
            this.デバイス情報更新();
        }
        /// <summary>
        /// Selecting the default option sets both save flags and the default-OSCCAL flag. Message
        /// 193 appears only when at least one of the three OSCCAL sizes is nonzero. When another
        /// radio button takes the selection, this handler runs with Checked false and clears all
        /// three flags.
        /// </summary>
        private void ラジオボタンデフォルト_CheckedChanged_1(System.Object sender, System.EventArgs e)
        {
            if (this.ラジオボタンデフォルト.Checked){
                Module1.補正値保存 = true;
                Module1.予備の補正値保存 = true;
                Module1.デフォルトＯＳＣＣＡＬ使用 = true;
                if (!(Module1.ＯＳＣＣＡＬサイズ == 0) | !(Module1.ＯＳＣＣＡＬ１サイズ == 0) | !(Module1.ＯＳＣＣＡＬ２サイズ == 0)){
                    Module1.情報取得(193, ref Module1.情報);
                    this.詳細情報更新();
                }
            }else if (!this.ラジオボタンデフォルト.Checked){
                Module1.補正値保存 = false;
                Module1.予備の補正値保存 = false;
                Module1.デフォルトＯＳＣＣＡＬ使用 = false;
            }
            this.デバイス情報更新();
        }
        /// <summary>
        /// Mirrors the modify option into 修正値使用 and shows message 194 when it is selected.
        /// </summary>
        private void ラジオボタン修正_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.ラジオボタン修正.Checked){
                Module1.修正値使用 = true;
                Module1.情報取得(194, ref Module1.情報);
                this.詳細情報更新();
            }else if (!this.ラジオボタン修正.Checked){
                Module1.修正値使用 = false;
            }
            this.デバイス情報更新();
        }
        /// <summary>
        /// Mirrors the erase option into 補正値消去 and shows message 195 when it is selected.
        /// </summary>
        private void ラジオボタン消去_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.ラジオボタン消去.Checked){
                Module1.補正値消去 = true;
                Module1.情報取得(195, ref Module1.情報);
                this.詳細情報更新();
            }else if (!this.ラジオボタン消去.Checked){
                Module1.補正値消去 = false;
            }
            this.デバイス情報更新();
        }
        /// <summary>
        /// Each PIC用データ準備 method sets Visible on a fixed pair of labels. The variant ending in B
        /// hides the same pair that its counterpart shows.
        /// </summary>
        void PIC用データ準備12N()
        {
            Label20.Visible = true;
            Label42.Visible = true;
        }
        /// <summary>
        /// Hides Label20 and Label42, the pair shown by PIC用データ準備12N.
        /// </summary>
        void PIC用データ準備12NB()
        {
            Label20.Visible = false;
            Label42.Visible = false;
        }
        void PIC用データ準備14N()
        {
            Label15.Visible = true;
            Label16.Visible = true;
        }
        void PIC用データ準備14NB()
        {
            Label15.Visible = false;
            Label16.Visible = false;
        }
        void PIC用データ準備12CH()
        {
            Label28.Visible = true;
            Label31.Visible = true;
        }
        void PIC用データ準備12CHB()
        {
            Label28.Visible = false;
            Label31.Visible = false;
        }
        void PIC用データ準備12CX()
        {
            Label32.Visible = true;
            Label33.Visible = true;
        }
        void PIC用データ準備12CXB()
        {
            Label32.Visible = false;
            Label33.Visible = false;
        }
        void PIC用データ準備14P()
        {
            Label23.Visible = true;
            Label24.Visible = true;
        }
        void PIC用データ準備14PB()
        {
            Label23.Visible = false;
            Label24.Visible = false;
        }
        /// <summary>
        /// Copies the band-gap box into デフォルトバンドギャップ使用 and refreshes the device information.
        /// </summary>
        private void ＢＧチェック_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (!this.ＢＧチェック.Checked){
                Module1.デフォルトバンドギャップ使用 = false;
            }else{
                Module1.デフォルトバンドギャップ使用 = true;
            }
            this.デバイス情報更新();
        }
        /// <summary>
        /// Copies the box into データメモリも消去する. Unlike the band-gap handler, it does not refresh the
        /// device information.
        /// </summary>
        private void データ消去チェック_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (!this.データ消去チェック.Checked){
                Module1.データメモリも消去する = false;
            }else{
                Module1.データメモリも消去する = true;
            }
        }
        /// <summary>
        /// Runs a configuration write after three guards. An empty programmer name gives message 2.
        /// Device index 0 or an empty device name gives message 1. Hardware number 1 with OTP
        /// memory gives message 23 and skips the detail update. Each guard returns before any
        /// device call.
        /// </summary>
        private void MenuItem30_Click(object sender, System.EventArgs e)
        {
            if ((Operators.CompareString(Module1.プログラマ, "", false) == 0)){
                Module1.情報取得(2, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                this.情報ボックス更新();
                this.詳細情報更新();
                return;
            }
            if ((this.デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)){ 
                Module1.情報ボックス背景色 = "注意";
                Module1.情報取得(1, ref Module1.情報);
                this.情報ボックス更新();
                this.詳細情報更新();
                return;
            }
            if (Module1.ハードウェア番号 == 1 && Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0){
                Module1.情報取得(23, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                this.情報ボックス更新();
                return;
            }
            // 充電 runs only when 回数 is a multiple of 10, and 回数 is then advanced by one. For
            // example, 20 triggers the call and becomes 21, while 21 passes through unchanged.
            if (Module1.回数 % 10 == 0){
                Module1.充電();
                Module1.回数 = Module1.回数 + 1;
            }
            // These two overrides are undone after the write. While the write runs, the user-ID
            // flag is false and the config-word flag is true, given that the flags follow their
            // boxes as the handlers below keep them.
            if (this.ユーザーＩＤ書き込みチェック.Checked){
                Module1.ユーザーＩＤを書き込む = false;
            }
            if (!this.コンフィグワード書き込みチェック.Checked){
                Module1.コンフィグワードを書き込む = true;
            }
            // Core 0xC uses the 12Ｃ routine for OTP memory and the 12 routine otherwise, always
            // between スタート and エンド. 作業中止 is cleared afterward so an aborted run does not leave it
            // set.
            if (Module1.コアタイプ == 0xC){
                Module1.スタート();
                if ((Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)){
                    Module1.コンフィグ書き込み１２Ｃ();
                    if (Module1.作業中止){
                        Module1.作業中止 = false;
                    }
                }else{
                    Module1.コンフィグ書き込み１２();
                    if (Module1.作業中止){
                        Module1.作業中止 = false;
                    }
                }
                Module1.エンド();
            }
            // Core 0xE follows the same sequence with the 14Ｃ and 14 routines. Any other core type
            // performs no write, and only the flags are toggled and restored.
            if (Module1.コアタイプ == 0xE){
                Module1.スタート();
                if ((Operators.CompareString(Module1.メモリタイプ, "OTP", false) == 0)){
                    Module1.コンフィグ書き込み１４Ｃ();
                    if (Module1.作業中止){
                        Module1.作業中止 = false;
                    }
                }else{
                    Module1.コンフィグ書き込み１４();
                    if (Module1.作業中止){
                        Module1.作業中止 = false;
                    }
                }
                Module1.エンド();
            }
            // Restores each flag only in the case where it was overridden before the write.
            if (this.ユーザーＩＤ書き込みチェック.Checked){
                Module1.ユーザーＩＤを書き込む = true;
            }
            if (!this.コンフィグワード書き込みチェック.Checked){
                Module1.コンフィグワードを書き込む = false;
            }
        }
        /// <summary>
        /// Runs the opposite override to MenuItem30: the user-ID flag is true and the config-word
        /// flag is false during the write. It has no OTP guard, always calls the non-Ｃ routine for
        /// the core, and does not clear 作業中止.
        /// </summary>
        private void MenuItem31_Click(object sender, System.EventArgs e)
        {
            if ((Operators.CompareString(Module1.プログラマ, "", false) == 0)){
                Module1.情報取得(2, ref Module1.情報);
                Module1.情報ボックス背景色 = "注意";
                this.情報ボックス更新();
                this.詳細情報更新();
                return;
            }
            if ((this.デバイスを選択.SelectedIndex == 0 | Operators.CompareString(Module1.デバイス名, "", false) == 0)){
                Module1.情報ボックス背景色 = "注意";
                Module1.情報取得(1, ref Module1.情報);
                this.情報ボックス更新();
                this.詳細情報更新();
                return;
            }
            if (Module1.回数 % 10 == 0){
                Module1.充電();
                Module1.回数 = Module1.回数 + 1;
            }
            if (!this.ユーザーＩＤ書き込みチェック.Checked){
                Module1.ユーザーＩＤを書き込む = true;
            }
            if (this.コンフィグワード書き込みチェック.Checked){
                Module1.コンフィグワードを書き込む = false;
            }
            if (Module1.コアタイプ == 0xC){
                Module1.スタート();
                Module1.コンフィグ書き込み１２();
                Module1.エンド();
            }
            if (Module1.コアタイプ == 0xE){
                Module1.スタート();
                Module1.コンフィグ書き込み１４();
                Module1.エンド();
            }
            if (!this.ユーザーＩＤ書き込みチェック.Checked){
                Module1.ユーザーＩＤを書き込む = false;
            }
            if (this.コンフィグワード書き込みチェック.Checked){
                Module1.コンフィグワードを書き込む = true;
            }
        }
        private void 詳細情報クリアボタン_Click(object sender, System.EventArgs e)
        {
            this.詳細情報.Text = "";
        }
        /// <summary>
        /// Opens Form2 as a modal dialog, so the call returns only after that dialog closes.
        /// </summary>
        private void MenuItem8_Click(object sender, System.EventArgs e)
        {
            Form2 f2 = new Form2();
            Module1.カレントディレクトリ = Module1.カレントディレクトリ;
            f2.ShowDialog();
        }
        /// <summary>
        /// Writing and verifying are linked: checking write also enables and checks verify.
        /// Unchecking write clears verify before disabling it. Setting Checked from code raises the
        /// verify box's CheckedChanged event.
        /// </summary>
        private void プログラムメモリに書き込む_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.プログラムメモリ書き込みチェック.Checked){
                Module1.プログラムメモリに書き込む = true;
                this.プログラムメモリ照合チェック.Enabled = true;
                this.プログラムメモリ照合チェック.Checked = true;
            }
            if (!this.プログラムメモリ書き込みチェック.Checked){
                Module1.プログラムメモリに書き込む = false;
                this.プログラムメモリ照合チェック.Checked = false;
                this.プログラムメモリ照合チェック.Enabled = false;
            }
        }
        /// <summary>
        /// Plain mirrors of each box into its Module1 flag, with no refresh of the device
        /// information.
        /// </summary>
        private void プログラムメモリを照合する_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.プログラムメモリ照合チェック.Checked){
                Module1.プログラムメモリを照合する = true;
            }
            if (!this.プログラムメモリ照合チェック.Checked){
                Module1.プログラムメモリを照合する = false;
            }
        }
        private void 書き込み後に照合する_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.書き込み後照合チェック.Checked){
                Module1.書き込み後に照合する = true;
            }
            if (!this.書き込み後照合チェック.Checked){
                Module1.書き込み後に照合する = false;
            }
        }
        private void 書き込み中に照合する_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.書き込み中照合チェック.Checked){
                Module1.書き込み中に照合する = true;
            }
            if (!this.書き込み中照合チェック.Checked){
                Module1.書き込み中に照合する = false;
            }
        }
        private void 書き込む前に消去する_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.書き込み前消去チェック.Checked){
                Module1.書き込む前に消去する = true;
            }
            if (!this.書き込み前消去チェック.Checked){
                Module1.書き込む前に消去する = false;
            }
        }
        /// <summary>
        /// Follows the same write-and-verify linkage as program memory, for config words.
        /// </summary>
        private void コンフィグワードを書き込む_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.コンフィグワード書き込みチェック.Checked){
                Module1.コンフィグワードを書き込む = true;
                this.コンフィグワード照合チェック.Enabled = true;
                this.コンフィグワード照合チェック.Checked = true;
            }
            if (!this.コンフィグワード書き込みチェック.Checked){
                Module1.コンフィグワードを書き込む = false;
                this.コンフィグワード照合チェック.Enabled = false;
                this.コンフィグワード照合チェック.Checked = false;
            }
        }
        /// <summary>
        /// Follows the same write-and-verify linkage, for user IDs.
        /// </summary>
        private void ユーザーＩＤを書き込む_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.ユーザーＩＤ書き込みチェック.Checked){
                Module1.ユーザーＩＤを書き込む = true;
                this.ユーザーＩＤ照合チェック.Enabled = true;
                this.ユーザーＩＤ照合チェック.Checked = true;
            }
            if (!this.ユーザーＩＤ書き込みチェック.Checked){
                Module1.ユーザーＩＤを書き込む = false;
                this.ユーザーＩＤ照合チェック.Enabled = false;
                this.ユーザーＩＤ照合チェック.Checked = false;
            }
        }
        /// <summary>
        /// Follows the same write-and-verify linkage, for data memory.
        /// </summary>
        private void データメモリに書き込む_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.データメモリ書き込みチェック.Checked){
                Module1.データメモリに書き込む = true;
                this.データメモリ照合チェック.Enabled = true;
                this.データメモリ照合チェック.Checked = true;
            }
            if (!this.データメモリ書き込みチェック.Checked){
                Module1.データメモリに書き込む = false;
                this.データメモリ照合チェック.Enabled = false;
                this.データメモリ照合チェック.Checked = false;
            }
        }
        private void データメモリを照合する_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.データメモリ照合チェック.Checked){
                Module1.データメモリを照合する = true;
            }
            if (!this.データメモリ照合チェック.Checked){
                Module1.データメモリを照合する = false;
            }
        }
        private void コンフィグワードを照合する_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.コンフィグワード照合チェック.Checked){
                Module1.コンフィグワードを照合する = true;
            }
            if (!this.コンフィグワード照合チェック.Checked){
                Module1.コンフィグワードを照合する = false;
            }
        }
        private void ユーザーＩＤを照合する_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.ユーザーＩＤ照合チェック.Checked){
                Module1.ユーザーＩＤを照合する = true;
            }
            if (!this.ユーザーＩＤ照合チェック.Checked){
                Module1.ユーザーＩＤを照合する = false;
            }
        }
        /// <summary>
        /// Mirrors the device-ID check box into デバイスＩＤ確認.
        /// </summary>
        private void デバイスＩＤ確認_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (this.デバイスＩＤ確認チェック.Checked){
                Module1.デバイスＩＤ確認 = true;
            }
            if (!this.デバイスＩＤ確認チェック.Checked){
                Module1.デバイスＩＤ確認 = false;
            }
        }
        private void MenuItem23_Click(object sender, System.EventArgs e)
        {
            this.詳細情報出力();
        }
        /// <summary>
        /// Writes the detail text to a file in the current working directory, using VB file number
        /// 2 in Output mode, which replaces any earlier contents. Japanese uses 詳細情報ログ.txt and the
        /// other five languages use MessagesLog.txt. An unlisted language code writes nothing.
        /// 詳細情報更新 runs before Print, so any change it makes to 詳細情報.Text is included in the file.
        /// Print writes the text without adding a line ending.
        /// </summary>
        private void 詳細情報出力()
        {
            Module1.情報ボックス背景色 = "情報";
            if ((Operators.CompareString(Module1.言語, "ja", false) == 0)){
                Microsoft.VisualBasic.FileSystem.FileOpen(2, "詳細情報ログ.txt", Microsoft.VisualBasic.OpenMode.Output);
                Module1.情報 = "詳細情報の内容を 詳細情報ログ.txt に保存しました。";
                this.詳細情報更新();
                Microsoft.VisualBasic.FileSystem.Print(2, new object[]{ this.詳細情報.Text });
                this.情報ボックス更新();
                Microsoft.VisualBasic.FileSystem.FileClose(new int[]{ 2 });
            }
            if ((Operators.CompareString(Module1.言語, "en", false) == 0)){
                Microsoft.VisualBasic.FileSystem.FileOpen(2, "MessagesLog.txt", Microsoft.VisualBasic.OpenMode.Output);
                Module1.情報 = "Messages saved as MessagesLog.txt .";
                this.詳細情報更新();
                Microsoft.VisualBasic.FileSystem.Print(2, new object[]{ this.詳細情報.Text });
                this.情報ボックス更新();
                Microsoft.VisualBasic.FileSystem.FileClose(new int[]{ 2 });
            }
            if ((Operators.CompareString(Module1.言語, "es", false) == 0)){
                Microsoft.VisualBasic.FileSystem.FileOpen(2, "MessagesLog.txt", Microsoft.VisualBasic.OpenMode.Output);
                Module1.情報 = "Los mensajes se grabaron como MessagesLog.txt .";
                this.詳細情報更新();
                Microsoft.VisualBasic.FileSystem.Print(2, new object[]{ this.詳細情報.Text });
                this.情報ボックス更新();
                Microsoft.VisualBasic.FileSystem.FileClose(new int[]{ 2 });
            }
            if ((Operators.CompareString(Module1.言語, "cn", false) == 0)){
                Microsoft.VisualBasic.FileSystem.FileOpen(2, "MessagesLog.txt", Microsoft.VisualBasic.OpenMode.Output);
                Module1.情報 = "所有消息窗口的内容被保存了作为MessagesLog.txt文件.";
                this.詳細情報更新();
                Microsoft.VisualBasic.FileSystem.Print(2, new object[]{ this.詳細情報.Text });
                this.情報ボックス更新();
                Microsoft.VisualBasic.FileSystem.FileClose(new int[]{ 2 });
            }
            if ((Operators.CompareString(Module1.言語, "uk", false) == 0)){
                Microsoft.VisualBasic.FileSystem.FileOpen(2, "MessagesLog.txt", Microsoft.VisualBasic.OpenMode.Output);
                Module1.情報 = "Повідомлення збережені як MessagesLog.txt .";
                this.詳細情報更新();
                Microsoft.VisualBasic.FileSystem.Print(2, new object[]{ this.詳細情報.Text });
                this.情報ボックス更新();
                Microsoft.VisualBasic.FileSystem.FileClose(new int[]{ 2 });
            }
            if ((Operators.CompareString(Module1.言語, "hr", false) == 0)){
                Microsoft.VisualBasic.FileSystem.FileOpen(2, "MessagesLog.txt", Microsoft.VisualBasic.OpenMode.Output);
                Module1.情報 = "Messages saved as MessagesLog.txt .";
                this.詳細情報更新();
                Microsoft.VisualBasic.FileSystem.Print(2, new object[]{ this.詳細情報.Text });
                this.情報ボックス更新();
                Microsoft.VisualBasic.FileSystem.FileClose(new int[]{ 2 });
            }
        }
        /// <summary>
        /// Each ＩＤn handler passes its text by ref with its index and writes the result back.
        /// Assigning Text raises TextChanged again only if the string changed, so a corrected entry
        /// is checked once more in its corrected form.
        /// </summary>
        private void ＩＤ１_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ１.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 1);
            this.ＩＤ１.Text = s;
        }
        private void ＩＤ２_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ２.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 2);
            this.ＩＤ２.Text = s;
        }
        private void ＩＤ３_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ３.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 3);
            this.ＩＤ３.Text = s;
        }
        private void ＩＤ４_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ４.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 4);
            this.ＩＤ４.Text = s;
        }
        private void ＩＤ５_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ５.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 5);
            this.ＩＤ５.Text = s;
        }
        private void ＩＤ６_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ６.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 6);
            this.ＩＤ６.Text = s;
        }
        private void ＩＤ７_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ７.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 7);
            this.ＩＤ７.Text = s;
        }
        private void ＩＤ８_TextChanged(System.Object sender, System.EventArgs e)
        {
            Form1 argForm1 = this;
            string s = this.ＩＤ８.Text;
            argForm1.ユーザーＩＤ変更チェック(ref s, 8);
            this.ＩＤ８.Text = s;
        }
        /// <summary>
        /// Validates one user-ID entry and stores it as bytes. ユーザーＩＤマスク sets the digit count and
        /// fixed upper bits: 15 gives 1 digit and 0xFFF0, 0x7F gives 2 digits and 0xFF80, and 0xFF
        /// gives 2 digits and 0xFF00. Any other mask leaves both at 0. The core type sets the word
        /// mask: 0xC gives 0xFFF, 0xE gives 0x3FFF and 0x10 gives 0xFFFF.
        /// </summary>
        private void ユーザーＩＤ変更チェック(ref string 入力文字列, int ＩＤ番号)
        {
            int 文字コード;
            int ＩＤ値;
            int ワードマスク = 0;
            int length = 0;
            int 上位ビット = 0;
            if (Module1.コアタイプ == 0xC)
                ワードマスク = 0xFFF;
            if (Module1.コアタイプ == 0xE)
                ワードマスク = 0x3FFF;
            if (Module1.コアタイプ == 0x10)
                ワードマスク = 0xFFFF;
            if (Module1.ユーザーＩＤマスク == 15){
                length = 1;
                上位ビット = 0xFFF0;
            }
            if (Module1.ユーザーＩＤマスク == 0x7F){
                length = 2;
                上位ビット = 0xFF80;
            }
            if (Module1.ユーザーＩＤマスク == 0xFF){
                length = 2;
                上位ビット = 0xFF00;
            }
            // An emptied box is refilled with the mask value at the digit width, and nothing is
            // stored.
            if ((Operators.CompareString(入力文字列, "", false) == 0)){
                入力文字列 = Module1.Dec2Hex(Module1.ユーザーＩＤマスク, length);
                return;
            }
            // Entries shorter than the width wait for more digits. Longer entries are not rejected
            // here, and only the first length characters are checked below.
            if (Strings.Len(入力文字列) < length)
            {
                return;
            }
            // Values above the mask are replaced by the mask itself. For example, with mask 15,
            // "A3" (163) becomes the mask at width 1.
            if (Conversion.Val("&H" + 入力文字列) > Module1.ユーザーＩＤマスク){
                入力文字列 = Module1.Dec2Hex(Module1.ユーザーＩＤマスク, length);
            }
            // Upper-casing means the text written back to the box shows upper-case hex.
            入力文字列 = Strings.UCase(入力文字列);
            int 開始位置 = 1;
            int 終了位置 = length;
            // A bad digit shows message 191 in the info box and in a message box, then swaps in
            // the mask value and clears the message. The loop does not return, so the mask value
            // is what gets stored.
            for (int i = 開始位置; i <= 終了位置; i++) {
                文字コード = Strings.Asc(Strings.Mid(入力文字列, i, 1));
                if (!(文字コード >= 48 & 文字コード <= 57 | 文字コード >= 65 & 文字コード <= 70 | 文字コード >= 97 & 文字コード <= 102)){
                    Module1.情報取得(191, ref Module1.情報);
                    Module1.情報ボックス背景色 = "注意";
                    this.情報ボックス更新();
                    Interaction.MsgBox(Module1.情報, MsgBoxStyle.Exclamation, null);
                    入力文字列 = Module1.Dec2Hex(Module1.ユーザーＩＤマスク, length);
                    Module1.情報ボックス背景色 = "情報";
                    Module1.情報 = "";
                    this.情報ボックス更新();
                }
            }
            ＩＤ値 = Conversions.ToInteger("&H" + 入力文字列);
            // The upper bits are added above the masked value. For example, mask 0x7F with "5A"
            // gives 0xFF80 + 0x5A = 0xFFDA, so Msb is 0xFF and Lsb is 0xDA. The division by 256.0
            // is exact because the low byte was cleared first.
            ＩＤ値 = 上位ビット + (ＩＤ値 & Module1.ユーザーＩＤマスク);
            Module1.Msb = (byte)Math.Round((ＩＤ値 & 0xFF00) / 256.0);
            Module1.Lsb = (byte)(ＩＤ値 & 0xFF);
            // ID n stores Lsb at index 2(n-1) and Msb at index 2n-1 of ユーザーＩＤ. IDs 1 to 4 also
            // fill コンフィグメモリバッファ indices 0 to 7 and set their ユーザーＩＤn word cut to the word mask. On
            // core 0xE, 0xFFDA becomes 0x3FDA.
            if (ＩＤ番号 == 1){
                Module1.ユーザーＩＤ[0] = Module1.Lsb;
                Module1.コンフィグメモリバッファ[0] = Module1.Lsb;
                Module1.ユーザーＩＤ[1] = Module1.Msb;
                Module1.コンフィグメモリバッファ[1] = Module1.Msb;
                // On core 0xC the same 0xFFDA would become 0xFDA.
                Module1.ユーザーＩＤ１ = ((Module1.Msb * 0x100 + (byte)Module1.Lsb) & ワードマスク);
            }else if (ＩＤ番号 == 2){
                Module1.ユーザーＩＤ[2] = Module1.Lsb;
                Module1.コンフィグメモリバッファ[2] = Module1.Lsb;
                Module1.ユーザーＩＤ[3] = Module1.Msb;
                Module1.コンフィグメモリバッファ[3] = Module1.Msb;
                Module1.ユーザーＩＤ２ = ((Module1.Msb * 0x100 + (byte)Module1.Lsb) & ワードマスク);
            }else if (ＩＤ番号 == 3){
                Module1.ユーザーＩＤ[4] = Module1.Lsb;
                Module1.コンフィグメモリバッファ[4] = Module1.Lsb;
                Module1.ユーザーＩＤ[5] = Module1.Msb;
                Module1.コンフィグメモリバッファ[5] = Module1.Msb;
                Module1.ユーザーＩＤ３ = ((Module1.Msb * 0x100 + (byte)Module1.Lsb) & ワードマスク);
            }else if (ＩＤ番号 == 4){
                Module1.ユーザーＩＤ[6] = Module1.Lsb;
                Module1.コンフィグメモリバッファ[6] = Module1.Lsb;
                Module1.ユーザーＩＤ[7] = Module1.Msb;
                Module1.コンフィグメモリバッファ[7] = Module1.Msb;
                Module1.ユーザーＩＤ４ = ((Module1.Msb * 0x100 + (byte)Module1.Lsb) & ワードマスク);
            }else if (ＩＤ番号 == 5){
                Module1.ユーザーＩＤ[8] = Module1.Lsb;
                Module1.ユーザーＩＤ[9] = Module1.Msb;
            }else if (ＩＤ番号 == 6){
                Module1.ユーザーＩＤ[10] = Module1.Lsb;
                Module1.ユーザーＩＤ[11] = Module1.Msb;
            }else if (ＩＤ番号 == 7){
                Module1.ユーザーＩＤ[12] = Module1.Lsb;
                Module1.ユーザーＩＤ[13] = Module1.Msb;
            }else if (ＩＤ番号 == 8){
                Module1.ユーザーＩＤ[14] = Module1.Lsb;
                Module1.ユーザーＩＤ[15] = Module1.Msb;
            }
            this.デバイス情報更新();
        }
    }
}
