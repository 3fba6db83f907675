/*
 * Defines the program's only window and its entry point: Main runs a Form1 on the Windows Forms
 * message loop. The constructor wires the Load and Closing handlers and then calls
 * InitializeComponent, which builds a toolbar, a main menu, two device-selection combo boxes, a
 * read-only info text box, three tab pages of configuration combo boxes (most start disabled) and
 * rows of status labels. Dispose releases the component container that owns the tooltip and the
 * image list.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;


namespace PICProg4U
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		
		#region "プロジェクト 'Form1' が 'Dispose' をオーバーライドしている状態を無効にするコードです。"
		
		// Form は、コンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
		[STAThread()]public static void Main()
		{
			// Application.Run blocks until this form closes. STAThread is required because Windows
			// Forms and its file dialogs need a single-threaded apartment.
			Application.Run(new Form1());
		}
		protected override void Dispose(bool disposing)
		{
			// Components are released only on explicit disposal; when called from the finalizer
			// (disposing false), only the base cleanup runs.
			if (disposing) {
				// components stays null if disposal happens before InitializeComponent has created
				// it.
				if ((components != null)) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		#endregion
		
		#region "フォームの初期化コードです。"
		
		/// <summary>
		/// The toolbar button ImageIndex values point into ImageList1, whose images load from the
		/// form's resources by key. The Suspend/ResumeLayout pairs stop layout from running while
		/// each control is added.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			this.MainMenu1 = new MainMenu();
			this.MenuItem3 = new MenuItem();
			this.MenuItem4 = new MenuItem();
			this.MenuItem5 = new MenuItem();
			this.MenuItem7 = new MenuItem();
			this.MenuItem9 = new MenuItem();
			this.ToolTip1 = new ToolTip(this.components);
			this.ImageList1 = new ImageList(this.components);
			this.デバイスＩＤラベル = new Label();
			this.Label25 = new Label();
			this.メモリタイプラベル = new Label();
			this.コンフィグワード２ラベル = new Label();
			this.コンフィグワード１ラベル = new Label();
			this.ＯＳＣＣＡＬ２ラベル = new Label();
			this.リビジョン番号ラベル = new Label();
			this.Label21 = new Label();
			this.Label22 = new Label();
			this.Label23 = new Label();
			this.Label24 = new Label();
			this.Label17 = new Label();
			this.Label18 = new Label();
			this.Label19 = new Label();
			this.Label20 = new Label();
			this.Label13 = new Label();
			this.Label14 = new Label();
			this.Label15 = new Label();
			this.ComboBox7 = new ComboBox();
			this.ComboBox1 = new ComboBox();
			this.ComboBox8 = new ComboBox();
			this.ComboBox9 = new ComboBox();
			this.ComboBox10 = new ComboBox();
			this.ComboBox11 = new ComboBox();
			this.ComboBox12 = new ComboBox();
			this.Label1 = new Label();
			this.Label6 = new Label();
			this.Label2 = new Label();
			this.Label7 = new Label();
			this.Label3 = new Label();
			this.Label8 = new Label();
			this.Label4 = new Label();
			this.Label9 = new Label();
			this.Label5 = new Label();
			this.Label10 = new Label();
			this.Label11 = new Label();
			this.ComboBox2 = new ComboBox();
			this.Label16 = new Label();
			this.ComboBox13 = new ComboBox();
			this.ComboBox14 = new ComboBox();
			this.ComboBox15 = new ComboBox();
			this.ComboBox16 = new ComboBox();
			this.ComboBox17 = new ComboBox();
			this.ComboBox18 = new ComboBox();
			this.Label12 = new Label();
			this.ComboBox19 = new ComboBox();
			this.ComboBox20 = new ComboBox();
			this.ComboBox21 = new ComboBox();
			this.ComboBox22 = new ComboBox();
			this.ComboBox23 = new ComboBox();
			this.ComboBox24 = new ComboBox();
			this.Panel2 = new Panel();
			this.TabControl1 = new TabControl();
			this.TabPage1 = new TabPage();
			this.ComboBox25 = new ComboBox();
			this.TabPage2 = new TabPage();
			this.TabPage3 = new TabPage();
			this.ToolBar1 = new ToolBar();
			this.ToolBarButton1 = new ToolBarButton();
			this.ToolBarButton2 = new ToolBarButton();
			this.ToolBarButton3 = new ToolBarButton();
			this.ToolBarButton4 = new ToolBarButton();
			this.MenuItem1 = new MenuItem();
			this.MenuItem2 = new MenuItem();
			this.MenuItem6 = new MenuItem();
			this.MenuItem8 = new MenuItem();
			this.デバイス名ラベル = new Label();
			this.コードメモリサイズラベル = new Label();
			this.データメモリサイズラベル = new Label();
			this.ＯＳＣＣＡＬラベル = new Label();
			this.情報ボックス = new TextBox();
			this.OpenFileDialog1 = new OpenFileDialog();
			this.デバイスを選択 = new ComboBox();
			this.種類を選択 = new ComboBox();
			this.デバイスＩＤ１ラベル = new Label();
			this.コードメモリサイズラベル１ = new Label();
			this.ＯＳＣＣＡＬラベル１ = new Label();
			this.ROMサイズラベル = new Label();
			this.クラスＩＤラベル = new Label();
			this.メインクロックラベル = new Label();
			this.PLLアクティブラベル = new Label();
			this.プログラムボタン = new ToolBarButton();
			this.データメモリラベル = new Label();
			this.OpenFileDialogHex = new OpenFileDialog();
			this.TabControl1.SuspendLayout();
			this.TabPage1.SuspendLayout();
			this.TabPage2.SuspendLayout();
			this.TabPage3.SuspendLayout();
			this.SuspendLayout();
			//
			//MainMenu1
			//
			this.MainMenu1.MenuItems.AddRange(new MenuItem[] {
				this.MenuItem3
			});
			//
			//MenuItem3
			//
			this.MenuItem3.Index = 0;
			this.MenuItem3.MenuItems.AddRange(new MenuItem[] {
				this.MenuItem4,
				this.MenuItem5,
				this.MenuItem7,
				this.MenuItem9
			});
			this.MenuItem3.Text = "機能";
			//
			//MenuItem4
			//
			this.MenuItem4.Index = 0;
			this.MenuItem4.Text = "ファイル読み込み";
			//
			//MenuItem5
			//
			this.MenuItem5.Index = 1;
			this.MenuItem5.Text = "デバイスチェック";
			//
			//MenuItem7
			//
			this.MenuItem7.Index = 2;
			this.MenuItem7.Text = "BLANK チェック";
			//
			//MenuItem9
			//
			this.MenuItem9.Index = 3;
			//
			//ImageList1
			//
			this.ImageList1.ImageSize = new System.Drawing.Size(20, 20);
			this.ImageList1.ImageStream = (ImageListStreamer)resources.GetObject("ImageList1.ImageStream");
			this.ImageList1.TransparentColor = System.Drawing.Color.White;
			//
			//デバイスＩＤラベル
			//
			this.デバイスＩＤラベル.BorderStyle = BorderStyle.FixedSingle;
			this.デバイスＩＤラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.デバイスＩＤラベル.Location = new System.Drawing.Point(208, 472);
			this.デバイスＩＤラベル.Name = "デバイスＩＤラベル";
			this.デバイスＩＤラベル.Size = new System.Drawing.Size(88, 24);
			this.デバイスＩＤラベル.TabIndex = 1041;
			this.デバイスＩＤラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label25
			//
			this.Label25.BackColor = System.Drawing.SystemColors.Control;
			this.Label25.BorderStyle = BorderStyle.FixedSingle;
			this.Label25.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label25.ForeColor = System.Drawing.Color.Blue;
			this.Label25.Location = new System.Drawing.Point(24, 440);
			this.Label25.Name = "Label25";
			this.Label25.Size = new System.Drawing.Size(176, 24);
			this.Label25.TabIndex = 96;
			this.Label25.Text = "ＯＳＣＣＡＬ";
			this.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//メモリタイプラベル
			//
			this.メモリタイプラベル.BorderStyle = BorderStyle.FixedSingle;
			this.メモリタイプラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.メモリタイプラベル.Location = new System.Drawing.Point(112, 472);
			this.メモリタイプラベル.Name = "メモリタイプラベル";
			this.メモリタイプラベル.Size = new System.Drawing.Size(88, 24);
			this.メモリタイプラベル.TabIndex = 1043;
			this.メモリタイプラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//コンフィグワード２ラベル
			//
			this.コンフィグワード２ラベル.BorderStyle = BorderStyle.FixedSingle;
			this.コンフィグワード２ラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.コンフィグワード２ラベル.Location = new System.Drawing.Point(200, 472);
			this.コンフィグワード２ラベル.Name = "コンフィグワード２ラベル";
			this.コンフィグワード２ラベル.Size = new System.Drawing.Size(88, 24);
			this.コンフィグワード２ラベル.TabIndex = 1047;
			this.コンフィグワード２ラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//コンフィグワード１ラベル
			//
			this.コンフィグワード１ラベル.BorderStyle = BorderStyle.FixedSingle;
			this.コンフィグワード１ラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.コンフィグワード１ラベル.Location = new System.Drawing.Point(296, 472);
			this.コンフィグワード１ラベル.Name = "コンフィグワード１ラベル";
			this.コンフィグワード１ラベル.Size = new System.Drawing.Size(88, 24);
			this.コンフィグワード１ラベル.TabIndex = 1045;
			this.コンフィグワード１ラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ＯＳＣＣＡＬ２ラベル
			//
			this.ＯＳＣＣＡＬ２ラベル.BackColor = System.Drawing.SystemColors.Control;
			this.ＯＳＣＣＡＬ２ラベル.BorderStyle = BorderStyle.FixedSingle;
			this.ＯＳＣＣＡＬ２ラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ＯＳＣＣＡＬ２ラベル.ForeColor = System.Drawing.Color.Blue;
			this.ＯＳＣＣＡＬ２ラベル.Location = new System.Drawing.Point(392, 440);
			this.ＯＳＣＣＡＬ２ラベル.Name = "ＯＳＣＣＡＬ２ラベル";
			this.ＯＳＣＣＡＬ２ラベル.Size = new System.Drawing.Size(176, 24);
			this.ＯＳＣＣＡＬ２ラベル.TabIndex = 98;
			this.ＯＳＣＣＡＬ２ラベル.Text = "リビジョン番号";
			this.ＯＳＣＣＡＬ２ラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//リビジョン番号ラベル
			//
			this.リビジョン番号ラベル.BorderStyle = BorderStyle.FixedSingle;
			this.リビジョン番号ラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.リビジョン番号ラベル.Location = new System.Drawing.Point(392, 472);
			this.リビジョン番号ラベル.Name = "リビジョン番号ラベル";
			this.リビジョン番号ラベル.Size = new System.Drawing.Size(176, 24);
			this.リビジョン番号ラベル.TabIndex = 1051;
			this.リビジョン番号ラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label21
			//
			this.Label21.BackColor = System.Drawing.SystemColors.Control;
			this.Label21.BorderStyle = BorderStyle.FixedSingle;
			this.Label21.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label21.ForeColor = System.Drawing.Color.Blue;
			this.Label21.Location = new System.Drawing.Point(24, 168);
			this.Label21.Name = "Label21";
			this.Label21.Size = new System.Drawing.Size(280, 24);
			this.Label21.TabIndex = 1150;
			this.Label21.Text = "OSCCAL 設定";
			this.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label22
			//
			this.Label22.BackColor = System.Drawing.SystemColors.Control;
			this.Label22.BorderStyle = BorderStyle.FixedSingle;
			this.Label22.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label22.ForeColor = System.Drawing.Color.Blue;
			this.Label22.Location = new System.Drawing.Point(304, 168);
			this.Label22.Name = "Label22";
			this.Label22.Size = new System.Drawing.Size(264, 24);
			this.Label22.TabIndex = 1151;
			this.Label22.Text = "コードプロテクト設定";
			this.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label23
			//
			this.Label23.BackColor = System.Drawing.SystemColors.Control;
			this.Label23.BorderStyle = BorderStyle.FixedSingle;
			this.Label23.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label23.ForeColor = System.Drawing.Color.Blue;
			this.Label23.Location = new System.Drawing.Point(24, 208);
			this.Label23.Name = "Label23";
			this.Label23.Size = new System.Drawing.Size(168, 24);
			this.Label23.TabIndex = 1152;
			this.Label23.Text = "OSCCAL IOSC";
			this.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label24
			//
			this.Label24.BackColor = System.Drawing.SystemColors.Control;
			this.Label24.BorderStyle = BorderStyle.FixedSingle;
			this.Label24.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label24.ForeColor = System.Drawing.Color.Blue;
			this.Label24.Location = new System.Drawing.Point(24, 248);
			this.Label24.Name = "Label24";
			this.Label24.Size = new System.Drawing.Size(168, 24);
			this.Label24.TabIndex = 1153;
			this.Label24.Text = "OSCCAL ROSC";
			this.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label17
			//
			this.Label17.BackColor = System.Drawing.SystemColors.Control;
			this.Label17.BorderStyle = BorderStyle.FixedSingle;
			this.Label17.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label17.ForeColor = System.Drawing.Color.Blue;
			this.Label17.Location = new System.Drawing.Point(24, 8);
			this.Label17.Name = "Label17";
			this.Label17.Size = new System.Drawing.Size(168, 24);
			this.Label17.TabIndex = 1154;
			this.Label17.Text = "コードプロテクト";
			this.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label18
			//
			this.Label18.BackColor = System.Drawing.SystemColors.Control;
			this.Label18.BorderStyle = BorderStyle.FixedSingle;
			this.Label18.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label18.ForeColor = System.Drawing.Color.Blue;
			this.Label18.Location = new System.Drawing.Point(24, 48);
			this.Label18.Name = "Label18";
			this.Label18.Size = new System.Drawing.Size(168, 24);
			this.Label18.TabIndex = 1155;
			this.Label18.Text = "OSC モード";
			this.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label19
			//
			this.Label19.BackColor = System.Drawing.SystemColors.Control;
			this.Label19.BorderStyle = BorderStyle.FixedSingle;
			this.Label19.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label19.ForeColor = System.Drawing.Color.Blue;
			this.Label19.Location = new System.Drawing.Point(24, 88);
			this.Label19.Name = "Label19";
			this.Label19.Size = new System.Drawing.Size(168, 24);
			this.Label19.TabIndex = 1156;
			this.Label19.Text = "OSC 入力範囲";
			this.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label20
			//
			this.Label20.BackColor = System.Drawing.SystemColors.Control;
			this.Label20.BorderStyle = BorderStyle.FixedSingle;
			this.Label20.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label20.ForeColor = System.Drawing.Color.Blue;
			this.Label20.Location = new System.Drawing.Point(24, 128);
			this.Label20.Name = "Label20";
			this.Label20.Size = new System.Drawing.Size(168, 24);
			this.Label20.TabIndex = 1157;
			this.Label20.Text = "MCLRE 設定";
			this.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label13
			//
			this.Label13.BackColor = System.Drawing.SystemColors.Control;
			this.Label13.BorderStyle = BorderStyle.FixedSingle;
			this.Label13.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label13.ForeColor = System.Drawing.Color.Blue;
			this.Label13.Location = new System.Drawing.Point(360, 48);
			this.Label13.Name = "Label13";
			this.Label13.Size = new System.Drawing.Size(152, 24);
			this.Label13.TabIndex = 1158;
			this.Label13.Text = "BODEN 設定";
			this.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label14
			//
			this.Label14.BackColor = System.Drawing.SystemColors.Control;
			this.Label14.BorderStyle = BorderStyle.FixedSingle;
			this.Label14.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label14.ForeColor = System.Drawing.Color.Blue;
			this.Label14.Location = new System.Drawing.Point(504, 48);
			this.Label14.Name = "Label14";
			this.Label14.Size = new System.Drawing.Size(152, 24);
			this.Label14.TabIndex = 1159;
			this.Label14.Text = "EC PLL 設定";
			this.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label15
			//
			this.Label15.BackColor = System.Drawing.SystemColors.Control;
			this.Label15.BorderStyle = BorderStyle.FixedSingle;
			this.Label15.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label15.ForeColor = System.Drawing.Color.Blue;
			this.Label15.Location = new System.Drawing.Point(360, 88);
			this.Label15.Name = "Label15";
			this.Label15.Size = new System.Drawing.Size(152, 24);
			this.Label15.TabIndex = 1160;
			this.Label15.Text = "CCP (RB2) 設定";
			this.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ComboBox7
			//
			this.ComboBox7.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox7.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox7.Enabled = false;
			this.ComboBox7.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox7.Items.AddRange(new object[] {
				"4 MHz",
				"2 MHz",
				"1 MHz",
				"500 KHz",
				"250 KHz",
				"125 KHz",
				"62.5 KHz"
			});
			this.ComboBox7.Location = new System.Drawing.Point(24, 72);
			this.ComboBox7.Name = "ComboBox7";
			this.ComboBox7.Size = new System.Drawing.Size(136, 23);
			this.ComboBox7.TabIndex = 1171;
			this.ComboBox7.SelectedIndexChanged += new System.EventHandler(this.ComboBox7_SelectedIndexChanged);
			//
			//ComboBox1
			//
			this.ComboBox1.BackColor = System.Drawing.SystemColors.Window;
			this.ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox1.Enabled = false;
			this.ComboBox1.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox1.Items.AddRange(new object[] {
				"Off (05h/08h)",
				"0200h-3fffh code protected (04h/09h)",
				"2100h-3fffh code protected (03h/0ah)",
				"3000h-3fffh code protected (02h/0bh)",
				"Entire program memory code protected (01h/0ch)",
				"Entire program memory code protected 00h"
			});
			this.ComboBox1.Location = new System.Drawing.Point(304, 112);
			this.ComboBox1.Name = "ComboBox1";
			this.ComboBox1.Size = new System.Drawing.Size(256, 23);
			this.ComboBox1.TabIndex = 1172;
			//
			//ComboBox8
			//
			this.ComboBox8.BackColor = System.Drawing.SystemColors.Window;
			this.ComboBox8.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox8.Enabled = false;
			this.ComboBox8.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox8.Items.AddRange(new object[] {
				"Fosc内部クロック18_ODで動作"
			});
			this.ComboBox8.Location = new System.Drawing.Point(24, 32);
			this.ComboBox8.Name = "ComboBox8";
			this.ComboBox8.Size = new System.Drawing.Size(248, 23);
			this.ComboBox8.TabIndex = 1177;
			this.ComboBox8.SelectedIndexChanged += new System.EventHandler(this.ComboBox8_SelectedIndexChanged);
			//
			//ComboBox9
			//
			this.ComboBox9.BackColor = System.Drawing.SystemColors.Window;
			this.ComboBox9.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox9.Enabled = false;
			this.ComboBox9.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox9.Items.AddRange(new object[] {
				"MCLR デジタル入力 RA5"
			});
			this.ComboBox9.Location = new System.Drawing.Point(24, 192);
			this.ComboBox9.Name = "ComboBox9";
			this.ComboBox9.Size = new System.Drawing.Size(216, 23);
			this.ComboBox9.TabIndex = 1178;
			this.ComboBox9.SelectedIndexChanged += new System.EventHandler(this.ComboBox9_SelectedIndexChanged);
			//
			//ComboBox10
			//
			this.ComboBox10.BackColor = System.Drawing.SystemColors.Window;
			this.ComboBox10.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox10.Enabled = false;
			this.ComboBox10.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox10.Items.AddRange(new object[] {
				"50 mV to 1.8V"
			});
			this.ComboBox10.Location = new System.Drawing.Point(16, 24);
			this.ComboBox10.Name = "ComboBox10";
			this.ComboBox10.Size = new System.Drawing.Size(80, 23);
			this.ComboBox10.TabIndex = 1181;
			this.ComboBox10.SelectedIndexChanged += new System.EventHandler(this.ComboBox10_SelectedIndexChanged);
			//
			//ComboBox11
			//
			this.ComboBox11.BackColor = System.Drawing.SystemColors.Window;
			this.ComboBox11.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox11.Enabled = false;
			this.ComboBox11.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox11.Items.AddRange(new object[] {
				"BOR Disable"
			});
			this.ComboBox11.Location = new System.Drawing.Point(360, 72);
			this.ComboBox11.Name = "ComboBox11";
			this.ComboBox11.Size = new System.Drawing.Size(104, 23);
			this.ComboBox11.TabIndex = 1182;
			this.ComboBox11.SelectedIndexChanged += new System.EventHandler(this.ComboBox11_SelectedIndexChanged);
			//
			//ComboBox12
			//
			this.ComboBox12.BackColor = System.Drawing.SystemColors.Window;
			this.ComboBox12.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox12.Enabled = false;
			this.ComboBox12.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox12.Items.AddRange(new object[] {
				"OPEN/CLOSE(for oscilator accuracy improvements)"
			});
			this.ComboBox12.Location = new System.Drawing.Point(504, 72);
			this.ComboBox12.Name = "ComboBox12";
			this.ComboBox12.Size = new System.Drawing.Size(160, 23);
			this.ComboBox12.TabIndex = 1183;
			this.ComboBox12.SelectedIndexChanged += new System.EventHandler(this.ComboBox12_SelectedIndexChanged);
			//
			//Label1
			//
			this.Label1.BackColor = System.Drawing.SystemColors.Control;
			this.Label1.BorderStyle = BorderStyle.FixedSingle;
			this.Label1.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label1.ForeColor = System.Drawing.Color.Blue;
			this.Label1.Location = new System.Drawing.Point(8, 8);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(128, 24);
			this.Label1.TabIndex = 1184;
			this.Label1.Text = "Vdd の範囲";
			this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label6
			//
			this.Label6.BackColor = System.Drawing.SystemColors.Control;
			this.Label6.BorderStyle = BorderStyle.FixedSingle;
			this.Label6.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label6.ForeColor = System.Drawing.Color.Blue;
			this.Label6.Location = new System.Drawing.Point(160, 8);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(120, 24);
			this.Label6.TabIndex = 1185;
			this.Label6.Text =  "Vdd の範囲 (V)";
			this.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label2
			//
			this.Label2.BackColor = System.Drawing.SystemColors.Control;
			this.Label2.BorderStyle = BorderStyle.FixedSingle;
			this.Label2.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label2.ForeColor = System.Drawing.Color.Blue;
			this.Label2.Location = new System.Drawing.Point(24, 48);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(128, 24);
			this.Label2.TabIndex = 1186;
			this.Label2.Text = "OSC";
			this.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label7
			//
			this.Label7.BackColor = System.Drawing.SystemColors.Control;
			this.Label7.BorderStyle = BorderStyle.FixedSingle;
			this.Label7.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label7.ForeColor = System.Drawing.Color.Blue;
			this.Label7.Location = new System.Drawing.Point(24, 88);
			this.Label7.Name = "Label7";
			this.Label7.Size = new System.Drawing.Size(128, 24);
			this.Label7.TabIndex = 1187;
			this.Label7.Text = "FOSC (Hz)";
			this.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label3
			//
			this.Label3.BackColor = System.Drawing.SystemColors.Control;
			this.Label3.BorderStyle = BorderStyle.FixedSingle;
			this.Label3.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label3.ForeColor = System.Drawing.Color.Blue;
			this.Label3.Location = new System.Drawing.Point(24, 128);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(128, 24);
			this.Label3.TabIndex = 1188;
			this.Label3.Text = "WATCHDOG";
			this.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label8
			//
			this.Label8.BackColor = System.Drawing.SystemColors.Control;
			this.Label8.BorderStyle = BorderStyle.FixedSingle;
			this.Label8.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label8.ForeColor = System.Drawing.Color.Blue;
			this.Label8.Location = new System.Drawing.Point(160, 128);
			this.Label8.Name = "Label8";
			this.Label8.Size = new System.Drawing.Size(120, 24);
			this.Label8.TabIndex = 1189;
			this.Label8.Text = "有効";
			this.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label4
			//
			this.Label4.BackColor = System.Drawing.SystemColors.Control;
			this.Label4.BorderStyle = BorderStyle.FixedSingle;
			this.Label4.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label4.ForeColor = System.Drawing.Color.Blue;
			this.Label4.Location = new System.Drawing.Point(16, 208);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(128, 24);
			this.Label4.TabIndex = 1190;
			this.Label4.Text = "MCLR";
			this.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label9
			//
			this.Label9.BackColor = System.Drawing.SystemColors.Control;
			this.Label9.BorderStyle = BorderStyle.FixedSingle;
			this.Label9.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label9.ForeColor = System.Drawing.Color.Blue;
			this.Label9.Location = new System.Drawing.Point(16, 248);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(128, 24);
			this.Label9.TabIndex = 1191;
			this.Label9.Text = "VDD (V)";
			this.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label5
			//
			this.Label5.BackColor = System.Drawing.SystemColors.Control;
			this.Label5.BorderStyle = BorderStyle.FixedSingle;
			this.Label5.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label5.ForeColor = System.Drawing.Color.Blue;
			this.Label5.Location = new System.Drawing.Point(200, 128);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(176, 24);
			this.Label5.TabIndex = 1192;
			this.Label5.Text = "デザイン提供";
			this.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label10
			//
			this.Label10.BackColor = System.Drawing.SystemColors.Control;
			this.Label10.BorderStyle = BorderStyle.FixedSingle;
			this.Label10.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label10.ForeColor = System.Drawing.Color.Blue;
			this.Label10.Location = new System.Drawing.Point(16, 288);
			this.Label10.Name = "Label10";
			this.Label10.Size = new System.Drawing.Size(168, 24);
			this.Label10.TabIndex = 1193;
			this.Label10.Text = "独自の POR";
			this.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//Label11
			//
			this.Label11.BackColor = System.Drawing.SystemColors.Control;
			this.Label11.BorderStyle = BorderStyle.FixedSingle;
			this.Label11.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label11.ForeColor = System.Drawing.Color.Blue;
			this.Label11.Location = new System.Drawing.Point(400, 8);
			this.Label11.Name = "Label11";
			this.Label11.Size = new System.Drawing.Size(168, 24);
			this.Label11.TabIndex = 1194;
			this.Label11.Text = "1.8 V で V_";
			this.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ComboBox2
			//
			this.ComboBox2.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox2.Enabled = false;
			this.ComboBox2.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox2.Items.AddRange(new object[] {
				"Intnetnal oscillator block",
				"Enabled"
			});
			this.ComboBox2.Location = new System.Drawing.Point(24, 112);
			this.ComboBox2.Name = "ComboBox2";
			this.ComboBox2.Size = new System.Drawing.Size(232, 23);
			this.ComboBox2.TabIndex = 1206;
			//
			//Label16
			//
			this.Label16.BackColor = System.Drawing.SystemColors.Control;
			this.Label16.BorderStyle = BorderStyle.FixedSingle;
			this.Label16.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label16.ForeColor = System.Drawing.Color.Blue;
			this.Label16.Location = new System.Drawing.Point(360, 128);
			this.Label16.Name = "Label16";
			this.Label16.Size = new System.Drawing.Size(152, 24);
			this.Label16.TabIndex = 1187;
			this.Label16.Text = "BOR Output";
			this.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ComboBox13
			//
			this.ComboBox13.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox13.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox13.Enabled = false;
			this.ComboBox13.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox13.Items.AddRange(new object[] {
				"RB2 in the RB2 position/ RA5 in the RB5 position"
			});
			this.ComboBox13.Location = new System.Drawing.Point(360, 112);
			this.ComboBox13.Name = "ComboBox13";
			this.ComboBox13.Size = new System.Drawing.Size(152, 23);
			this.ComboBox13.TabIndex = 1207;
			this.ComboBox13.SelectedIndexChanged += new System.EventHandler(this.ComboBox13_SelectedIndexChanged);
			//
			//ComboBox14
			//
			this.ComboBox14.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox14.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox14.Enabled = false;
			this.ComboBox14.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox14.Items.AddRange(new object[] {
				"OSC2, RB5"
			});
			this.ComboBox14.Location = new System.Drawing.Point(536, 128);
			this.ComboBox14.Name = "ComboBox14";
			this.ComboBox14.Size = new System.Drawing.Size(128, 23);
			this.ComboBox14.TabIndex = 1208;
			this.ComboBox14.SelectedIndexChanged += new System.EventHandler(this.ComboBox14_SelectedIndexChanged);
			//
			//ComboBox15
			//
			this.ComboBox15.BackColor = System.Drawing.SystemColors.Window;
			this.ComboBox15.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox15.Enabled = false;
			this.ComboBox15.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox15.Items.AddRange(new object[] {
				"14.318MHz",
				"7.159MHz"
			});
			this.ComboBox15.Location = new System.Drawing.Point(24, 152);
			this.ComboBox15.Name = "ComboBox15";
			this.ComboBox15.Size = new System.Drawing.Size(168, 23);
			this.ComboBox15.TabIndex = 1211;
			this.ComboBox15.SelectedIndexChanged += new System.EventHandler(this.ComboBox15_SelectedIndexChanged);
			//
			//ComboBox16
			//
			this.ComboBox16.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox16.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox16.Enabled = false;
			this.ComboBox16.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox16.Items.AddRange(new object[] {
				"14.318MHz",
				"7.159MHz"
			});
			this.ComboBox16.Location = new System.Drawing.Point(24, 152);
			this.ComboBox16.Name = "ComboBox16";
			this.ComboBox16.Size = new System.Drawing.Size(168, 23);
			this.ComboBox16.TabIndex = 1212;
			this.ComboBox16.SelectedIndexChanged += new System.EventHandler(this.ComboBox16_SelectedIndexChanged);
			//
			//ComboBox17
			//
			this.ComboBox17.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox17.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox17.Enabled = false;
			this.ComboBox17.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox17.Items.AddRange(new object[] {
				"2048",
				"512",
				"256",
				"128",
				"64",
				"32",
				"16",
				"8",
				"4",
				"2",
				"1"
			});
			this.ComboBox17.Location = new System.Drawing.Point(360, 152);
			this.ComboBox17.Name = "ComboBox17";
			this.ComboBox17.Size = new System.Drawing.Size(104, 23);
			this.ComboBox17.TabIndex = 1213;
			this.ComboBox17.SelectedIndexChanged += new System.EventHandler(this.ComboBox17_SelectedIndexChanged);
			//
			//ComboBox18
			//
			this.ComboBox18.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox18.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox18.Enabled = false;
			this.ComboBox18.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox18.Items.AddRange(new object[] {
				"RB3 is I/O"
			});
			this.ComboBox18.Location = new System.Drawing.Point(360, 32);
			this.ComboBox18.Name = "ComboBox18";
			this.ComboBox18.Size = new System.Drawing.Size(304, 23);
			this.ComboBox18.TabIndex = 1214;
			this.ComboBox18.SelectedIndexChanged += new System.EventHandler(this.ComboBox18_SelectedIndexChanged);
			//
			//Label12
			//
			this.Label12.BackColor = System.Drawing.SystemColors.Control;
			this.Label12.BorderStyle = BorderStyle.FixedSingle;
			this.Label12.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.Label12.ForeColor = System.Drawing.Color.Blue;
			this.Label12.Location = new System.Drawing.Point(408, 8);
			this.Label12.Name = "Label12";
			this.Label12.Size = new System.Drawing.Size(136, 24);
			this.Label12.TabIndex = 1215;
			this.Label12.Text = "～ (V)";
			this.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ComboBox19
			//
			this.ComboBox19.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox19.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox19.Enabled = false;
			this.ComboBox19.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox19.Items.AddRange(new object[] {
				"2048",
				"512",
				"256",
				"128",
				"64",
				"32",
				"16",
				"8",
				"4",
				"2",
				"1"
			});
			this.ComboBox19.Location = new System.Drawing.Point(24, 192);
			this.ComboBox19.Name = "ComboBox19";
			this.ComboBox19.Size = new System.Drawing.Size(184, 23);
			this.ComboBox19.TabIndex = 1216;
			this.ComboBox19.SelectedIndexChanged += new System.EventHandler(this.ComboBox19_SelectedIndexChanged);
			//
			//ComboBox20
			//
			this.ComboBox20.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox20.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox20.Enabled = false;
			this.ComboBox20.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox20.Items.AddRange(new object[] {
				"2048",
				"512",
				"256",
				"128",
				"64",
				"32",
				"16",
				"8",
				"4",
				"2",
				"1"
			});
			this.ComboBox20.Location = new System.Drawing.Point(504, 152);
			this.ComboBox20.Name = "ComboBox20";
			this.ComboBox20.Size = new System.Drawing.Size(160, 23);
			this.ComboBox20.TabIndex = 1217;
			this.ComboBox20.SelectedIndexChanged += new System.EventHandler(this.ComboBox20_SelectedIndexChanged);
			//
			//ComboBox21
			//
			this.ComboBox21.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox21.Items.AddRange(new object[] {
				"2048",
				"512",
				"256",
				"128",
				"64",
				"32",
				"16",
				"8",
				"4",
				"2",
				"1"
			});
			this.ComboBox21.Location = new System.Drawing.Point(536, 32);
			this.ComboBox21.Name = "ComboBox21";
			this.ComboBox21.Size = new System.Drawing.Size(120, 23);
			this.ComboBox21.TabIndex = 1219;
			this.ComboBox21.SelectedIndexChanged += new System.EventHandler(this.ComboBox21_SelectedIndexChanged);
			//
			//ComboBox22
			//
			this.ComboBox22.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox22.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox22.Enabled = false;
			this.ComboBox22.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox22.Items.AddRange(new object[] {
				"RB3 in RB3 position/ RA5 in the RB4 position"
			});
			this.ComboBox22.Location = new System.Drawing.Point(504, 112);
			this.ComboBox22.Name = "ComboBox22";
			this.ComboBox22.Size = new System.Drawing.Size(160, 23);
			this.ComboBox22.TabIndex = 1220;
			this.ComboBox22.SelectedIndexChanged += new System.EventHandler(this.ComboBox22_SelectedIndexChanged);
			//
			//ComboBox23
			//
			this.ComboBox23.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox23.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox23.Enabled = false;
			this.ComboBox23.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox23.Items.AddRange(new object[] {
				"RB2 in RB2 position/ RA5 in the RB3 position"
			});
			this.ComboBox23.Location = new System.Drawing.Point(24, 32);
			this.ComboBox23.Name = "ComboBox23";
			this.ComboBox23.Size = new System.Drawing.Size(328, 23);
			this.ComboBox23.TabIndex = 1221;
			this.ComboBox23.SelectedIndexChanged += new System.EventHandler(this.ComboBox23_SelectedIndexChanged);
			//
			//ComboBox24
			//
			this.ComboBox24.BackColor = System.Drawing.SystemColors.Control;
			this.ComboBox24.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox24.Enabled = false;
			this.ComboBox24.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox24.Items.AddRange(new object[] {
				"Entire data memory code protected",
				"Off"
			});
			this.ComboBox24.Location = new System.Drawing.Point(24, 72);
			this.ComboBox24.Name = "ComboBox24";
			this.ComboBox24.Size = new System.Drawing.Size(328, 23);
			this.ComboBox24.TabIndex = 1222;
			this.ComboBox24.SelectedIndexChanged += new System.EventHandler(this.ComboBox24_SelectedIndexChanged);
			//
			//Panel2
			//
			this.Panel2.BorderStyle = BorderStyle.FixedSingle;
			this.Panel2.Location = new System.Drawing.Point(8, 424);
			this.Panel2.Name = "Panel2";
			this.Panel2.Size = new System.Drawing.Size(720, 8);
			this.Panel2.TabIndex = 97;
			//
			//TabControl1
			//
			this.TabControl1.Appearance = TabAppearance.FlatButtons;
			this.TabControl1.Controls.Add(this.TabPage1);
			this.TabControl1.Controls.Add(this.TabPage2);
			this.TabControl1.Controls.Add(this.TabPage3);
			this.TabControl1.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.TabControl1.Location = new System.Drawing.Point(16, 120);
			this.TabControl1.Name = "TabControl1";
			this.TabControl1.SelectedIndex = 0;
			this.TabControl1.Size = new System.Drawing.Size(704, 296);
			this.TabControl1.TabIndex = 1162;
			//
			//TabPage1
			//
			this.TabPage1.BackColor = System.Drawing.SystemColors.Control;
			this.TabPage1.Controls.Add(this.Label21);
			this.TabPage1.Controls.Add(this.Label22);
			this.TabPage1.Controls.Add(this.Label23);
			this.TabPage1.Controls.Add(this.Label24);
			this.TabPage1.Controls.Add(this.Label17);
			this.TabPage1.Controls.Add(this.Label18);
			this.TabPage1.Controls.Add(this.Label19);
			this.TabPage1.Controls.Add(this.Label20);
			this.TabPage1.Controls.Add(this.Label13);
			this.TabPage1.Controls.Add(this.Label14);
			this.TabPage1.Controls.Add(this.Label15);
			this.TabPage1.Controls.Add(this.ComboBox7);
			this.TabPage1.Controls.Add(this.ComboBox16);
			this.TabPage1.Controls.Add(this.ComboBox2);
			this.TabPage1.Controls.Add(this.ComboBox13);
			this.TabPage1.Controls.Add(this.ComboBox14);
			this.TabPage1.Controls.Add(this.ComboBox15);
			this.TabPage1.Controls.Add(this.ComboBox17);
			this.TabPage1.Controls.Add(this.ComboBox18);
			this.TabPage1.Controls.Add(this.ComboBox20);
			this.TabPage1.Controls.Add(this.ComboBox21);
			this.TabPage1.Controls.Add(this.ComboBox22);
			this.TabPage1.Controls.Add(this.ComboBox23);
			this.TabPage1.Controls.Add(this.ComboBox24);
			this.TabPage1.Controls.Add(this.Label16);
			this.TabPage1.Location = new System.Drawing.Point(4, 27);
			this.TabPage1.Name = "TabPage1";
			this.TabPage1.Padding = new Padding(3);
			this.TabPage1.Size = new System.Drawing.Size(696, 265);
			this.TabPage1.TabIndex = 0;
			this.TabPage1.Text = "設定1";
			//
			//ComboBox25
			//
			this.ComboBox25.BackColor = System.Drawing.Color.White;
			this.ComboBox25.DropDownStyle = ComboBoxStyle.DropDownList;
			this.ComboBox25.Enabled = false;
			this.ComboBox25.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ComboBox25.Items.AddRange(new object[] {
				"Reduced functionality mode",
				"ON"
			});
			this.ComboBox25.Location = new System.Drawing.Point(256, 24);
			this.ComboBox25.Name = "ComboBox25";
			this.ComboBox25.Size = new System.Drawing.Size(160, 22);
			this.ComboBox25.TabIndex = 1223;
			this.ComboBox25.SelectedIndexChanged += new System.EventHandler(this.ComboBox25_SelectedIndexChanged);
			//
			//TabPage2
			//
			this.TabPage2.BackColor = System.Drawing.SystemColors.Control;
			this.TabPage2.Controls.Add(this.Label1);
			this.TabPage2.Controls.Add(this.Label6);
			this.TabPage2.Controls.Add(this.Label11);
			this.TabPage2.Controls.Add(this.Label12);
			this.TabPage2.Controls.Add(this.ComboBox10);
			this.TabPage2.Location = new System.Drawing.Point(4, 27);
			this.TabPage2.Name = "TabPage2";
			this.TabPage2.Padding = new Padding(3);
			this.TabPage2.Size = new System.Drawing.Size(696, 265);
			this.TabPage2.TabIndex = 1;
			this.TabPage2.Text = "設定2";
			//
			//TabPage3
			//
			this.TabPage3.BackColor = System.Drawing.SystemColors.Control;
			this.TabPage3.Controls.Add(this.Label2);
			this.TabPage3.Controls.Add(this.Label7);
			this.TabPage3.Controls.Add(this.Label3);
			this.TabPage3.Controls.Add(this.Label8);
			this.TabPage3.Controls.Add(this.Label5);
			this.TabPage3.Controls.Add(this.Label4);
			this.TabPage3.Controls.Add(this.Label9);
			this.TabPage3.Controls.Add(this.Label10);
			this.TabPage3.Location = new System.Drawing.Point(4, 27);
			this.TabPage3.Name = "TabPage3";
			this.TabPage3.Size = new System.Drawing.Size(696, 265);
			this.TabPage3.TabIndex = 2;
			this.TabPage3.Text = "出荷時設定";
			//
			//ToolBar1
			//
			this.ToolBar1.Appearance = ToolBarAppearance.Flat;
			this.ToolBar1.BackColor = System.Drawing.SystemColors.Control;
			this.ToolBar1.Buttons.AddRange(new ToolBarButton[] {
				this.ToolBarButton1,
				this.ToolBarButton2,
				this.ToolBarButton3,
				this.ToolBarButton4
			});
			this.ToolBar1.Dock = DockStyle.None;
			this.ToolBar1.DropDownArrows = true;
			this.ToolBar1.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ToolBar1.ImageList = this.ImageList1;
			this.ToolBar1.Location = new System.Drawing.Point(24, 8);
			this.ToolBar1.Name = "ToolBar1";
			this.ToolBar1.ShowToolTips = true;
			this.ToolBar1.Size = new System.Drawing.Size(112, 26);
			this.ToolBar1.TabIndex = 215;
			this.ToolBar1.ButtonClick += new ToolBarButtonClickEventHandler(this.ToolBar1_ButtonClick);
			//
			//ToolBarButton1
			//
			this.ToolBarButton1.ImageIndex = 2;
			this.ToolBarButton1.ToolTipText = "HEXファイルを選択し、内容を表示させます。";
			//
			//ToolBarButton2
			//
			this.ToolBarButton2.ImageIndex = 0;
			this.ToolBarButton2.ToolTipText = "PICデバイスを調べ、BLANKなメモリか確認します。";
			//
			//ToolBarButton3
			//
			this.ToolBarButton3.ImageIndex = 3;
			this.ToolBarButton3.ToolTipText = "選択したデバイスをPICに対して書き込みを行います。";
			//
			//ToolBarButton4
			//
			this.ToolBarButton4.ImageIndex = 1;
			this.ToolBarButton4.ToolTipText = "書き込みとベリファイ作業を行います。";
			//
			//MenuItem1
			//
			this.MenuItem1.Index = -1;
			this.MenuItem1.Text = "-";
			//
			//MenuItem2
			//
			this.MenuItem2.Index = -1;
			this.MenuItem2.Text = "-";
			//
			//MenuItem6
			//
			this.MenuItem6.Index = -1;
			this.MenuItem6.Text = "-";
			//
			//MenuItem8
			//
			this.MenuItem8.Index = -1;
			this.MenuItem8.Text = "-";
			this.MenuItem8.Click += new System.EventHandler(this.MenuItem8_Click);
			//
			//デバイス名ラベル
			//
			this.デバイス名ラベル.BackColor = System.Drawing.SystemColors.Control;
			this.デバイス名ラベル.BorderStyle = BorderStyle.FixedSingle;
			this.デバイス名ラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.デバイス名ラベル.ForeColor = System.Drawing.Color.Blue;
			this.デバイス名ラベル.Location = new System.Drawing.Point(24, 440);
			this.デバイス名ラベル.Name = "デバイス名ラベル";
			this.デバイス名ラベル.Size = new System.Drawing.Size(176, 24);
			this.デバイス名ラベル.TabIndex = 1070;
			this.デバイス名ラベル.Text = "Device Name";
			this.デバイス名ラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//コードメモリサイズラベル
			//
			this.コードメモリサイズラベル.BackColor = System.Drawing.SystemColors.Control;
			this.コードメモリサイズラベル.BorderStyle = BorderStyle.FixedSingle;
			this.コードメモリサイズラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.コードメモリサイズラベル.ForeColor = System.Drawing.Color.Blue;
			this.コードメモリサイズラベル.Location = new System.Drawing.Point(200, 440);
			this.コードメモリサイズラベル.Name = "コードメモリサイズラベル";
			this.コードメモリサイズラベル.Size = new System.Drawing.Size(136, 24);
			this.コードメモリサイズラベル.TabIndex = 1071;
			this.コードメモリサイズラベル.Text = "Code Memory Size";
			this.コードメモリサイズラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//データメモリサイズラベル
			//
			this.データメモリサイズラベル.BackColor = System.Drawing.SystemColors.Control;
			this.データメモリサイズラベル.BorderStyle = BorderStyle.FixedSingle;
			this.データメモリサイズラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.データメモリサイズラベル.ForeColor = System.Drawing.Color.Blue;
			this.データメモリサイズラベル.Location = new System.Drawing.Point(304, 440);
			this.データメモリサイズラベル.Name = "データメモリサイズラベル";
			this.データメモリサイズラベル.Size = new System.Drawing.Size(88, 24);
			this.データメモリサイズラベル.TabIndex = 1073;
			this.データメモリサイズラベル.Text = "Data EEPROM";
			this.データメモリサイズラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ＯＳＣＣＡＬラベル
			//
			this.ＯＳＣＣＡＬラベル.BackColor = System.Drawing.SystemColors.Control;
			this.ＯＳＣＣＡＬラベル.BorderStyle = BorderStyle.FixedSingle;
			this.ＯＳＣＣＡＬラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ＯＳＣＣＡＬラベル.ForeColor = System.Drawing.Color.Blue;
			this.ＯＳＣＣＡＬラベル.Location = new System.Drawing.Point(392, 440);
			this.ＯＳＣＣＡＬラベル.Name = "ＯＳＣＣＡＬラベル";
			this.ＯＳＣＣＡＬラベル.Size = new System.Drawing.Size(176, 24);
			this.ＯＳＣＣＡＬラベル.TabIndex = 97;
			this.ＯＳＣＣＡＬラベル.Text = "デバイスＩＤ";
			this.ＯＳＣＣＡＬラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//情報ボックス
			//
			this.情報ボックス.BackColor = System.Drawing.SystemColors.ControlLight;
			this.情報ボックス.BorderStyle = BorderStyle.FixedSingle;
			this.情報ボックス.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.情報ボックス.Location = new System.Drawing.Point(24, 56);
			this.情報ボックス.Multiline = true;
			this.情報ボックス.Name = "情報ボックス";
			this.情報ボックス.ReadOnly = true;
			this.情報ボックス.ScrollBars = ScrollBars.Vertical;
			this.情報ボックス.Size = new System.Drawing.Size(304, 357);
			this.情報ボックス.TabIndex = 1143;
			//
			//OpenFileDialog1
			//
			this.OpenFileDialog1.Filter = "intelhex files(*.hex)|*.hex";
			//
			//デバイスを選択
			//
			this.デバイスを選択.BackColor = System.Drawing.SystemColors.Control;
			this.デバイスを選択.DropDownStyle = ComboBoxStyle.DropDownList;
			this.デバイスを選択.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.デバイスを選択.Location = new System.Drawing.Point(472, 56);
			this.デバイスを選択.Name = "デバイスを選択";
			this.デバイスを選択.Size = new System.Drawing.Size(248, 23);
			this.デバイスを選択.TabIndex = 1232;
			this.デバイスを選択.SelectedIndexChanged += new System.EventHandler(this.ComboBoxDeviceName_SelectedIndexChanged);
			//
			//種類を選択
			//
			this.種類を選択.BackColor = System.Drawing.SystemColors.Control;
			this.種類を選択.DropDownStyle = ComboBoxStyle.DropDownList;
			this.種類を選択.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.種類を選択.Location = new System.Drawing.Point(344, 56);
			this.種類を選択.Name = "種類を選択";
			this.種類を選択.Size = new System.Drawing.Size(128, 23);
			this.種類を選択.TabIndex = 1231;
			this.種類を選択.SelectedIndexChanged += new System.EventHandler(this.ComboBoxDeviceType_SelectedIndexChanged);
			//
			//デバイスＩＤ１ラベル
			//
			this.デバイスＩＤ１ラベル.BackColor = System.Drawing.SystemColors.Control;
			this.デバイスＩＤ１ラベル.BorderStyle = BorderStyle.FixedSingle;
			this.デバイスＩＤ１ラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.デバイスＩＤ１ラベル.ForeColor = System.Drawing.Color.Blue;
			this.デバイスＩＤ１ラベル.Location = new System.Drawing.Point(208, 440);
			this.デバイスＩＤ１ラベル.Name = "デバイスＩＤ１ラベル";
			this.デバイスＩＤ１ラベル.Size = new System.Drawing.Size(88, 24);
			this.デバイスＩＤ１ラベル.TabIndex = 1233;
			this.デバイスＩＤ１ラベル.Text = "DEVICE ID";
			this.デバイスＩＤ１ラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//コードメモリサイズラベル１
			//
			this.コードメモリサイズラベル１.BackColor = System.Drawing.SystemColors.Control;
			this.コードメモリサイズラベル１.BorderStyle = BorderStyle.FixedSingle;
			this.コードメモリサイズラベル１.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.コードメモリサイズラベル１.ForeColor = System.Drawing.Color.Blue;
			this.コードメモリサイズラベル１.Location = new System.Drawing.Point(112, 440);
			this.コードメモリサイズラベル１.Name = "コードメモリサイズラベル１";
			this.コードメモリサイズラベル１.Size = new System.Drawing.Size(88, 24);
			this.コードメモリサイズラベル１.TabIndex = 1236;
			this.コードメモリサイズラベル１.Text = "COMMAND";
			this.コードメモリサイズラベル１.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ＯＳＣＣＡＬラベル１
			//
			this.ＯＳＣＣＡＬラベル１.BackColor = System.Drawing.SystemColors.Control;
			this.ＯＳＣＣＡＬラベル１.BorderStyle = BorderStyle.FixedSingle;
			this.ＯＳＣＣＡＬラベル１.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ＯＳＣＣＡＬラベル１.ForeColor = System.Drawing.Color.Blue;
			this.ＯＳＣＣＡＬラベル１.Location = new System.Drawing.Point(24, 472);
			this.ＯＳＣＣＡＬラベル１.Name = "ＯＳＣＣＡＬラベル１";
			this.ＯＳＣＣＡＬラベル１.Size = new System.Drawing.Size(176, 24);
			this.ＯＳＣＣＡＬラベル１.TabIndex = 1237;
			this.ＯＳＣＣＡＬラベル１.Text = "POWER";
			this.ＯＳＣＣＡＬラベル１.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//ROMサイズラベル
			//
			this.ROMサイズラベル.BackColor = System.Drawing.SystemColors.Control;
			this.ROMサイズラベル.BorderStyle = BorderStyle.FixedSingle;
			this.ROMサイズラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.ROMサイズラベル.ForeColor = System.Drawing.Color.Blue;
			this.ROMサイズラベル.Location = new System.Drawing.Point(304, 472);
			this.ROMサイズラベル.Name = "ROMサイズラベル";
			this.ROMサイズラベル.Size = new System.Drawing.Size(88, 24);
			this.ROMサイズラベル.TabIndex = 1239;
			this.ROMサイズラベル.Text = "CONFIGWORD1";
			this.ROMサイズラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//クラスＩＤラベル
			//
			this.クラスＩＤラベル.BackColor = System.Drawing.SystemColors.Control;
			this.クラスＩＤラベル.BorderStyle = BorderStyle.FixedSingle;
			this.クラスＩＤラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.クラスＩＤラベル.ForeColor = System.Drawing.Color.Blue;
			this.クラスＩＤラベル.Location = new System.Drawing.Point(392, 472);
			this.クラスＩＤラベル.Name = "クラスＩＤラベル";
			this.クラスＩＤラベル.Size = new System.Drawing.Size(88, 24);
			this.クラスＩＤラベル.TabIndex = 1240;
			this.クラスＩＤラベル.Text = "CONFIGWORD2";
			this.クラスＩＤラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//メインクロックラベル
			//
			this.メインクロックラベル.BackColor = System.Drawing.SystemColors.Control;
			this.メインクロックラベル.BorderStyle = BorderStyle.FixedSingle;
			this.メインクロックラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.メインクロックラベル.ForeColor = System.Drawing.Color.Blue;
			this.メインクロックラベル.Location = new System.Drawing.Point(480, 472);
			this.メインクロックラベル.Name = "メインクロックラベル";
			this.メインクロックラベル.Size = new System.Drawing.Size(88, 24);
			this.メインクロックラベル.TabIndex = 1241;
			this.メインクロックラベル.Text = "METER1";
			this.メインクロックラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//PLLアクティブラベル
			//
			this.PLLアクティブラベル.BackColor = System.Drawing.SystemColors.Control;
			this.PLLアクティブラベル.BorderStyle = BorderStyle.FixedSingle;
			this.PLLアクティブラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.PLLアクティブラベル.ForeColor = System.Drawing.Color.Blue;
			this.PLLアクティブラベル.Location = new System.Drawing.Point(568, 472);
			this.PLLアクティブラベル.Name = "PLLアクティブラベル";
			this.PLLアクティブラベル.Size = new System.Drawing.Size(152, 24);
			this.PLLアクティブラベル.TabIndex = 1242;
			this.PLLアクティブラベル.Text = "METER2";
			this.PLLアクティブラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//プログラムボタン
			//
			this.プログラムボタン.ImageIndex = 1;
			this.プログラムボタン.ToolTipText = "書き込みとベリファイ作業を行います。";
			//
			//データメモリラベル
			//
			this.データメモリラベル.BackColor = System.Drawing.SystemColors.Control;
			this.データメモリラベル.BorderStyle = BorderStyle.FixedSingle;
			this.データメモリラベル.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 12, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(128));
			this.データメモリラベル.ForeColor = System.Drawing.Color.Blue;
			this.データメモリラベル.Location = new System.Drawing.Point(536, 512);
			this.データメモリラベル.Name = "データメモリラベル";
			this.データメモリラベル.Size = new System.Drawing.Size(184, 24);
			this.データメモリラベル.TabIndex = 1246;
			this.データメモリラベル.Text = "CHIP DATA MEMORY";
			this.データメモリラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			//OpenFileDialogHex
			//
			this.OpenFileDialogHex.Filter = "hex file(*.hex)|*.hex";
			//
			//Form1
			//
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(744, 533);
			this.Controls.Add(this.データメモリラベル);
			this.Controls.Add(this.PLLアクティブラベル);
			this.Controls.Add(this.メインクロックラベル);
			this.Controls.Add(this.クラスＩＤラベル);
			this.Controls.Add(this.ROMサイズラベル);
			this.Controls.Add(this.ＯＳＣＣＡＬラベル１);
			this.Controls.Add(this.コードメモリサイズラベル１);
			this.Controls.Add(this.デバイスＩＤ１ラベル);
			this.Controls.Add(this.種類を選択);
			this.Controls.Add(this.デバイスを選択);
			this.Controls.Add(this.情報ボックス);
			this.Controls.Add(this.ＯＳＣＣＡＬラベル);
			this.Controls.Add(this.データメモリサイズラベル);
			this.Controls.Add(this.コードメモリサイズラベル);
			this.Controls.Add(this.デバイス名ラベル);
			this.Controls.Add(this.コンフィグワード２ラベル);
			this.Controls.Add(this.コンフィグワード１ラベル);
			this.Controls.Add(this.リビジョン番号ラベル);
			this.Controls.Add(this.Panel2);
			this.Controls.Add(this.ToolBar1);
			this.Controls.Add(this.ＯＳＣＣＡＬ２ラベル);
			this.Controls.Add(this.TabControl1);
			this.Controls.Add(this.デバイスＩＤラベル);
			this.Controls.Add(this.メモリタイプラベル);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.Menu = this.MainMenu1;
			this.MinimizeBox = false;
			this.Name = "Form1";
			this.Text = "PICProg4U";
			this.TabControl1.ResumeLayout(false);
			this.TabPage1.ResumeLayout(false);
			this.TabPage2.ResumeLayout(false);
			this.TabPage3.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		internal MainMenu MainMenu1;
		internal MenuItem MenuItem3;
		internal ToolBar ToolBar1;
		internal MenuItem MenuItem1;
		internal MenuItem MenuItem2;
		internal ImageList ImageList1;
		internal MenuItem MenuItem6;
		internal Label デバイス名ラベル;
		internal Label コードメモリサイズラベル;
		internal Label データメモリサイズラベル;
		internal Label ＯＳＣＣＡＬラベル;
		internal Label デバイスＩＤラベル;
		internal Label Label25;
		internal Label メモリタイプラベル;
		internal TextBox 情報ボックス;
		internal OpenFileDialog OpenFileDialog1;
		internal MenuItem MenuItem4;
		internal MenuItem MenuItem5;
		internal MenuItem MenuItem7;
		internal ComboBox デバイスを選択;
		internal ComboBox 種類を選択;
		internal MenuItem MenuItem8;
		internal Label デバイスＩＤ１ラベル;
		internal Label コードメモリサイズラベル１;
		internal Label ＯＳＣＣＡＬラベル１;
		internal Label ROMサイズラベル;
		internal Label クラスＩＤラベル;
		internal Label メインクロックラベル;
		internal Label PLLアクティブラベル;
		internal ToolBarButton プログラムボタン;
		internal Label データメモリラベル;
		internal Label コンフィグワード２ラベル;
		internal Label コンフィグワード１ラベル;
		internal Label ＯＳＣＣＡＬ２ラベル;
		internal Label リビジョン番号ラベル;
		internal OpenFileDialog OpenFileDialogHex;
		internal Panel Panel2;
		internal TabControl TabControl1;
		internal TabPage TabPage1;
		internal TabPage TabPage2;
		internal Label Label21;
		internal Label Label22;
		internal Label Label23;
		internal Label Label24;
		internal Label Label17;
		internal Label Label18;
		internal Label Label19;
		internal Label Label20;
		internal Label Label13;
		internal Label Label14;
		internal Label Label15;
		internal ComboBox ComboBox7;
		internal ComboBox ComboBox1;
		internal ComboBox ComboBox8;
		internal ComboBox ComboBox9;
		internal ComboBox ComboBox10;
		internal ComboBox ComboBox11;
		internal ComboBox ComboBox12;
		internal Label Label1;
		internal Label Label6;
		internal Label Label2;
		internal Label Label7;
		internal Label Label3;
		internal Label Label8;
		internal Label Label4;
		internal Label Label9;
		internal Label Label5;
		internal Label Label10;
		internal Label Label11;
		internal ComboBox ComboBox2;
		internal Label Label16;
		internal ComboBox ComboBox13;
		internal ComboBox ComboBox14;
		internal ComboBox ComboBox15;
		internal ComboBox ComboBox16;
		internal ComboBox ComboBox17;
		internal ComboBox ComboBox18;
		internal Label Label12;
		internal ComboBox ComboBox19;
		internal ComboBox ComboBox20;
		internal ComboBox ComboBox21;
		internal ComboBox ComboBox22;
		internal ComboBox ComboBox23;
		internal ComboBox ComboBox24;
		internal ComboBox ComboBox25;
		internal TabPage TabPage3;
		internal MenuItem MenuItem9;
		internal ToolBarButton ToolBarButton1;
		internal ToolBarButton ToolBarButton2;
		internal ToolBarButton ToolBarButton3;
		internal ToolBarButton ToolBarButton4;
		#endregion
		#region "フォームの開始コードです。"
		
		public Form1()
		{
			// Attaching the handlers before InitializeComponent is enough, because Load fires only
			// when the form is first shown, after construction.
			Load += Form1_Load;
			Closing += Form1_Closing;
			
			//この呼び出しは、Windows フォーム デザイナで必要です。
			InitializeComponent();
		}
		
		#endregion
	}
	
}
