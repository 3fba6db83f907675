/*
 * Exposes the form's controls through virtual properties over backing fields, so the rest of Form1
 * reaches each text box, label, group box, check box, menu item and button by these names. Every
 * setter carries MethodImplOptions.Synchronized, so for these instance members an assignment holds
 * a lock on the form instance while it runs, while getters take no lock. Setters of controls that
 * drive behaviour move their event handler from the old control to the new one: CheckedChanged for
 * check boxes, Click for menu items and buttons. The other setters only store the reference, so
 * assigning them attaches nothing.
 */
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace PICProg4U
{
    public partial class Form1 : System.Windows.Forms.Form
    {

        #region " Windows フォーム デザイナで生成されたコード "

        /// <summary>
        /// The getter returns the backing field as it is, so it yields null until a TextBox has
        /// been assigned. Nothing here reacts to edits in this box, so its Text has to be read when
        /// it is needed.
        /// </summary>
        internal virtual TextBox タブ_ＬＶＤテキスト
        {
            get { return _タブ_ＬＶＤテキスト; }
            // Only the setter is synchronized. A read running on another thread while a set is in
            // progress can see either the old control or the new one.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _タブ_ＬＶＤテキスト = value; }
        }

        /// <summary>
        /// The OSCCAL, POR, BOR, LVD and WUR labels that follow share this plain shape. Replacing
        /// one only swaps the reference, and the setter copies nothing from the old label to the
        /// new one.
        /// </summary>
        internal virtual Label タブ_ＯＳＣＣＡＬラベル
        {
            get { return _タブ_ＯＳＣＣＡＬラベル; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _タブ_ＯＳＣＣＡＬラベル = value; }
        }

        internal virtual Label タブ_ＰＯＲラベル
        {
            get { return _タブ_ＰＯＲラベル; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _タブ_ＰＯＲラベル = value; }
        }

        internal virtual Label タブ_ＢＯＲラベル
        {
            get { return _タブ_ＢＯＲラベル; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _タブ_ＢＯＲラベル = value; }
        }

        internal virtual Label タブ_ＬＶＤラベル
        {
            get { return _タブ_ＬＶＤラベル; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _タブ_ＬＶＤラベル = value; }
        }

        /// <summary>
        /// Like the other labels, assignment stores the reference and wires nothing.
        /// </summary>
        internal virtual Label タブ_ＷＵＲラベル
        {
            get { return _タブ_ＷＵＲラベル; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _タブ_ＷＵＲラベル = value; }
        }

        /// <summary>
        /// This text box pairs in name with タブ_ＬＶＤテキスト, and like it the setter stores the reference
        /// only.
        /// </summary>
        internal virtual TextBox タブ_ＷＵＲテキスト
        {
            get { return _タブ_ＷＵＲテキスト; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _タブ_ＷＵＲテキスト = value; }
        }

        /// <summary>
        /// GroupBox2 and GroupBox3 carry no event wiring. Their setters just keep the new instance.
        /// </summary>
        internal virtual GroupBox GroupBox2
        {
            get { return _GroupBox2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GroupBox2 = value; }
        }

        internal virtual GroupBox GroupBox3
        {
            get { return _GroupBox3; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GroupBox3 = value; }
        }

        /// <summary>
        /// The setter works in a fixed order: detach the handler from the control currently held,
        /// store the new one, then attach. Assigning the same check box twice therefore leaves
        /// exactly one subscription, and assigning null detaches the handler and leaves nothing
        /// attached.
        /// </summary>
        internal virtual CheckBox タブ_デバイスＩＤ確認
        {
            get { return _タブ_デバイスＩＤ確認; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // This null guard covers the first assignment, when the field holds no control yet
                // and there is nothing to unsubscribe.
                if(_タブ_デバイスＩＤ確認 != null) {
                    // Without this removal, a replaced check box would keep calling
                    // タブ_デバイスＩＤ確認_CheckedChanged when toggled, even after the property no longer
                    // returns it.
                    _タブ_デバイスＩＤ確認.CheckedChanged -= タブ_デバイスＩＤ確認_CheckedChanged;
                }
                _タブ_デバイスＩＤ確認 = value;
                // The second guard makes a null assignment simply clear the field. Subscribing to
                // an event on null would throw NullReferenceException.
                if(_タブ_デバイスＩＤ確認 != null) {
                    _タブ_デバイスＩＤ確認.CheckedChanged += タブ_デバイスＩＤ確認_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// This uses the same detach, store, attach sequence, bound to タブ_ＥＥデータ書き込み_CheckedChanged.
        /// WinForms raises CheckedChanged whenever Checked changes, so the handler runs for changes
        /// made by code as well as by the user.
        /// </summary>
        internal virtual CheckBox タブ_ＥＥデータ書き込み
        {
            get { return _タブ_ＥＥデータ書き込み; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_ＥＥデータ書き込み != null) {
                    _タブ_ＥＥデータ書き込み.CheckedChanged -= タブ_ＥＥデータ書き込み_CheckedChanged;
                }
                _タブ_ＥＥデータ書き込み = value;
                if(_タブ_ＥＥデータ書き込み != null) {
                    _タブ_ＥＥデータ書き込み.CheckedChanged += タブ_ＥＥデータ書き込み_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// Each check box from here through タブ_書き込み中に照合 follows this pattern with a handler of
        /// matching name. A check box added to this group needs its own handler wired the same way,
        /// or nothing in this file reacts to its changes.
        /// </summary>
        internal virtual CheckBox タブ_データメモリ照合
        {
            get { return _タブ_データメモリ照合; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Removal by method group works because delegates made from the same instance
                // method on the same target compare equal, so -= finds the delegate that += added
                // earlier.
                if(_タブ_データメモリ照合 != null) {
                    _タブ_データメモリ照合.CheckedChanged -= タブ_データメモリ照合_CheckedChanged;
                }
                _タブ_データメモリ照合 = value;
                if(_タブ_データメモリ照合 != null) {
                    _タブ_データメモリ照合.CheckedChanged += タブ_データメモリ照合_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// This one is bound to タブ_プログラムメモリ書き込む_CheckedChanged. Swapping the control keeps exactly
        /// one subscription on whichever instance the field holds.
        /// </summary>
        internal virtual CheckBox タブ_プログラムメモリ書き込む
        {
            get { return _タブ_プログラムメモリ書き込む; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_プログラムメモリ書き込む != null) {
                    _タブ_プログラムメモリ書き込む.CheckedChanged -= タブ_プログラムメモリ書き込む_CheckedChanged;
                }
                _タブ_プログラムメモリ書き込む = value;
                if(_タブ_プログラムメモリ書き込む != null) {
                    _タブ_プログラムメモリ書き込む.CheckedChanged += タブ_プログラムメモリ書き込む_CheckedChanged;
                }
            }
        }

        internal virtual CheckBox タブ_プログラムメモリ照合
        {
            get { return _タブ_プログラムメモリ照合; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_プログラムメモリ照合 != null) {
                    _タブ_プログラムメモリ照合.CheckedChanged -= タブ_プログラムメモリ照合_CheckedChanged;
                }
                _タブ_プログラムメモリ照合 = value;
                if(_タブ_プログラムメモリ照合 != null) {
                    _タブ_プログラムメモリ照合.CheckedChanged += タブ_プログラムメモリ照合_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// The subscription moves to the new instance inside the same locked setter, so two
        /// concurrent assignments cannot interleave their detach and attach steps.
        /// </summary>
        internal virtual CheckBox タブ_書き込み後に照合
        {
            get { return _タブ_書き込み後に照合; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_書き込み後に照合 != null) {
                    _タブ_書き込み後に照合.CheckedChanged -= タブ_書き込み後に照合_CheckedChanged;
                }
                _タブ_書き込み後に照合 = value;
                if(_タブ_書き込み後に照合 != null) {
                    _タブ_書き込み後に照合.CheckedChanged += タブ_書き込み後に照合_CheckedChanged;
                }
            }
        }

        internal virtual CheckBox タブ_書き込む前に消去
        {
            get { return _タブ_書き込む前に消去; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_書き込む前に消去 != null) {
                    _タブ_書き込む前に消去.CheckedChanged -= タブ_書き込む前に消去_CheckedChanged;
                }
                _タブ_書き込む前に消去 = value;
                if(_タブ_書き込む前に消去 != null) {
                    _タブ_書き込む前に消去.CheckedChanged += タブ_書き込む前に消去_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// The same swap keeps タブ_コンフィグ書き込み_CheckedChanged attached only to the current check box.
        /// </summary>
        internal virtual CheckBox タブ_コンフィグ書き込み
        {
            get { return _タブ_コンフィグ書き込み; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_コンフィグ書き込み != null) {
                    _タブ_コンフィグ書き込み.CheckedChanged -= タブ_コンフィグ書き込み_CheckedChanged;
                }
                _タブ_コンフィグ書き込み = value;
                if(_タブ_コンフィグ書き込み != null) {
                    _タブ_コンフィグ書き込み.CheckedChanged += タブ_コンフィグ書き込み_CheckedChanged;
                }
            }
        }

        internal virtual CheckBox タブ_ユーザーＩＤ書き込み
        {
            get { return _タブ_ユーザーＩＤ書き込み; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_ユーザーＩＤ書き込み != null) {
                    _タブ_ユーザーＩＤ書き込み.CheckedChanged -= タブ_ユーザーＩＤ書き込み_CheckedChanged;
                }
                _タブ_ユーザーＩＤ書き込み = value;
                if(_タブ_ユーザーＩＤ書き込み != null) {
                    _タブ_ユーザーＩＤ書き込み.CheckedChanged += タブ_ユーザーＩＤ書き込み_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// Only the check box stored in the field receives this handler. A check box that was
        /// replaced earlier has already been detached.
        /// </summary>
        internal virtual CheckBox タブ_コンフィグ照合
        {
            get { return _タブ_コンフィグ照合; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_コンフィグ照合 != null) {
                    _タブ_コンフィグ照合.CheckedChanged -= タブ_コンフィグ照合_CheckedChanged;
                }
                _タブ_コンフィグ照合 = value;
                if(_タブ_コンフィグ照合 != null) {
                    _タブ_コンフィグ照合.CheckedChanged += タブ_コンフィグ照合_CheckedChanged;
                }
            }
        }

        internal virtual CheckBox タブ_ユーザーＩＤ照合
        {
            get { return _タブ_ユーザーＩＤ照合; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_ユーザーＩＤ照合 != null) {
                    _タブ_ユーザーＩＤ照合.CheckedChanged -= タブ_ユーザーＩＤ照合_CheckedChanged;
                }
                _タブ_ユーザーＩＤ照合 = value;
                if(_タブ_ユーザーＩＤ照合 != null) {
                    _タブ_ユーザーＩＤ照合.CheckedChanged += タブ_ユーザーＩＤ照合_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// This is the last check box in the series with a handler of matching name.
        /// </summary>
        internal virtual CheckBox タブ_書き込み中に照合
        {
            get { return _タブ_書き込み中に照合; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_タブ_書き込み中に照合 != null) {
                    _タブ_書き込み中に照合.CheckedChanged -= タブ_書き込み中に照合_CheckedChanged;
                }
                _タブ_書き込み中に照合 = value;
                if(_タブ_書き込み中に照合 != null) {
                    _タブ_書き込み中に照合.CheckedChanged += タブ_書き込み中に照合_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// This label is stored without wiring, like the tab labels above.
        /// </summary>
        internal virtual Label ラベル_補正値
        {
            get { return _ラベル_補正値; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ラベル_補正値 = value; }
        }

        /// <summary>
        /// Menu items use Click instead of CheckedChanged. The same swap keeps one MenuItem23_Click
        /// subscription on whichever MenuItem is current.
        /// </summary>
        internal virtual MenuItem MenuItem23
        {
            get { return _MenuItem23; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_MenuItem23 != null) {
                    _MenuItem23.Click -= MenuItem23_Click;
                }
                _MenuItem23 = value;
                if(_MenuItem23 != null) {
                    _MenuItem23.Click += MenuItem23_Click;
                }
            }
        }

        /// <summary>
        /// No Click handler is attached here, so clicking MenuItem24 runs nothing wired by this
        /// property, unlike MenuItem23 and MenuItem25 on either side.
        /// </summary>
        internal virtual MenuItem MenuItem24
        {
            get { return _MenuItem24; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _MenuItem24 = value; }
        }

        /// <summary>
        /// Here MenuItem25_Click follows the item through replacement, with the old item detached
        /// first.
        /// </summary>
        internal virtual MenuItem MenuItem25
        {
            get { return _MenuItem25; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_MenuItem25 != null) {
                    _MenuItem25.Click -= MenuItem25_Click;
                }
                _MenuItem25 = value;
                if(_MenuItem25 != null) {
                    _MenuItem25.Click += MenuItem25_Click;
                }
            }
        }

        internal virtual MenuItem MenuItem32
        {
            get { return _MenuItem32; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_MenuItem32 != null) {
                    _MenuItem32.Click -= MenuItem32_Click;
                }
                _MenuItem32 = value;
                if(_MenuItem32 != null) {
                    _MenuItem32.Click += MenuItem32_Click;
                }
            }
        }

        /// <summary>
        /// Numbered menu items such as MenuItem32 and MenuItem36 each bind a Click handler with the
        /// matching number.
        /// </summary>
        internal virtual MenuItem MenuItem36
        {
            get { return _MenuItem36; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_MenuItem36 != null) {
                    _MenuItem36.Click -= MenuItem36_Click;
                }
                _MenuItem36 = value;
                if(_MenuItem36 != null) {
                    _MenuItem36.Click += MenuItem36_Click;
                }
            }
        }

        /// <summary>
        /// Buttons follow the menu pattern with Click, so Button1_Click stays bound across
        /// replacement of the button.
        /// </summary>
        internal virtual Button Button1
        {
            get { return _Button1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_Button1 != null) {
                    _Button1.Click -= Button1_Click;
                }
                _Button1 = value;
                if(_Button1 != null) {
                    _Button1.Click += Button1_Click;
                }
            }
        }

        /// <summary>
        /// Button2 is wired the same way to Button2_Click. A null assignment removes the
        /// subscription and leaves the field empty.
        /// </summary>
        internal virtual Button Button2
        {
            get { return _Button2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_Button2 != null) {
                    _Button2.Click -= Button2_Click;
                }
                _Button2 = value;
                if(_Button2 != null) {
                    _Button2.Click += Button2_Click;
                }
            }
        }

        /// <summary>
        /// 検索語テキスト and 訳語テキスト are stored without TextChanged wiring. Their contents are available
        /// only by reading Text.
        /// </summary>
        internal virtual TextBox 検索語テキスト
        {
            get { return _検索語テキスト; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _検索語テキスト = value; }
        }

        internal virtual TextBox 訳語テキスト
        {
            get { return _訳語テキスト; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _訳語テキスト = value; }
        }

        /// <summary>
        /// Unlike the neighbouring メニュー_ items, this setter attaches no Click handler, so a click
        /// on it runs nothing wired by this property.
        /// </summary>
        internal virtual MenuItem メニュー_設定の保存
        {
            get { return _メニュー_設定の保存; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _メニュー_設定の保存 = value; }
        }

        /// <summary>
        /// The language, programmer, device, file and contents menu items below each bind a Click
        /// handler named after the property.
        /// </summary>
        internal virtual MenuItem メニュー_使用言語
        {
            get { return _メニュー_使用言語; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_メニュー_使用言語 != null) {
                    _メニュー_使用言語.Click -= メニュー_使用言語_Click;
                }
                _メニュー_使用言語 = value;
                if(_メニュー_使用言語 != null) {
                    _メニュー_使用言語.Click += メニュー_使用言語_Click;
                }
            }
        }

        internal virtual MenuItem メニュー_使用プログラマ
        {
            get { return _メニュー_使用プログラマ; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_メニュー_使用プログラマ != null) {
                    _メニュー_使用プログラマ.Click -= メニュー_使用プログラマ_Click;
                }
                _メニュー_使用プログラマ = value;
                if(_メニュー_使用プログラマ != null) {
                    _メニュー_使用プログラマ.Click += メニュー_使用プログラマ_Click;
                }
            }
        }

        internal virtual MenuItem メニュー_使用デバイス
        {
            get { return _メニュー_使用デバイス; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_メニュー_使用デバイス != null) {
                    _メニュー_使用デバイス.Click -= メニュー_使用デバイス_Click;
                }
                _メニュー_使用デバイス = value;
                if(_メニュー_使用デバイス != null) {
                    _メニュー_使用デバイス.Click += メニュー_使用デバイス_Click;
                }
            }
        }

        /// <summary>
        /// The same Click swap applies here as for メニュー_使用デバイス above.
        /// </summary>
        internal virtual MenuItem メニュー_使用ファイル
        {
            get { return _メニュー_使用ファイル; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_メニュー_使用ファイル != null) {
                    _メニュー_使用ファイル.Click -= メニュー_使用ファイル_Click;
                }
                _メニュー_使用ファイル = value;
                if(_メニュー_使用ファイル != null) {
                    _メニュー_使用ファイル.Click += メニュー_使用ファイル_Click;
                }
            }
        }

        internal virtual MenuItem メニュー_目次
        {
            get { return _メニュー_目次; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_メニュー_目次 != null) {
                    _メニュー_目次.Click -= メニュー_目次_Click;
                }
                _メニュー_目次 = value;
                if(_メニュー_目次 != null) {
                    _メニュー_目次.Click += メニュー_目次_Click;
                }
            }
        }

        /// <summary>
        /// MenuItem18 binds MenuItem18_Click with the usual detach before store.
        /// </summary>
        internal virtual MenuItem MenuItem18
        {
            get { return _MenuItem18; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_MenuItem18 != null) {
                    _MenuItem18.Click -= MenuItem18_Click;
                }
                _MenuItem18 = value;
                if(_MenuItem18 != null) {
                    _MenuItem18.Click += MenuItem18_Click;
                }
            }
        }

        /// <summary>
        /// ＭＣＬＲチェック, データチェック and クロックチェック each keep a CheckedChanged handler across replacement.
        /// </summary>
        internal virtual CheckBox ＭＣＬＲチェック
        {
            get { return _ＭＣＬＲチェック; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_ＭＣＬＲチェック != null) {
                    _ＭＣＬＲチェック.CheckedChanged -= ＭＣＬＲチェック_CheckedChanged;
                }
                _ＭＣＬＲチェック = value;
                if(_ＭＣＬＲチェック != null) {
                    _ＭＣＬＲチェック.CheckedChanged += ＭＣＬＲチェック_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// This check box is stored without wiring, unlike ＭＣＬＲチェック, データチェック and クロックチェック around
        /// it. Toggling Ｖｄｄチェック runs no handler attached here.
        /// </summary>
        internal virtual CheckBox Ｖｄｄチェック
        {
            get { return _Ｖｄｄチェック; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Ｖｄｄチェック = value; }
        }

        internal virtual CheckBox データチェック
        {
            get { return _データチェック; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_データチェック != null) {
                    _データチェック.CheckedChanged -= データチェック_CheckedChanged;
                }
                _データチェック = value;
                if(_データチェック != null) {
                    _データチェック.CheckedChanged += データチェック_CheckedChanged;
                }
            }
        }

        internal virtual CheckBox クロックチェック
        {
            get { return _クロックチェック; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_クロックチェック != null) {
                    _クロックチェック.CheckedChanged -= クロックチェック_CheckedChanged;
                }
                _クロックチェック = value;
                if(_クロックチェック != null) {
                    _クロックチェック.CheckedChanged += クロックチェック_CheckedChanged;
                }
            }
        }

        /// <summary>
        /// This group box only holds a reference, and no event of its own is wired.
        /// </summary>
        internal virtual GroupBox ハードウェアチェック
        {
            get { return _ハードウェアチェック; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ハードウェアチェック = value; }
        }

        /// <summary>
        /// MenuItem37 binds MenuItem37_Click through the same swap.
        /// </summary>
        internal virtual MenuItem MenuItem37
        {
            get { return _MenuItem37; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_MenuItem37 != null) {
                    _MenuItem37.Click -= MenuItem37_Click;
                }
                _MenuItem37 = value;
                if(_MenuItem37 != null) {
                    _MenuItem37.Click += MenuItem37_Click;
                }
            }
        }

        /// <summary>
        /// GroupBox4 is another plain container reference.
        /// </summary>
        internal virtual GroupBox GroupBox4
        {
            get { return _GroupBox4; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GroupBox4 = value; }
        }

        /// <summary>
        /// CheckBox13 through CheckBox16 are stored without CheckedChanged wiring, so these
        /// properties give access to their state but nothing here reacts when it changes.
        /// </summary>
        internal virtual CheckBox CheckBox13
        {
            get { return _CheckBox13; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _CheckBox13 = value; }
        }

        internal virtual CheckBox CheckBox14
        {
            get { return _CheckBox14; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _CheckBox14 = value; }
        }

        internal virtual CheckBox CheckBox15
        {
            get { return _CheckBox15; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _CheckBox15 = value; }
        }

        internal virtual CheckBox CheckBox16
        {
            get { return _CheckBox16; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _CheckBox16 = value; }
        }

        /// <summary>
        /// This check box is stored only. Its Checked value has to be read where it matters,
        /// because no handler is attached here.
        /// </summary>
        internal virtual CheckBox 二重起動を許可する
        {
            get { return _二重起動を許可する; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _二重起動を許可する = value; }
        }

        /// <summary>
        /// MenuItem38 is the last wired item, binding MenuItem38_Click with the same detach, store,
        /// attach order.
        /// </summary>
        internal virtual MenuItem MenuItem38
        {
            get { return _MenuItem38; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if(_MenuItem38 != null) {
                    _MenuItem38.Click -= MenuItem38_Click;
                }
                _MenuItem38 = value;
                if(_MenuItem38 != null) {
                    _MenuItem38.Click += MenuItem38_Click;
                }
            }
        }

        #endregion

    }
}
