/*
 * Relabels the whole main form in English or Spanish. Each method rewrites the text of the menus,
 * toolbar tooltips, labels, tab pages, option check boxes and hardware selectors, then resets the
 * welcome screen and some shared state. Both methods follow the same order: apply 欧文フォント, set
 * which language menu items are enabled, assign every caption and tooltip, refill the two hardware
 * combo boxes and empty the device list. They then write to Module1's 情報 fields and call 情報ボックス更新
 * and 詳細情報更新. They finish by blanking Module1.プログラマ and Module1.デバイス名 and calling Module1's Vpp,
 * clock and data-output off routines, so a language switch also resets that Module1 state.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace PICProg4U
{
	public partial class Form1 : System.Windows.Forms.Form
	{
        /// <summary>
        /// Switches the form to English. Captions are plain assignments, so calling this again, or
        /// after スペイン語表示, overwrites every string instead of adding to it. Only the combo box item
        /// lists need explicit clearing, which is done further down.
        /// </summary>
        private void 英語表示()
        {
            // Runs first, so the font is in place before any English caption is assigned.
            欧文フォント();

            // MenuItem25, 32, 36, 18, 37 and 38 are captioned Japanese, English, Spanish, Chinese,
            // Ukrainian and Croatian further down. English (MenuItem32) is the one disabled here,
            // so the language already showing cannot be picked again.
            MenuItem25.Enabled = true;
            MenuItem32.Enabled = false;
            MenuItem36.Enabled = true;
            MenuItem18.Enabled = true;
            MenuItem37.Enabled = true;
            MenuItem38.Enabled = true;
            //----------------------------------------------------------------
            MenuItem1.Text = "&File";
            // An ampersand marks the following letter as the access key: "&Open" shows Open with
            // the O underlined, and pressing O selects it while the File menu is open.
            OpenMenuItem.Text = "&Open";
            MenuItem11.Text = "&Save";
            最近使ったファイル.Text = "Most &Recently Used File";
            履歴をクリア.Text = "&Clear MRU File List";
            MenuItem14.Text = "Most Recently Used &Device";
            デバイス履歴をクリア.Text = "&Clear MRU Device List";
            MenuItem13.Text = "E&xit";

            MenuItem2.Text = "&Edit";
            MenuItem17.Text = "&Clear Buffer";
            MenuItem19.Text = "Copy &Messages into Clipboard";
            MenuItem20.Text = "&Clear Messages";
            MenuItem23.Text = "&Save Messages to File";

            MenuItem3.Text = "&Program";
            MenuItem26.Text = "&Write All"; 
            MenuItem27.Text = "&Select and Write"; 
            MenuItem28.Text = "&Program Memory"; 
            MenuItem29.Text = "&Data Memory"; 
            MenuItem30.Text = "&Configuration Word"; 
            MenuItem31.Text = "&User ID"; 
            MenuItem10.Text = "&Oscilator Calibration Word";
            ReadDeviceMenuItem.Text = "&Read Device";
            MenuItem33.Text = "&Verify";
            MenuItem34.Text = "&Blank Check";
            MenuItem35.Text = "&Erase Device";

            MenuItem4.Text = "&Settings";
            // In this group the key letter sits in parentheses after the caption, so N, L, P, D
            // and F select these five items.
            ReloadSettingsMenuItem.Text = "Reload Settings At Next Startup(&N)";
            LanguageSettingMenuItem.Text = "Language Setting(&L)";
            HardwareSettingMenuItem.Text = "Hardware Setting(&P)";
            LastDeviceMenuItem.Text = "Last Used Device(&D)";
            LastHexFileMenuItem.Text = "Last Opened Hex File(&F)";

            MenuItem24.Text = "&Select Language";
            MenuItem25.Text = "&Japanese";
            MenuItem32.Text = "&English";
            MenuItem36.Text = "&Spanish";
            MenuItem18.Text = "&Chinese(Simplified)";
            MenuItem37.Text = "&Ukrainian";
            MenuItem38.Text = "C&roatian";

            MenuItem5.Text = "&View";
            MenuItem16.Text = "&Show Memory Window";
            MenuItem22.Text = "Show &Devive Information";

            MenuItem6.Text = "&Tool";
            MenuItem8.Text = "Edit &Device Definition File";
            MenuItem9.Text = "Edit &Configuration Definition File";
            MenuItem15.Text = "Edit &Algorithm Definition File";

            MenuItem7.Text = "&Help";
            HelpIndexMenuItem.Text = "&Index";
            MenuItem21.Text = "&About PICProg4U";

            //----------------------------------------------------------------

            OpenToolBarButton.ToolTipText = "Open and load Hex file into computer";
            // Toolbar buttons hold their tooltip in their own ToolTipText property, while the
            // labels and check boxes below register theirs through the shared ToolTip1 component.
            ReadToolBarButton.ToolTipText = "Read from device";
            WriteToolBarButton.ToolTipText = "Write into device";
            VerifyToolBarButton.ToolTipText = "Verify a Hex file against the program code written in the device";
            BlankCheckToolBarButton.ToolTipText = "Blank check device";
            EraseToolBarButton.ToolTipText = "Erase device";

            //----------------------------------------------------------------

            コンフィグワード１ラベル.Text = "Config. Word";
            ユーザーＩＤ１ラベル.Text = "ID1";

            デバイスＩＤラベル.Text = "Device ID";
            // SetToolTip replaces whatever text ToolTip1 already held for that control, so
            // repeated language switches leave one tooltip per control rather than piling them up.
            ToolTip1.SetToolTip(デバイスＩＤラベル, "Some devices do not have ID");
            データメモリサイズラベル.Text = "Data Memory";
            ToolTip1.SetToolTip(データメモリサイズラベル, "The unit is a byte");
            コードメモリサイズラベル.Text = "Program Memory";
            ToolTip1.SetToolTip(コードメモリサイズラベル, "The unit is a word. ");

            デバイス名ラベル.Text = "Device";
            データメモリラベル.Text = "Data Memory";
            ユーザーＩＤラベル.Text = "User ID";
            ToolTip1.SetToolTip(ユーザーＩＤラベル, "User ID");
            リビジョン番号ラベル.Text = "Revision";
            ToolTip1.SetToolTip(リビジョン番号ラベル, "Revision of silicon");

            // Tab captions are spread through the method. TabPage2 is captioned further down,
            // after the LVD label, and TabPage4 to TabPage7 follow later still.
            TabPage1.Text = "Data Memory";  //データメモリタブ
            TabPage3.Text = "Config Memory"; //コンフィグメモリタブ

            //コンフィグメモリタブ
            //キャリブレーション
            CalibrationBitsLabel.Text = "Calibration bits";
            ToolTip1.SetToolTip(CalibrationBitsLabel, "Calibration bits in Calibration Word");
            // WurCalibrationBox receives only a tooltip; the visible caption for that field comes
            // from WurLabel on the next line.
            ToolTip1.SetToolTip(WurCalibrationBox, "Wake-up Reset voltage Calibration bits");
            WurLabel.Text = "WUR";

            Label27.Text = "User ID Locations";
            Label26.Text = "Configuration Memory";
            // ID1 was captioned earlier, beside the Config. Word label. ID2 to ID8 are set here in
            // descending order, which changes nothing because each assignment is independent.
            ユーザーＩＤ８ラベル.Text = "ID8";
            ユーザーＩＤ７ラベル.Text = "ID7";
            ユーザーＩＤ６ラベル.Text = "ID6";
            ユーザーＩＤ５ラベル.Text = "ID5";
            ユーザーＩＤ４ラベル.Text = "ID4";
            ユーザーＩＤ３ラベル.Text = "ID3";
            ユーザーＩＤ２ラベル.Text = "ID2";

            PorLabel.Text = "POR";
            ToolTip1.SetToolTip(PorLabel, "Power-on Reset voltage Calibration bits");

            FcalLabel.Text = "FCAL";
            ToolTip1.SetToolTip(FcalLabel, "Internal Oscillator Calibration bits");
            BorLabel.Text = "BOR";
            ToolTip1.SetToolTip(BorLabel, "Brown-out Detect voltage Calibration bits");
            LvdLabel.Text = "LVD";
            ToolTip1.SetToolTip(LvdLabel, "Low-Voltage Detect voltage Calibration bits");
            TabPage2.Text = "Configuration Word"; //コンフィグワードタブ
            //---------------------------------------------------------------
            TabPage5.Text = "Options"; //オプションタブ

            //その他
            GroupBox4.Text = "Other";
            // Only the caption and tooltip change here and in the option boxes below. Checked
            // states are not touched, so switching language keeps the user's option choices.
            二重起動を許可する.Text = "Allow multiple running";
            ToolTip1.SetToolTip(二重起動を許可する, "Allow Multiple Instances of PICProg4U running");

            //ベリファイ
            GroupBox3.Text = "Verify";
            VerifyProgramMemoryCheck.Text = "Program Memory";
            ToolTip1.SetToolTip(VerifyProgramMemoryCheck, "Verify Program Memory");
            VerifyDuringWriteCheck.Text = "Verify during writing";
            ToolTip1.SetToolTip(VerifyDuringWriteCheck, "Verify during writing into device");
            VerifyAfterWriteCheck.Text = "Verify after writing";
            ToolTip1.SetToolTip(VerifyAfterWriteCheck, "Verify after writing into device");
            VerifyDataMemoryCheck.Text = "Data Memory";
            ToolTip1.SetToolTip(VerifyDataMemoryCheck, "Verify Data Memory");
            VerifyConfigWordCheck.Text = "Config. Word";
            ToolTip1.SetToolTip(VerifyConfigWordCheck, "Verify Configuration Word");
            VerifyUserIdCheck.Text = "User ID";
            ToolTip1.SetToolTip(VerifyUserIdCheck, "Verify User ID Locations");

            //書き込み
            GroupBox2.Text = "Programming";
            WriteConfigWordCheck.Text = "Config. Word";
            ToolTip1.SetToolTip(WriteConfigWordCheck, "Write Configuration Word");
            WriteDataMemoryCheck.Text = "Data Memory";
            ToolTip1.SetToolTip(WriteDataMemoryCheck, "Write Data Memory");
            WriteProgramMemoryCheck.Text = "Program Memory";
            ToolTip1.SetToolTip(WriteProgramMemoryCheck, "Write Program Memory");
            WriteUserIdCheck.Text = "User ID";
            ToolTip1.SetToolTip(WriteUserIdCheck, "Write User ID Locations");
            EraseBeforeWriteCheck.Text = "Erase before Writing";
            ToolTip1.SetToolTip(EraseBeforeWriteCheck, "Erase device before Writing. Usually enable erase");
            ConfirmDeviceIdCheck.Text = "Confirm Device ID";
            ToolTip1.SetToolTip(ConfirmDeviceIdCheck, "Confirm ID before writing");

            //消去
            GroupBox1.Text = "Erase";
            // The three OSCCAL radio buttons change text only; which one is selected stays as it
            // was.
            ラジオボタン消去.Text = "Erase OSCCAL";
            ToolTip1.SetToolTip(ラジオボタン消去, "OSCCAL(and Backup OSCCAL) original value will be lost permanently");
            ラジオボタン修正.Text = "New OSCCAL";
            ToolTip1.SetToolTip(ラジオボタン修正, "Write user specified OSCCAL value after erase");
            ラジオボタンデフォルト.Text = "Default OSCCAL";
            ToolTip1.SetToolTip(ラジオボタンデフォルト, "Restore original OSCCAL value after erase");
            チップ消去チェック.Text = "Bulk erase entirely";
            ToolTip1.SetToolTip(チップ消去チェック, "Keep disabled usually. If enabled, Configuration Memory will be erased entirely");
            ＢＧチェック.Text = "Default BG Value";
            ToolTip1.SetToolTip(ＢＧチェック, "Keep enabled usually(Use factory calibrated value)");
            データ消去チェック.Text = "Erase Data memory";
            ToolTip1.SetToolTip(データ消去チェック, "If disabled, Data memory won't erase. Data memory won't erase if code-protected");

            //-----------------------------------------------------------------------------
            TabPage4.Text = "Settings";  //設定タブ

            TabPage7.Text = "Hardware";  //ハードウェアタブ
            ＣＯＭポート手動選択.Text = "Select";
            // The tooltip text is replaced, but the state of this selector and of ComPortSelect is
            // left unchanged.
            ToolTip1.SetToolTip(ＣＯＭポート手動選択, "Select COM Port number manually. COM Port is automatically detected usually.");
            ComPortSelect.Text = "Select COM Port";

            //再検索
            再検索.Text = "Search";
            ToolTip1.SetToolTip(再検索, "Search Hardware again");

            // Clearing first is required because AddRange appends. Without it, each language
            // switch would add three more entries; for example, there would be six after English
            // then Spanish, with both wordings mixed.
            SettingsHardwareSelect.Items.Clear();
            SettingsHardwareSelect.Items.AddRange(new object[] {
            "Select Hardware",
            "RCD Programmer",
            "JDM Programmer"});
            // Text is set to the same string as the first entry, so the box shows that prompt
            // rather than a programmer name left over from the previous language.
            SettingsHardwareSelect.Text = "Select Hardware";

            TabPage6.Text = "Message";  //メッセージタブ
            詳細情報クリアボタン.Text = "Clear Messages";
            チェックサムラベル.Text = "Checksum";

            //-----------------------------------------------------------------------------

            ハードウェアの選択.Items.Clear();
            // The toolbar hardware box gets the same three entries and prompt as
            // SettingsHardwareSelect. Both lists are rebuilt, so neither keeps strings from the
            // previous language.
            ハードウェアの選択.Items.AddRange(new object[] {
            "Select Hardware",
            "RCD Programmer",
            "JDM Programmer"});
            ハードウェアの選択.Text = "Select Hardware";
            ToolTip1.SetToolTip(ハードウェアの選択, "Select Hardware");

            ToolTip1.SetToolTip(ツールバー表示ボタン, "Toolbar / Memory Window");
            種類を選択.Text = "Device Family";
            ToolTip1.SetToolTip(種類を選択, "Select Device Family");
            // The device list is emptied rather than translated. With no items left, the box shows
            // only the "Device Name" text set on the next line.
            デバイスを選択.Items.Clear();
            デバイスを選択.Text = "Device Name";
            ToolTip1.SetToolTip(デバイスを選択, "Select a Device");

            //-------------------------------------------------
            this.Text = "PICProg4U English version";
            // 情報 holds the greeting only long enough for it to be copied into コードメモリボックス. It is
            // overwritten two lines later, before the info box is refreshed.
            Module1.情報 = "Welcome!";

            コードメモリボックス.TextAlign = HorizontalAlignment.Center;
            // Seven CRLF pairs push the centred greeting down seven lines, so "Welcome!" lands on
            // the eighth line of the code memory box and replaces whatever text the box held
            // before.
            コードメモリボックス.Text = "\r\n\r\n\r\n\r\n\r\n\r\n\r\n" + Module1.情報;
            Module1.情報ボックス背景色 = "情報";
            // This version string, not the greeting, is what 情報 holds when 情報ボックス更新 runs next.
            // Swapping this step with the copy above would put the version string into the code
            // memory box instead.
            Module1.情報 = "PICProg4U English version";
            情報ボックス更新();
            詳細情報更新();
            // Blanking the stored programmer and device name matches the emptied and reset
            // selection boxes above, so Module1 no longer names a programmer or device chosen
            // before the switch.
            Module1.プログラマ = "";
            Module1.デバイス名 = "";
            // These three Module1 calls run after the programmer name is blanked, and they run
            // unconditionally, whether or not a programmer was in use.
            Module1.Ｖｐｐオフ();
            Module1.クロックオフ();
            Module1.データ出力オフ();

            // This comes after the block at the top that enabled MenuItem38, so the Croatian item
            // always ends disabled when this method returns.
            MenuItem38.Enabled = false;//クロアチア語表示は開発停止

        }


        /// <summary>
        /// Switches the form to Spanish using the same steps and order as 英語表示. Only the strings
        /// and the disabled language item differ, and here TabPage2 is captioned together with
        /// TabPage1 and TabPage3.
        /// </summary>
        private void スペイン語表示()
        {
            欧文フォント();

            MenuItem25.Enabled = true;
            MenuItem32.Enabled = true;
            // Here MenuItem36, the Spanish item, is the one disabled, and English is enabled
            // again, which undoes the state 英語表示 leaves.
            MenuItem36.Enabled = false;
            MenuItem18.Enabled = true;
            MenuItem37.Enabled = true;
            MenuItem38.Enabled = true;

            MenuItem1.Text = "&Archivo";
            // Access keys follow the Spanish words: in the File menu, A opens, G saves and S
            // exits, and no two items in that menu share a key letter.
            OpenMenuItem.Text = "&Abrir";
            MenuItem11.Text = "&Guardar";
            最近使ったファイル.Text = "&Ultimos archivos";
            履歴をクリア.Text = "&Limpiar últ. archivos";
            MenuItem14.Text = "Ultimos  &dispositivos";
            デバイス履歴をクリア.Text = "Limpiar últ. dispositi&vos";
            MenuItem13.Text = "&Salir";

            MenuItem2.Text = "&Editar";
            MenuItem17.Text = "Limpiar &buffer";
            MenuItem19.Text = "Copiar &mensajes";
            MenuItem20.Text = "&Limpiar mensajes";
            MenuItem23.Text = "&Guardar mensajes";

            MenuItem3.Text = "&Programar";
            MenuItem26.Text = "&Grabar todo";
            MenuItem27.Text = "&Seleccionar y grabar";
            MenuItem28.Text = "&Memoria de programa";
            MenuItem29.Text = "Memoria de &datos";
            MenuItem30.Text = "&Palabra de configuración";
            MenuItem31.Text = "&ID de usuario";
            MenuItem10.Text = "&Calibración del oscilador";
            ReadDeviceMenuItem.Text = "&Leer dispositivo";
            MenuItem33.Text = "&Verificar dispositivo";
            MenuItem34.Text = "&Chequear blanco";
            MenuItem35.Text = "&Borrar dispositivo";

            MenuItem4.Text = "&Configurar";
            // Unlike the English captions of this group, these put the access key inside the word
            // rather than in parentheses after it.
            ReloadSettingsMenuItem.Text = "&Conservar configuración al salir";
            LanguageSettingMenuItem.Text = "Configuración de &Idioma";
            HardwareSettingMenuItem.Text = "Configuración de &Programador";
            LastDeviceMenuItem.Text = "Último &dispositivo usado";
            LastHexFileMenuItem.Text = "Último &archivo hex";

            MenuItem24.Text = "&Idioma";
            MenuItem25.Text = "&Japonés";
            MenuItem32.Text = "In&glés";
            MenuItem36.Text = "&Español";
            MenuItem18.Text = "&Chino(Simplificado)";
            MenuItem37.Text = "&Ucraniano";
            MenuItem38.Text = "C&roatiano";

            MenuItem5.Text = "&Ver";
            MenuItem16.Text = "Ventana de &memoria";
            MenuItem22.Text = "&Infomación del dispositivo";

            MenuItem6.Text = "&Utilidades";
            MenuItem8.Text = "Ed. archivo de definición del &dispositivo";
            MenuItem9.Text = "Ed. archivo de &configuración";
            MenuItem15.Text = "Ed. archivo de definición del &algoritmo";

            MenuItem7.Text = "A&yuda";
            HelpIndexMenuItem.Text = "Índ&ice";
            MenuItem21.Text = "&Acerca de PICProg4U";

            //----------------------------------------------------------------

            OpenToolBarButton.ToolTipText = "Abrir y cargar archivo hex al PC";
            // As in the English version, toolbar buttons take their text through ToolTipText and
            // not through ToolTip1.
            ReadToolBarButton.ToolTipText = "Leer dispositivo";
            WriteToolBarButton.ToolTipText = "Grabar dispositivo";
            VerifyToolBarButton.ToolTipText = "Verificar archivo hex contra programa escrito en el dispositivo";
            BlankCheckToolBarButton.ToolTipText = "Chequear si el dispositivo está en blanco";
            EraseToolBarButton.ToolTipText = "Borrar dispositivo";

            //----------------------------------------------------------------


            コンフィグワード１ラベル.Text = "Pal. de config.";
            ユーザーＩＤ１ラベル.Text = "ID1";

            デバイスＩＤラベル.Text = "ID de dispositivo";
            ToolTip1.SetToolTip(デバイスＩＤラベル, "Algunos dispositivos no tienen ID");
            データメモリサイズラベル.Text = "Memoria-datos";
            ToolTip1.SetToolTip(データメモリサイズラベル, "La unidad es un byte");
            コードメモリサイズラベル.Text = "Memoria-prog.";
            ToolTip1.SetToolTip(コードメモリサイズラベル, "La unidad es una palabra");

            デバイス名ラベル.Text = "Dispositivo";
            データメモリラベル.Text = "Memoria-datos";
            ユーザーＩＤラベル.Text = "ID de usuario";
            ToolTip1.SetToolTip(ユーザーＩＤラベル, "ID de usuario");
            リビジョン番号ラベル.Text = "Revisión";
            ToolTip1.SetToolTip(リビジョン番号ラベル, "Revisión de silicon");

            TabPage1.Text = "Memoria de datos";  //データメモリタブ
            // TabPage2 is captioned here, next to the other tab pages, instead of after the
            // calibration labels as in 英語表示; the result is the same because the assignments are
            // independent.
            TabPage2.Text = "Pal. de config.";   //コンフィグワードタブ
            TabPage3.Text = "Memoria de config."; //コンフィグメモリタブ

            //コンフィグメモリタブ
            //キャリブレーション
            CalibrationBitsLabel.Text = "Bits de calibración";
            ToolTip1.SetToolTip(CalibrationBitsLabel, "Bits de calibración en la palabra de calibración");
            ToolTip1.SetToolTip(WurCalibrationBox, "Bits de cal. voltaje de reset despertar");
            WurLabel.Text = "WUR";

            Label27.Text = "Posiciones de ID de usuario";
            Label26.Text = "Memoria de configuración";
            // ID2 to ID8 keep the same text in both languages but are still assigned, so both
            // methods set every label they touch.
            ユーザーＩＤ８ラベル.Text = "ID8";
            ユーザーＩＤ７ラベル.Text = "ID7";
            ユーザーＩＤ６ラベル.Text = "ID6";
            ユーザーＩＤ５ラベル.Text = "ID5";
            ユーザーＩＤ４ラベル.Text = "ID4";
            ユーザーＩＤ３ラベル.Text = "ID3";
            ユーザーＩＤ２ラベル.Text = "ID2";

            PorLabel.Text = "POR";
            ToolTip1.SetToolTip(PorLabel, "Bits de cal. voltaje de reset de encendido");

            FcalLabel.Text = "FCAL";
            ToolTip1.SetToolTip(FcalLabel, "Bits de calibración del oscilador interno");
            BorLabel.Text = "BOR";
            ToolTip1.SetToolTip(BorLabel, "Bits de cal. voltaje de detección de Brown-out");
            LvdLabel.Text = "LVD";
            ToolTip1.SetToolTip(LvdLabel, "Bits de cal. de voltaje de detección Low-Voltage");

            //---------------------------------------------------------------
            TabPage4.Text = "configuración";  //設定タブ


            TabPage5.Text = "Opciones";  //オプションタブ

            //その他
            GroupBox4.Text = "Otros";
            // Captions are shortened in the option groups below, for example "M. de programa",
            // while the full wording goes into the tooltips.
            二重起動を許可する.Text = "Permitir múltiples instancias";
            ToolTip1.SetToolTip(二重起動を許可する, "Pemite ejecutar múltiples instancias de PICProg4U");

            //ベリファイ
            GroupBox3.Text = "Verificar";
            VerifyProgramMemoryCheck.Text = "M. de programa";
            ToolTip1.SetToolTip(VerifyProgramMemoryCheck, "Verifica la memoria de programa");
            VerifyDuringWriteCheck.Text = "Al grabar";
            ToolTip1.SetToolTip(VerifyDuringWriteCheck, "Verifica al grabar en el dispositivo");
            VerifyAfterWriteCheck.Text = "Desp. de grabar";
            ToolTip1.SetToolTip(VerifyAfterWriteCheck, "Verifica después de grabar en el dispositivo");
            VerifyDataMemoryCheck.Text = "M. de datos";
            ToolTip1.SetToolTip(VerifyDataMemoryCheck, "Verifica la memoria de datos");
            VerifyConfigWordCheck.Text = "Pal. de config.";
            ToolTip1.SetToolTip(VerifyConfigWordCheck, "Verifica palabra de configuración");
            VerifyUserIdCheck.Text = "ID de usuario";
            ToolTip1.SetToolTip(VerifyUserIdCheck, "Verifica las posiciónes de ID de usuario");

            //書き込み
            GroupBox2.Text = "Programar";
            WriteConfigWordCheck.Text = "Pal. de config.";
            ToolTip1.SetToolTip(WriteConfigWordCheck, "Graba la palabra de configuración");
            WriteDataMemoryCheck.Text = "M. de datos";
            ToolTip1.SetToolTip(WriteDataMemoryCheck, "Graba la memoria de datos");
            WriteProgramMemoryCheck.Text = "M. de programa";
            ToolTip1.SetToolTip(WriteProgramMemoryCheck, "Graba memoria de programa");
            WriteUserIdCheck.Text = "ID de usuario";
            ToolTip1.SetToolTip(WriteUserIdCheck, "Graba las posiciónes de ID de usuario");
            EraseBeforeWriteCheck.Text = "Borrar - grabar";
            ToolTip1.SetToolTip(EraseBeforeWriteCheck, "Borra el dispositivo antes de grabar. Generalmente habilita el borrado");
            ConfirmDeviceIdCheck.Text = "Confirmar ID.";
            ToolTip1.SetToolTip(ConfirmDeviceIdCheck, "Confirma el ID del dispositivo antes de escribir");

            //消去
            GroupBox1.Text = "Borrar dispositivo";
            // As in 英語表示, only the text of the OSCCAL choices and erase options changes; their
            // selected and checked states are kept.
            ラジオボタン消去.Text = "Borrar OSCCAL";
            ToolTip1.SetToolTip(ラジオボタン消去, "El valor original de OSCCAL(y el respaldo) se perderán");
            ラジオボタン修正.Text = "OSCCAL nuev.";
            ToolTip1.SetToolTip(ラジオボタン修正, "Escribe el valor de OSCCAL especificado por elusuario después del borrado");
            ラジオボタンデフォルト.Text = "OSCCAL orig.";
            ToolTip1.SetToolTip(ラジオボタンデフォルト, "Restáura el valor OSCCAL original después del borrado");
            チップ消去チェック.Text = "Borrado total";
            ToolTip1.SetToolTip(チップ消去チェック, "Dejar inhabilitado. Si se habilita, la configuración de la memoria se borrará completamente");
            ＢＧチェック.Text = "Valor BG por defecto";
            ToolTip1.SetToolTip(ＢＧチェック, "Dejar habilitado(use el valor calibrado de fábrica)");
            データ消去チェック.Text = "Borrar la m. de datos";
            ToolTip1.SetToolTip(データ消去チェック, "si está inhabilitado, la memoria de datos no se borrará. La memoria de datos no se borrará si está protegida");

            TabPage7.Text = "Programador";  //hardwareタブ
            // The tooltip gives the full Spanish explanation, while the caption is cut to
            // "Selec.".
            ＣＯＭポート手動選択.Text = "Selec.";
            ToolTip1.SetToolTip(ＣＯＭポート手動選択, "Selecciona el puerto COM manualmente. Generalmente es detectado automáticamente");
            ComPortSelect.Text = "Escoger puerto COM";

            //再検索
            再検索.Text = "Detectar";
            ToolTip1.SetToolTip(再検索, "Detectar de nuevo");

            // The same clear-then-add rule applies as in 英語表示. Without the Clear, the three
            // Spanish entries would follow the three English ones, giving six.
            SettingsHardwareSelect.Items.Clear();
            SettingsHardwareSelect.Items.AddRange(new object[] {
            "Escoger Programador",
            "Programador RCD",
            "Programador JDM"});
            // This matches the first entry, so the box shows the Spanish prompt rather than an
            // English item left from before.
            SettingsHardwareSelect.Text = "Escoger Programador";

            TabPage6.Text = "Mensaje";  //メッセージタブ
            詳細情報クリアボタン.Text = "Limpiar mensajes";
            // The caption carries its own full-width colon, while the English version sets plain
            // "Checksum".
            チェックサムラベル.Text = "Control：";


            //-----------------------------------------------------------------------------

            ハードウェアの選択.Items.Clear();
            // The toolbar hardware box is rebuilt with the same entries and prompt as
            // SettingsHardwareSelect, keeping the two lists consistent.
            ハードウェアの選択.Items.AddRange(new object[] {
            "Escoger Programador",
            "Programador RCD",
            "Programador JDM"});
            ハードウェアの選択.Text = "Escoger Programador";
            ToolTip1.SetToolTip(ハードウェアの選択, "Escoger Programador");

            ToolTip1.SetToolTip(ツールバー表示ボタン, "Barra de H. / Ventana de memoria");
            種類を選択.Text = "Flia. de dispositivos";
            ToolTip1.SetToolTip(種類を選択, "Familia de dispositivos");
            // The device list is emptied here too, leaving only the prompt text set on the next
            // line.
            デバイスを選択.Items.Clear();
            デバイスを選択.Text = "Nombre del dispositivo";
            ToolTip1.SetToolTip(デバイスを選択, "Nombre del dispositivo");

            //-------------------------------------------------
            this.Text = "PICProg4U Versión Español";
            // The greeting is held in 情報 just long enough to be copied into the code memory box
            // below.
            Module1.情報 = "¡Bienvenido!";

            コードメモリボックス.TextAlign = HorizontalAlignment.Center;
            // The same seven line breaks place "¡Bienvenido!" on the eighth line of the centred
            // code memory box.
            コードメモリボックス.Text = "\r\n\r\n\r\n\r\n\r\n\r\n\r\n" + Module1.情報;
            Module1.情報ボックス背景色 = "情報";
            // The version string replaces the greeting before 情報ボックス更新 runs, so the info box shows
            // the version and the code memory box keeps the greeting.
            Module1.情報 = "PICProg4U Versión Español";
            情報ボックス更新();
            詳細情報更新();
            // The stored programmer and device name are blanked here too, matching the reset
            // selection boxes.
            Module1.プログラマ = "";
            Module1.デバイス名 = "";
            // The same three Module1 off routines run as at the end of 英語表示, in the same order and
            // unconditionally.
            Module1.Ｖｐｐオフ();
            Module1.クロックオフ();
            Module1.データ出力オフ();

            // Whatever the block near the top set, the Croatian item ends disabled here as well.
            MenuItem38.Enabled = false;//クロアチア語表示は開発停止
        }
    }
}
