// STAND-IN for the Infragistics buttons, labels, group boxes and editors, each built on its standard
// Windows Forms counterpart.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraButton : Button { }

    public class UltraLabel : Label { }

    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.UltraWinEditors
{
    public class UltraCheckEditor : CheckBox { }

    public class UltraPictureBox : PictureBox
    {
        public UltraPictureBox() { SizeMode = PictureBoxSizeMode.Zoom; }
        public Color BorderShadowColor { get; set; }
    }

    /// <summary>
    /// One radio button an item; CheckedIndex is the checked one, -1 for none.
    /// </summary>
    public class UltraOptionSet : Panel, ISupportInitialize
    {
        readonly List<ValueListItem> m_items = new List<ValueListItem>();
        readonly List<RadioButton> m_buttons = new List<RadioButton>();

        public List<ValueListItem> Items { get { return m_items; } }
        public new UIElementBorderStyle BorderStyle { get; set; }
        public int ItemSpacingVertical { get; set; }

        public int CheckedIndex
        {
            get { return m_buttons.FindIndex(b => b.Checked); }
            set { for (int i = 0; i < m_buttons.Count; i++) m_buttons[i].Checked = i == value; }
        }

        public void BeginInit() { }

        public void EndInit()
        {
            Controls.Clear();
            m_buttons.Clear();
            AutoScroll = true;
            int top = 0;
            foreach (ValueListItem item in m_items)
            {
                RadioButton button = new RadioButton { Text = item.DisplayText, Left = 0, Top = top, Width = Width - 20, Height = 17 };
                top += button.Height + ItemSpacingVertical;
                m_buttons.Add(button);
                Controls.Add(button);
            }
        }
    }

    /// <summary>
    /// A text box inside a panel, so that the editor's own Scrollbars property stands apart from
    /// TextBox.ScrollBars.
    /// </summary>
    public class UltraTextEditor : UserControl, ISupportInitialize
    {
        readonly TextBox m_box = new TextBox { Dock = DockStyle.Fill };

        public UltraTextEditor() { Controls.Add(m_box); }

        public bool AlwaysInEditMode { get; set; }
        public bool Multiline { get { return m_box.Multiline; } set { m_box.Multiline = value; } }
        public bool ReadOnly { get { return m_box.ReadOnly; } set { m_box.ReadOnly = value; } }
        public ScrollBars Scrollbars { get { return m_box.ScrollBars; } set { m_box.ScrollBars = value; } }
        [Browsable(true)]
        public override string Text { get { return m_box.Text; } set { m_box.Text = value; } }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
