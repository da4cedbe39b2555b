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
            // Items fill the rows that the height holds, then the next column.
            int rows = System.Math.Max(1, (Height + ItemSpacingVertical) / (17 + ItemSpacingVertical));
            int width = Width / ((m_items.Count + rows - 1) / rows);
            foreach (ValueListItem item in m_items)
            {
                int n = m_buttons.Count;
                RadioButton button = new RadioButton { Text = item.DisplayText, Left = n / rows * width, Top = n % rows * (17 + ItemSpacingVertical), Width = width, Height = 17 };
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
