/*
 * Switches the main form's interface to Japanese in one pass. It sets which language menu items
 * can be chosen, gives the listed controls new fonts, replaces menu, toolbar, tab, label and
 * tooltip text, and refills both hardware lists. It then empties the device list, shows a greeting
 * and a status message, blanks Module1.プログラマ and Module1.デバイス名, and calls three Module1 output-off
 * routines. Because those two fields end up empty, the erase, verify and blank-check handlers of
 * this form stop at their first guards until hardware and a device are selected again.
 */
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Drawing;
using System.IO.Ports;
using System.Windows.Forms;

namespace PICProg4U
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// 日本語化
		/// </summary>
		private void 日本語表示()
		{
			// MenuItem25 is the Japanese entry (relabelled further down), so it is disabled while
			// Japanese is active and the other language entries stay selectable. MenuItem37 is
			// relabelled, but its enabled state is not set here. MenuItem38 is enabled here but
			// set back to disabled on the method's last line, so it ends disabled.
			MenuItem25.Enabled = false;
			MenuItem32.Enabled = true;
			MenuItem36.Enabled = true;
			MenuItem18.Enabled = true;
            MenuItem38.Enabled = true;

			// Each control gets its own new Font at 8.25 points, the usual WinForms default size.
			// Setting this.Font first also covers child controls that never had a font of their
			// own. Only the device name label is made larger and bold.
			this.Font = new Font("MS UI Gothic", 8.25f);
			Panel2.Font = new Font("MS UI Gothic", 8.25f);
			デバイス名ラベル.Font = new Font("MS UI Gothic", 10, FontStyle.Bold);
			コードメモリサイズラベル.Font = new Font("MS UI Gothic", 8.25f);
			データメモリサイズラベル.Font = new Font("MS UI Gothic", 8.25f);
			デバイスＩＤラベル.Font = new Font("MS UI Gothic", 8.25f);
			リビジョン番号ラベル.Font = new Font("MS UI Gothic", 8.25f);
			ユーザーＩＤラベル.Font = new Font("MS UI Gothic", 8.25f);
			コンフィグワード１ラベル.Font = new Font("MS UI Gothic", 8.25f);
			コンフィグワード２ラベル.Font = new Font("MS UI Gothic", 8.25f);
			ＯＳＣＣＡＬラベル.Font = new Font("MS UI Gothic", 8.25f);
			ＯＳＣＣＡＬ２ラベル.Font = new Font("MS UI Gothic", 8.25f);
			種類を選択.Font = new Font("MS UI Gothic", 8.25f);
			デバイスを選択.Font = new Font("MS UI Gothic", 8.25f);
			ハードウェアの選択.Font = new Font("MS UI Gothic", 8.25f);
			ToolBar1.Font = new Font("MS UI Gothic", 8.25f);
			TabControl1.Font = new Font("MS UI Gothic", 8.25f);
			TabPage1.Font = new Font("MS UI Gothic", 8.25f);
			TabPage2.Font = new Font("MS UI Gothic", 8.25f);
			TabPage3.Font = new Font("MS UI Gothic", 8.25f);
			TabPage4.Font = new Font("MS UI Gothic", 8.25f);
			TabPage5.Font = new Font("MS UI Gothic", 8.25f);
			TabPage6.Font = new Font("MS UI Gothic", 8.25f);
			TabPage7.Font = new Font("MS UI Gothic", 8.25f);
			Label1.Font = new Font("MS UI Gothic", 8.25f);
			Label2.Font = new Font("MS UI Gothic", 8.25f);
			Label3.Font = new Font("MS UI Gothic", 8.25f);
			Label4.Font = new Font("MS UI Gothic", 8.25f);
			Label5.Font = new Font("MS UI Gothic", 8.25f);
			Label6.Font = new Font("MS UI Gothic", 8.25f);
			Label7.Font = new Font("MS UI Gothic", 8.25f);
			Label8.Font = new Font("MS UI Gothic", 8.25f);
			Label9.Font = new Font("MS UI Gothic", 8.25f);
			Label10.Font = new Font("MS UI Gothic", 8.25f);
			Label11.Font = new Font("MS UI Gothic", 8.25f);
			Label12.Font = new Font("MS UI Gothic", 8.25f);
			Label13.Font = new Font("MS UI Gothic", 8.25f);
			Label14.Font = new Font("MS UI Gothic", 8.25f);
			Label15.Font = new Font("MS UI Gothic", 8.25f);
			Label16.Font = new Font("MS UI Gothic", 8.25f);
			Label17.Font = new Font("MS UI Gothic", 8.25f);
			Label18.Font = new Font("MS UI Gothic", 8.25f);
			Label19.Font = new Font("MS UI Gothic", 8.25f);
			Label20.Font = new Font("MS UI Gothic", 8.25f);
			Label21.Font = new Font("MS UI Gothic", 8.25f);
			Label22.Font = new Font("MS UI Gothic", 8.25f);
			Label23.Font = new Font("MS UI Gothic", 8.25f);
			Label24.Font = new Font("MS UI Gothic", 8.25f);
			Label25.Font = new Font("MS UI Gothic", 8.25f);
			Label26.Font = new Font("MS UI Gothic", 8.25f);
			Label27.Font = new Font("MS UI Gothic", 8.25f);
			CalibrationBitsLabel.Font = new Font("MS UI Gothic", 8.25f);
			FcalLabel.Font = new Font("MS UI Gothic", 8.25f);
			PorLabel.Font = new Font("MS UI Gothic", 8.25f);
			BorLabel.Font = new Font("MS UI Gothic", 8.25f);
			WurLabel.Font = new Font("MS UI Gothic", 8.25f);
			LvdLabel.Font = new Font("MS UI Gothic", 8.25f);
			GroupBox1.Font = new Font("MS UI Gothic", 8.25f);
			
			TabPage1.Font = new Font("MS UI Gothic", 8.25f);
			TabPage2.Font = new Font("MS UI Gothic", 8.25f);
			TabPage3.Font = new Font("MS UI Gothic", 8.25f);
			TabPage4.Font = new Font("MS UI Gothic", 8.25f);
			TabPage5.Font = new Font("MS UI Gothic", 8.25f);
			TabPage6.Font = new Font("MS UI Gothic", 8.25f);
			TabPage7.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox1.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox2.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox3.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox4.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox5.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox6.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox7.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox8.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox9.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox10.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox11.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox12.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox13.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox14.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox15.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox16.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox17.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox18.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox19.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox20.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox21.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox22.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox23.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox24.Font = new Font("MS UI Gothic", 8.25f);
			ComboBox25.Font = new Font("MS UI Gothic", 8.25f);
			// The configuration memory box and the detail-information box get a different face
			// from every other control in this list.
			コンフィグメモリボックス.Font = new Font("MS Gothic", 8.25f);
			SettingsHardwareSelect.Font = new Font("MS UI Gothic", 8.25f);
			ComPortSelect.Font = new Font("MS UI Gothic", 8.25f);
			再検索.Font = new Font("MS UI Gothic", 8.25f);
			ＣＯＭポート手動選択.Font = new Font("MS UI Gothic", 8.25f);
			詳細情報.Font = new Font("MS Gothic", 8.25f);
			詳細情報クリアボタン.Font = new Font("MS UI Gothic", 8.25f);
			情報ボックス.Font = new Font("MS UI Gothic", 8.25f);
			チェックサムラベル.Font = new Font("MS UI Gothic", 8.25f);

			
			// The letter after & in each caption becomes that menu's keyboard access key and is
			// shown underlined. Captions are assigned one by one, so a new menu item needs its own
			// line here to be translated.
			MenuItem1.Text = "ファイル(&F)";
			OpenMenuItem.Text = "ファイルを開く(&O)";
			MenuItem11.Text = "名前をつけて保存(&S)";
			this.最近使ったファイル.Text = "最近使ったファイル(&R)";
			this.履歴をクリア.Text = "ファイル履歴をクリア(&C)";
			MenuItem14.Text = "最近使ったデバイス(&D)";
			this.デバイス履歴をクリア.Text = "デバイス履歴をクリア(&C)";
			MenuItem13.Text = "終了(&X)";
			MenuItem2.Text = "編集(&E)";
			MenuItem17.Text = "バッファをクリアする(&C)";
			MenuItem19.Text = "詳細情報をクリップボードにコピーする(&M)";
			MenuItem20.Text = "詳細情報をクリアする(&D)";
			MenuItem23.Text = "詳細情報をファイルに出力する(&O)";
			MenuItem3.Text = "プログラム(&P)";
			MenuItem26.Text = "すべて書き込む(&P)";
			MenuItem27.Text = "選択して書き込む(&W)";
			MenuItem28.Text = "プログラム(&P)";
			MenuItem29.Text = "ＥＥデータ(&D)";
			MenuItem30.Text = "コンフィグワード(&C)";
			MenuItem31.Text = "ユーザーＩＤ(&U)";
			MenuItem10.Text = "周波数補正値(&F)";
			this.ReadDeviceMenuItem.Text = "読み込む(&R)";
			MenuItem33.Text = "照合する(&V)";
			MenuItem34.Text = "ブランクチェック(&B)";
			MenuItem35.Text = "消去する(&E)";
			MenuItem4.Text = "設定(&S)";
			this.ReloadSettingsMenuItem.Text = "次回起動時に読み込む(&N)";
			this.LanguageSettingMenuItem.Text = "選択した言語(&L)";
			this.HardwareSettingMenuItem.Text = "選択したプログラマ(&P)";
			this.LastDeviceMenuItem.Text = "最後に使用したデバイス(&D)";
			this.LastHexFileMenuItem.Text = "最後に開いたHexファイル(&F)";
			MenuItem24.Text = "言語の選択(&L)";
			MenuItem25.Text = "日本語(&J)";
			MenuItem32.Text = "英語(&E)";
			MenuItem36.Text = "スペイン語(&S)";
			MenuItem18.Text = "中国語・簡体字(&C)";
			MenuItem37.Text = "ウクライナ語(&U)";
            MenuItem38.Text = "クロアチア語(&H)";
            MenuItem5.Text = "表示(&V)";
			MenuItem16.Text = "メモリウインドウを表示する(&M)";
			MenuItem22.Text = "デバイス情報（備考）を表示する(&D)";
			MenuItem6.Text = "ツール(&T)";
			MenuItem8.Text = "デバイス定義ファイルの編集";
			MenuItem9.Text = "コンフィグ定義ファイルの編集";
			MenuItem15.Text = "アルゴリズム定義ファイルの編集";
			MenuItem7.Text = "ヘルプ(&H)";
			this.HelpIndexMenuItem.Text = "目次(&I)";
			MenuItem21.Text = "PICProg4Uについて(&A)";

			
			// Only the toolbar tooltips are translated; the buttons get no caption text here.
			OpenToolBarButton.ToolTipText = "Hexファイルを開きます";
			ReadToolBarButton.ToolTipText = "デバイスから読み込みます";
			WriteToolBarButton.ToolTipText = "デバイスに書き込みます";
			VerifyToolBarButton.ToolTipText = "デバイスの内容を照合します";
			BlankCheckToolBarButton.ToolTipText = "デバイスがブランクかどうかチェックします";
			EraseToolBarButton.ToolTipText = "デバイスを消去します";

			
			// SetToolTip replaces any tip already attached to a control, so running this method
			// again after another language leaves one tip per control rather than stacking them.
			コンフィグワード１ラベル.Text = "コンフィグワード";
			ユーザーＩＤ１ラベル.Text = "ID1";
			デバイスＩＤラベル.Text = "デバイスＩＤ";
			ToolTip1.SetToolTip(this.デバイスＩＤラベル, "デバイスＩＤをもたない機種もあります");
			データメモリサイズラベル.Text = "ＥＥデータメモリ";
			// These two tooltips carry the units for the size labels: bytes for data memory, words
			// for program memory.
			ToolTip1.SetToolTip(this.データメモリサイズラベル, "単位は「バイト」です");
			コードメモリサイズラベル.Text = "プログラムメモリ";
			ToolTip1.SetToolTip(this.コードメモリサイズラベル, "単位は「ワード」です");
			デバイス名ラベル.Text = "デバイス名";
			データメモリラベル.Text = "▼　データメモリ　▼";
			ユーザーＩＤラベル.Text = "ユーザーＩＤ";
			ToolTip1.SetToolTip(this.ユーザーＩＤラベル, "ユーザーＩＤです");
			リビジョン番号ラベル.Text = "リビジョン番号";
			ToolTip1.SetToolTip(this.リビジョン番号ラベル, "リビジョン番号です");
			TabPage1.Text = "データメモリ";
			TabPage3.Text = "コンフィグメモリ";
			CalibrationBitsLabel.Text = "補正値ビット";
			ToolTip1.SetToolTip(this.CalibrationBitsLabel, "コンフィグメモリにおかれている補正値のビット");
			// WurCalibrationBox gets a tooltip only; its text is not changed anywhere in this
			// method.
			ToolTip1.SetToolTip(this.WurCalibrationBox, "ウェイクアップリセット電圧補正値のビット");
			WurLabel.Text = "WUR";
			Label27.Text = "ユーザーＩＤロケーション";
			Label26.Text = "コンフィグメモリ（テストメモリ）";
			ユーザーＩＤ８ラベル.Text = "ID8";
			ユーザーＩＤ７ラベル.Text = "ID7";
			ユーザーＩＤ６ラベル.Text = "ID6";
			ユーザーＩＤ５ラベル.Text = "ID5";
			ユーザーＩＤ４ラベル.Text = "ID4";
			ユーザーＩＤ３ラベル.Text = "ID3";
			ユーザーＩＤ２ラベル.Text = "ID2";
			PorLabel.Text = "POR";
			ToolTip1.SetToolTip(this.PorLabel, "パワーオンリセット電圧補正値のビット");
			FcalLabel.Text = "FCAL";
			ToolTip1.SetToolTip(this.FcalLabel, "内蔵クロック周波数補正値のビット");
			BorLabel.Text = "BOR";
			ToolTip1.SetToolTip(this.BorLabel, "ブラウンアウトリセット電圧補正値のビット");
			LvdLabel.Text = "LVD";
			ToolTip1.SetToolTip(this.LvdLabel, "低電圧検出電圧補正値のビット");
			TabPage2.Text = "コンフィグビット";
			TabPage5.Text = "オプション";
			GroupBox4.Text = "その他";
			二重起動を許可する.Text = "二重起動を許可する";
			ToolTip1.SetToolTip(this.二重起動を許可する, "PICProg4Uの複数の起動を許可します");
			GroupBox3.Text = "照合";
			VerifyProgramMemoryCheck.Text = "プログラムメモリ";
			ToolTip1.SetToolTip(this.VerifyProgramMemoryCheck, "プログラムメモリを照合します");
			VerifyDuringWriteCheck.Text = "書き込み中に照合";
			ToolTip1.SetToolTip(this.VerifyDuringWriteCheck, "書き込みながら照合します");
			VerifyAfterWriteCheck.Text = "書き込み後に照合";
			ToolTip1.SetToolTip(this.VerifyAfterWriteCheck, "すべてのデータを書き込んでから照合します");
			VerifyDataMemoryCheck.Text = "データメモリ";
			ToolTip1.SetToolTip(this.VerifyDataMemoryCheck, "データメモリを照合します");
			VerifyConfigWordCheck.Text = "コンフィグワード";
			ToolTip1.SetToolTip(this.VerifyConfigWordCheck, "コンフィギュレーションワードを照合します");
			VerifyUserIdCheck.Text = "ユーザーＩＤ";
			ToolTip1.SetToolTip(this.VerifyUserIdCheck, "ユーザーＩＤを照合します");
			GroupBox2.Text = "プログラム書き込み";
			WriteConfigWordCheck.Text = "コンフィグワード";
			ToolTip1.SetToolTip(this.WriteConfigWordCheck, "コンフィギュレーションワードを書き込みます");
			WriteDataMemoryCheck.Text = "データメモリ";
			ToolTip1.SetToolTip(this.WriteDataMemoryCheck, "データメモリ（ＥＥＰＲＯＭ）にデータを書き込みます");
			WriteProgramMemoryCheck.Text = "プログラムメモリ";
			ToolTip1.SetToolTip(this.WriteProgramMemoryCheck, "プログラムメモリにデータを書き込みます");
			WriteUserIdCheck.Text = "ユーザーＩＤ";
			ToolTip1.SetToolTip(this.WriteUserIdCheck, "ユーザーＩＤロケーションに書き込みます");
			EraseBeforeWriteCheck.Text = "書き込む前に消去";
			ToolTip1.SetToolTip(this.EraseBeforeWriteCheck, "プログラムを書き込む前にデバイスを消去します。通常はオンにしてください");
			ConfirmDeviceIdCheck.Text = "デバイスＩＤを確認";
			ToolTip1.SetToolTip(this.ConfirmDeviceIdCheck, "書き込む前にデバイスＩＤを確認します");
			GroupBox1.Text = "デバイスの消去";
			ラジオボタン消去.Text = "補正値も消去する";
			ToolTip1.SetToolTip(this.ラジオボタン消去, "補正値は永久に失われます(予備の補正値があればそれも失われます！)");
			ラジオボタン修正.Text = "補正値を変更する";
			ToolTip1.SetToolTip(this.ラジオボタン修正, "変更された補正値をデバイスの消去後、書き込みます。");
			ラジオボタンデフォルト.Text = "デフォルトの補正値";
			ToolTip1.SetToolTip(this.ラジオボタンデフォルト, "デバイスに書き込まれている補正値を消去後復元します。");
			チップ消去チェック.Text = "完全にバルク消去する";
			ToolTip1.SetToolTip(this.チップ消去チェック, "通常はオフにしてください。オンにするとユーザーＩＤ等が消去されます");
			ＢＧチェック.Text = "デフォルトのＢＧ補正値";
			ToolTip1.SetToolTip(this.ＢＧチェック, "通常はオンにしてください（工場出荷時の値が使用されます）。補正値を修正する場合はオフにします。");
			データ消去チェック.Text = "データメモリも消去する";
			ToolTip1.SetToolTip(this.データ消去チェック, "オフにするとデータメモリは消去されません。また、コンフィグ設定でデータメモリがプロテクトされていると消去できない機種があります");
			TabPage4.Text = "各種設定";

			TabPage7.Text = "ハードウェア";
			ＣＯＭポート手動選択.Text = "選択";
			ToolTip1.SetToolTip(this.ＣＯＭポート手動選択, "ＣＯＭポート番号を手動で選択します。通常は自動的に検出されます。");

			ComPortSelect.Text = "ＣＯＭポートの選択";
			再検索.Text = "再検索";
			ToolTip1.SetToolTip(this.再検索, "ハードウェアの再検索をおこないます。");

			// Clear comes before AddRange so that switching language repeatedly does not duplicate
			// entries. Entry 0 is a prompt rather than hardware, and Text is set to it. The main
			// hardware list below gets the same three entries in the same order, so the two lists
			// line up by index.
			SettingsHardwareSelect.Items.Clear();
			this.SettingsHardwareSelect.Items.AddRange(new object[] {
			"ハードウェアの選択",
			"ＲＣＤライタ",
			"ＪＤＭプログラマ"});
			this.SettingsHardwareSelect.Text = "ハードウェアの選択";

			TabPage6.Text = "詳細情報";
			詳細情報クリアボタン.Text = "詳細情報をクリア";
			チェックサムラベル.Text = "チェックサム";

			
			ハードウェアの選択.Items.Clear();
			this.ハードウェアの選択.Items.AddRange(new object[] {
			"ハードウェアの選択",
			"ＲＣＤライタ",
			"ＪＤＭプログラマ"});
			this.ハードウェアの選択.Text = "ハードウェアの選択";
			ToolTip1.SetToolTip(this.ハードウェアの選択, "ハードウェア（ライター）を選択します");
			ToolTip1.SetToolTip(this.ツールバー表示ボタン, "ツールバーのみの表示 / メモリウインドウ表示 の切り替え");

			// The device list is emptied and only its caption is restored, so the user must pick a
			// device type and a device again after a language switch.
			デバイスを選択.Items.Clear();

			種類を選択.Text = "デバイスの種類";
			ToolTip1.SetToolTip(this.種類を選択, "デバイスの種類を選択します");
			デバイスを選択.Text = "デバイスを選択";
			ToolTip1.SetToolTip(this.デバイスを選択, "デバイス名を選択します");


			this.Text = "PICProg4U 日本語版";

			// The code memory box is centred, and seven CR/LF pairs push the greeting down.
			// Module1.情報 is used briefly for the greeting text and is replaced by the status
			// message two lines later.
			コードメモリボックス.TextAlign = HorizontalAlignment.Center;

			Module1.情報 = "Yokoso!";
			this.コードメモリボックス.Text = "\r\n\r\n\r\n\r\n\r\n\r\n\r\n" + Module1.情報;
			// The background key and Module1.情報 are set before 情報ボックス更新 and 詳細情報更新 are called, the
			// same order used everywhere else in the form.
			Module1.情報ボックス背景色 = "情報";
			Module1.情報 = "PICProg4U 日本語版";
			this.情報ボックス更新();
			this.詳細情報更新();

			// With these two fields blank, the erase, verify and blank-check handlers stop at
			// their first guards until new selections are made. The three output-off calls follow
			// this reset.
			Module1.プログラマ = "";
			Module1.デバイス名 = "";
			Module1.Ｖｐｐオフ();
			Module1.クロックオフ();
			Module1.データ出力オフ();
			MenuItem38.Enabled = false;
		}
	}
}
