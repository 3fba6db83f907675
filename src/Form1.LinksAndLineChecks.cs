/*
 * Handles user clicks on the form's utility links and its control-line checkboxes. Each save link
 * flips its checkbox and copies the new state into the matching Module1 flag. The help link starts
 * Internet Explorer on a language-specific HTML page under the current directory. The three
 * control-line checkboxes switch the Vpp, data-output and clock lines through Module1 whenever
 * their state changes.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace PICProg4U
{
	public partial class Form1 : System.Windows.Forms.Form
	{

		#region ■ ユーティリティ

		// -------- ユーティリティ ---------
		private void lLabel使用プログラマ保存_LinkClicked(object sender, System.EventArgs e)
		{
			// A click toggles the setting: an unchecked box becomes checked and the flag becomes
			// true, and the reverse, so the checkbox and the Module1 flag stay equal.
			if (dj使用プログラマ保存.Checked == false)
			{
				dj使用プログラマ保存.Checked = true;

				Module1.使用プログラマを保存する = true;
			}
			else
			{
				dj使用プログラマ保存.Checked = false;

				Module1.使用プログラマを保存する = false;
			}
		}

		private void lLabel使用デバイス名保存_LinkClicked(object sender, System.EventArgs e)
		{
			if (dk使用デバイス名保存.Checked == false)
			{
				dk使用デバイス名保存.Checked = true;

				Module1.使用デバイス名を保存する = true;
			}
			else
			{
				dk使用デバイス名保存.Checked = false;

				Module1.使用デバイス名を保存する = false;
			}
		}

		private void lLabel使用ファイル名保存_LinkClicked(object sender, System.EventArgs e)
		{
			if (dl使用ファイル名保存.Checked == false)
			{
				dl使用ファイル名保存.Checked = true;

				Module1.使用ファイル名を保存する = true;
			}
			else
			{
				dl使用ファイル名保存.Checked = false;

				Module1.使用ファイル名を保存する = false;
			}
		}

		private void lLabel操作説明_LinkClicked_1(object sender, System.EventArgs e)
		{
			// Each language code is tested separately. "uk" and "hr" open the English page. Any
			// other code opens nothing.
			if (Module1.言語 == "ja")
			{
				System.Diagnostics.Process.Start("IExplore.exe", Module1.カレントディレクトリ + @"\html\index.html");
			}
			if (Module1.言語 == "en")
			{
				System.Diagnostics.Process.Start("IExplore.exe", Module1.カレントディレクトリ + @"\html\index_en.html");
			}
			if (Module1.言語 == "es")
			{
				System.Diagnostics.Process.Start("IExplore.exe", Module1.カレントディレクトリ + @"\html\index_es.html");
			}
			if (Module1.言語 == "cn")
			{
				System.Diagnostics.Process.Start("IExplore.exe", Module1.カレントディレクトリ + @"\html\index_cn.html");
			}
			if (Module1.言語 == "uk")
			{
				System.Diagnostics.Process.Start("IExplore.exe", Module1.カレントディレクトリ + @"\html\index_en.html");
			}
			if (Module1.言語 == "hr")
			{
				System.Diagnostics.Process.Start("IExplore.exe", Module1.カレントディレクトリ + @"\html\index_en.html");
			}

		}

		#endregion


		#region ■ コントロール線

		// -------- コントロール線 ---------
		private void ＭＣＬＲチェック_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			// This runs on every change of Checked, including one made from code. Checked calls
			// Ｖｐｐオン and unchecked calls Ｖｐｐオフ.
			if (ＭＣＬＲチェック.Checked) Module1.Ｖｐｐオン();
			else Module1.Ｖｐｐオフ();
		}

		private void データチェック_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (データチェック.Checked) Module1.データ出力オン();
			else Module1.データ出力オフ();
		}

		private void クロックチェック_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (クロックチェック.Checked) Module1.クロックオン();
			else Module1.クロックオフ();
		}

		#endregion
	}

}
