// STAND-IN for the Infragistics toolbars (UltraWinToolbars), written from what the Failed Deposit
// Manager uses: the manager's toolbars show as tool strips in the form's top dock area. A toolbar's
// tool and the manager's tool of the same key share their SharedProps (tool tip, visibility, large
// image, checked state and text).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    /// <summary>
    /// Lays the manager's toolbars out as tool strips in its top dock areas when EndInit runs, so
    /// each dock area must be given its ToolbarsManager before then. A toolbar tool takes the
    /// SharedProps of the manager's tool with the same key, so a change to either reaches every
    /// created item. Clicks and text edits come back as the manager's events.
    /// </summary>
    public enum DockedPosition { Top, Left, Right, Bottom }
    public enum GrabHandleStyle { Default, None }
    public enum RuntimeCustomizationOptions { Default, None }

    public class AppearancesLarge
    {
        public Appearance Appearance { get; set; }
        public Appearance AppearanceOnMenu { get; set; }
    }

    public class SharedProps
    {
        readonly AppearancesLarge m_appearanceslarge = new AppearancesLarge();
        internal readonly List<ToolStripItem> Items = new List<ToolStripItem>();
        string m_tooltiptext;
        bool m_visible = true;

        public AppearancesLarge AppearancesLarge { get { return m_appearanceslarge; } }
        public string ToolTipText { get { return m_tooltiptext; } set { m_tooltiptext = value; Items.ForEach(i => i.ToolTipText = value); } }
        public bool Visible { get { return m_visible; } set { m_visible = value; Items.ForEach(i => i.Visible = value); } }
        internal bool Checked;
        internal string Text = "";
    }

    public class InstanceProps
    {
        public bool IsFirstInGroup { get; set; }
        public int Width { get; set; }
    }

    public abstract class ToolBase
    {
        readonly InstanceProps m_instanceprops = new InstanceProps();
        internal SharedProps Shared = new SharedProps();
        internal UltraToolbarsManager Manager;

        protected ToolBase(string key) { Key = key; }

        public string Key { get; private set; }
        public SharedProps SharedProps { get { return Shared; } }
        public SharedProps SharedPropsInternal { get { return Shared; } }
        public InstanceProps InstanceProps { get { return m_instanceprops; } }

        internal virtual ToolStripItem CreateItem()
        {
            ToolStripButton button = new ToolStripButton();
            if (Shared.AppearancesLarge.Appearance != null) button.Image = Shared.AppearancesLarge.Appearance.Image;
            button.ImageScaling = ToolStripItemImageScaling.None;
            button.Click += delegate { Manager.OnToolClick(new ToolClickEventArgs(this)); };
            return button;
        }
    }

    public class ButtonTool : ToolBase
    {
        public ButtonTool(string key) : base(key) { }
    }

    public class StateButtonTool : ToolBase
    {
        /// <summary>
        /// optionSetKey is ignored, so checking one state button never unchecks another.
        /// Infragistics groups buttons that share an option set key.
        /// </summary>
        public StateButtonTool(string key, string optionSetKey) : base(key) { }

        public bool Checked
        {
            get { return Shared.Checked; }
            set { Shared.Checked = value; Shared.Items.ForEach(i => ((ToolStripButton)i).Checked = value); }
        }

        internal override ToolStripItem CreateItem()
        {
            ToolStripButton button = (ToolStripButton)base.CreateItem();
            button.Checked = Checked;
            button.CheckOnClick = true;
            button.CheckedChanged += delegate { Checked = button.Checked; };
            return button;
        }
    }

    public class TextBoxTool : ToolBase
    {
        public TextBoxTool(string key) : base(key) { }

        /// <summary>
        /// Setting a new text, as typing does, raises the manager's ToolValueChanged.
        /// </summary>
        public string Text
        {
            get { return Shared.Text; }
            set
            {
                if (Shared.Text == value) return;
                Shared.Text = value;
                Shared.Items.ForEach(i => i.Text = value);
                if (Manager != null) Manager.OnToolValueChanged(new ToolEventArgs(this));
            }
        }

        internal override ToolStripItem CreateItem()
        {
            ToolStripTextBox box = new ToolStripTextBox { Text = Text };
            if (InstanceProps.Width > 0) box.Width = InstanceProps.Width;
            box.TextChanged += delegate { Text = box.Text; };
            return box;
        }
    }

    public class ToolsCollection : List<ToolBase>
    {
        /// <summary>
        /// A missing key gives null here, while Infragistics throws.
        /// </summary>
        public ToolBase this[string key] { get { return Find(t => t.Key == key); } }
    }

    public class ToolbarSettings
    {
        public DefaultableBoolean AllowCustomize { get; set; }
        public DefaultableBoolean AllowHiding { get; set; }
        public DefaultableBoolean FillEntireRow { get; set; }
        public GrabHandleStyle GrabHandleStyle { get; set; }
        public int ToolSpacing { get; set; }
    }

    public class UltraToolbar
    {
        readonly ToolsCollection m_tools = new ToolsCollection();
        readonly ToolbarSettings m_settings = new ToolbarSettings();

        public UltraToolbar(string key) { Key = key; }

        public string Key { get; private set; }
        public string Text { get; set; }
        public int DockedColumn { get; set; }
        public int DockedRow { get; set; }
        public ToolsCollection NonInheritedTools { get { return m_tools; } }
        public ToolbarSettings Settings { get { return m_settings; } }
    }

    public class ToolEventArgs : EventArgs
    {
        internal ToolEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; private set; }
    }

    public class ToolClickEventArgs : ToolEventArgs
    {
        internal ToolClickEventArgs(ToolBase tool) : base(tool) { }
    }

    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        readonly ToolsCollection m_tools = new ToolsCollection();
        readonly List<UltraToolbar> m_toolbars = new List<UltraToolbar>();
        readonly ToolbarSettings m_toolbarsettings = new ToolbarSettings();
        internal readonly List<UltraToolbarsDockArea> DockAreas = new List<UltraToolbarsDockArea>();

        public event EventHandler<ToolClickEventArgs> ToolClick;
        public event EventHandler<ToolEventArgs> ToolValueChanged;

        public UltraToolbarsManager() { }
        public UltraToolbarsManager(IContainer container) { container.Add(this); }

        public ToolsCollection Tools { get { return m_tools; } }
        public List<UltraToolbar> Toolbars { get { return m_toolbars; } }
        public ToolbarSettings ToolbarSettings { get { return m_toolbarsettings; } }
        public DefaultableBoolean AlwaysShowMenusExpanded { get; set; }
        public int DesignerFlags { get; set; }
        public Control DockWithinContainer { get; set; }
        public Type DockWithinContainerBaseType { get; set; }
        public bool LockToolbars { get; set; }
        public RuntimeCustomizationOptions RuntimeCustomizationOptions { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public bool ShowQuickCustomizeButton { get; set; }
        public bool UseLargeImagesOnToolbar { get; set; }

        public void BeginInit() { }

        /// <summary>
        /// Joins each toolbar tool to the manager's tool of its key and lays the toolbars out in
        /// the top dock area.
        /// </summary>
        public void EndInit()
        {
            foreach (ToolBase tool in m_tools) tool.Manager = this;
            foreach (ToolBase tool in m_toolbars.SelectMany(t => t.NonInheritedTools))
            {
                tool.Manager = this;
                if (m_tools[tool.Key] != null) tool.Shared = m_tools[tool.Key].Shared;
            }
            // Only top dock areas get strips. DockedRow and DockedColumn are never read, so
            // toolbars stack in list order, unlike Infragistics, which places them by these
            // values.
            foreach (UltraToolbarsDockArea area in DockAreas.Where(a => a.DockedPosition == DockedPosition.Top))
            {
                area.Controls.Clear();
                foreach (UltraToolbar toolbar in m_toolbars)
                {
                    ToolStrip strip = new ToolStrip { Name = toolbar.Key, Text = toolbar.Text, GripStyle = ToolStripGripStyle.Hidden, Dock = DockStyle.Top };
                    // Items always use the large appearance's image at 32 by 32, whatever
                    // UseLargeImagesOnToolbar says.
                    strip.ImageScalingSize = new System.Drawing.Size(32, 32);
                    foreach (ToolBase tool in toolbar.NonInheritedTools)
                    {
                        if (tool.InstanceProps.IsFirstInGroup) strip.Items.Add(new ToolStripSeparator());
                        ToolStripItem item = tool.CreateItem();
                        item.Name = tool.Key;
                        item.ToolTipText = tool.Shared.ToolTipText;
                        item.Visible = tool.Shared.Visible;
                        tool.Shared.Items.Add(item);
                        strip.Items.Add(item);
                    }
                    area.Controls.Add(strip);
                }
                area.Height = area.Controls.Cast<Control>().Sum(c => c.Height);
            }
        }

        internal void OnToolClick(ToolClickEventArgs e) { if (ToolClick != null) ToolClick(this, e); }
        internal void OnToolValueChanged(ToolEventArgs e) { if (ToolValueChanged != null) ToolValueChanged(this, e); }
    }

    public class UltraToolbarsDockArea : Panel
    {
        UltraToolbarsManager m_manager;
        DockedPosition m_position;

        public DockedPosition DockedPosition
        {
            get { return m_position; }
            set { m_position = value; Dock = (DockStyle)Enum.Parse(typeof(DockStyle), value.ToString()); }
        }

        public UltraToolbarsManager ToolbarsManager
        {
            get { return m_manager; }
            set { m_manager = value; m_manager.DockAreas.Add(this); }
        }
    }
}
