// Stands in for the Telerik UI for WinForms library (not served by any registry here):
// RadRibbonBar drawn with plain WinForms: a caption row (start button, title, window buttons), the command tabs
// as a tab strip, and the selected tab's groups, whose items are ToolStrip buttons, split buttons and menus.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RibbonBarLocalizationSettings
    {
        public string LayoutModeText { get; set; }
    }

    public class RadRibbonBar : Control, ISupportInitialize
    {
        private readonly Panel caption = new Panel();
        private readonly PictureBox startButton = new PictureBox();
        private readonly Label title = new Label();
        private readonly Button minButton, maxButton, closeButton;
        private readonly ContextMenuStrip startMenu = new ContextMenuStrip();
        private readonly ToolStrip tabStrip = new ToolStrip();
        private readonly Panel body = new Panel();
        private readonly Dictionary<RibbonTab, ToolStripButton> tabButtons = new Dictionary<RibbonTab, ToolStripButton>();
        private readonly Dictionary<RibbonTab, Control> tabViews = new Dictionary<RibbonTab, Control>();
        private RibbonTab selected;
        private bool dirty = true;
        private bool rebuildPosted;
        private bool dragging;
        private Point dragStart;
        private Point formStart;

        public RadRibbonBar()
        {
            CommandTabs = new RadItemOwnerCollection(null, OnTabsChanged);
            ExitButton = new RadMenuButtonItem { Text = "Exit" };
            OptionsButton = new RadMenuButtonItem { Text = "Options" };
            ExitButton.Click += (s, e) => FindForm()?.Close();

            Dock = DockStyle.Top;
            Size = new Size(600, 165);

            body.Dock = DockStyle.Fill;
            tabStrip.Dock = DockStyle.Top;
            tabStrip.GripStyle = ToolStripGripStyle.Hidden;
            tabStrip.RenderMode = ToolStripRenderMode.System;
            caption.Dock = DockStyle.Top;
            caption.Height = 30;
            caption.BackColor = SystemColors.ActiveCaption;

            startButton.Width = 36;
            startButton.SizeMode = PictureBoxSizeMode.Zoom;
            startButton.Cursor = Cursors.Hand;
            startButton.Click += (s, e) => ShowStartMenu();

            title.Dock = DockStyle.Fill;
            title.TextAlign = ContentAlignment.MiddleCenter;
            title.ForeColor = SystemColors.ActiveCaptionText;
            foreach (Control c in new Control[] { caption, title })
            {
                c.MouseDown += CaptionMouseDown;
                c.MouseMove += CaptionMouseMove;
                c.MouseUp += (s, e) => dragging = false;
                c.DoubleClick += (s, e) => ToggleMaximize();
            }

            minButton = CaptionButton("_", (s, e) => { Form f = FindForm(); if (f != null) f.WindowState = FormWindowState.Minimized; });
            maxButton = CaptionButton("\u25A1", (s, e) => ToggleMaximize());
            closeButton = CaptionButton("\u00D7", (s, e) => FindForm()?.Close());

            caption.Controls.Add(title);
            caption.Controls.Add(minButton);
            caption.Controls.Add(maxButton);
            caption.Controls.Add(closeButton);
            caption.Controls.Add(startButton);
            ArrangeCaption();

            Controls.Add(body);
            Controls.Add(tabStrip);
            Controls.Add(caption);
        }

        public RadItemOwnerCollection CommandTabs { get; }
        public RadMenuButtonItem ExitButton { get; }
        public RadMenuButtonItem OptionsButton { get; }
        public RibbonBarLocalizationSettings LocalizationSettings { get; } = new RibbonBarLocalizationSettings();
        public bool ShowLayoutModeButton { get; set; }
        public int SimplifiedHeight { get; set; }
        public string ThemeName { get; set; }

        public Image StartButtonImage
        {
            get { return startButton.Image; }
            set { startButton.Image = value; }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        internal void SelectTab(RibbonTab tab)
        {
            foreach (RibbonTab t in CommandTabs.OfType<RibbonTab>())
                t.SetSelected(t == tab);
            selected = tab;
            if (!dirty)
                ShowSelected();
        }

        // Called when tabs or any element under them are added or removed: the views are made again.
        internal void MarkDirty()
        {
            dirty = true;
            if (IsHandleCreated && !rebuildPosted)
            {
                rebuildPosted = true;
                BeginInvoke(new Action(() =>
                {
                    rebuildPosted = false;
                    if (dirty)
                        Rebuild();
                }));
            }
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (dirty)
                Rebuild();
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            title.Text = Text;
        }

        protected override void OnRightToLeftChanged(EventArgs e)
        {
            base.OnRightToLeftChanged(e);
            ArrangeCaption();
            MarkDirty();
        }

        internal bool IsRightToLeft => RightToLeft == RightToLeft.Yes;

        private void OnTabsChanged()
        {
            foreach (RibbonTab t in CommandTabs.OfType<RibbonTab>())
                t.Ribbon = this;
            MarkDirty();
        }

        private void Rebuild()
        {
            dirty = false;
            body.Controls.Clear();
            foreach (Control view in tabViews.Values)
                view.Dispose();
            tabViews.Clear();
            tabButtons.Clear();
            foreach (RadItem tab in CommandTabs)
                DetachViews(tab);
            tabStrip.Items.Clear();
            // The strips are laid out left to right (Mono ignores RightToLeft on a ToolStrip); a right-to-left
            // ribbon puts its items from the right edge or in reverse order instead.
            tabStrip.RightToLeft = RightToLeft.No;

            foreach (RibbonTab tab in CommandTabs.OfType<RibbonTab>())
            {
                var button = new ToolStripButton { AutoToolTip = false };
                if (IsRightToLeft)
                    button.Alignment = ToolStripItemAlignment.Right;
                RibbonTab t = tab;
                button.Click += (s, e) => SelectTab(t);
                tab.ViewUpdater = () =>
                {
                    button.Text = t.Text;
                    button.Enabled = t.Enabled;
                    button.Available = t.IsShown;
                    if (t.Font != null)
                        button.Font = t.Font;
                };
                tab.ViewUpdater();
                tabButtons[tab] = button;
                tabStrip.Items.Add(button);
            }

            var tabs = CommandTabs.OfType<RibbonTab>().ToList();
            RibbonTab sel = tabs.FirstOrDefault(t => t.IsSelected && t.IsShown) ?? tabs.FirstOrDefault(t => t.IsShown);
            foreach (RibbonTab t in tabs)
                t.SetSelected(t == sel);
            selected = sel;
            ShowSelected();
        }

        private static void DetachViews(RadItem item)
        {
            item.ViewUpdater = null;
            foreach (RadItem child in item.Children)
                DetachViews(child);
        }

        private void ShowSelected()
        {
            foreach (KeyValuePair<RibbonTab, ToolStripButton> kv in tabButtons)
                kv.Value.Checked = kv.Key == selected;
            body.Controls.Clear();
            if (selected == null)
                return;
            if (!tabViews.TryGetValue(selected, out Control view))
            {
                view = new TabView(this, selected);
                tabViews[selected] = view;
            }
            body.Controls.Add(view);
        }

        private void ShowStartMenu()
        {
            startMenu.Items.Clear();
            startMenu.RightToLeft = RightToLeft;
            startMenu.Items.Add(OptionsButton.Text, OptionsButton.Image, (s, e) => OptionsButton.PerformClick());
            startMenu.Items.Add(new ToolStripSeparator());
            startMenu.Items.Add(ExitButton.Text, ExitButton.Image, (s, e) => ExitButton.PerformClick());
            startMenu.Show(startButton, new Point(0, startButton.Height));
        }

        private Button CaptionButton(string text, EventHandler click)
        {
            var b = new Button { Text = text, Width = 36, FlatStyle = FlatStyle.Flat, TabStop = false, ForeColor = SystemColors.ActiveCaptionText };
            b.FlatAppearance.BorderSize = 0;
            b.Click += click;
            return b;
        }

        private void ArrangeCaption()
        {
            bool rtl = IsRightToLeft;
            startButton.Dock = rtl ? DockStyle.Right : DockStyle.Left;
            foreach (Button b in new[] { minButton, maxButton, closeButton })
                b.Dock = rtl ? DockStyle.Left : DockStyle.Right;
        }

        private void ToggleMaximize()
        {
            Form f = FindForm();
            if (f != null)
                f.WindowState = f.WindowState == FormWindowState.Maximized ? FormWindowState.Normal : FormWindowState.Maximized;
        }

        private void CaptionMouseDown(object sender, MouseEventArgs e)
        {
            Form f = FindForm();
            if (e.Button != MouseButtons.Left || f == null || f.WindowState != FormWindowState.Normal)
                return;
            dragging = true;
            dragStart = Cursor.Position;
            formStart = f.Location;
        }

        private void CaptionMouseMove(object sender, MouseEventArgs e)
        {
            Form f = FindForm();
            if (!dragging || f == null)
                return;
            Point p = Cursor.Position;
            f.Location = new Point(formStart.X + p.X - dragStart.X, formStart.Y + p.Y - dragStart.Y);
        }

        // The groups of one tab, side by side (from the right when the ribbon is right-to-left).
        private sealed class TabView : FlowLayoutPanel
        {
            public TabView(RadRibbonBar ribbon, RibbonTab tab)
            {
                Dock = DockStyle.Fill;
                WrapContents = false;
                AutoScroll = false;
                FlowDirection = ribbon.IsRightToLeft ? FlowDirection.RightToLeft : FlowDirection.LeftToRight;
                Padding = new Padding(2);
                foreach (RadRibbonBarGroup group in tab.Items.OfType<RadRibbonBarGroup>())
                    Controls.Add(new GroupView(ribbon, group));
                Arrange();
            }

            // Every group gets the height of the tallest, so the captions line up.
            public void Arrange()
            {
                List<GroupView> groups = Controls.OfType<GroupView>().ToList();
                int h = groups.Count == 0 ? 0 : groups.Max(g => g.NaturalSize.Height);
                foreach (GroupView g in groups)
                    g.Size = new Size(g.NaturalSize.Width, h);
            }
        }

        // One RadRibbonBarGroup: its items in ToolStrips (a RadRibbonBarButtonGroup gets a strip of its own),
        // with the group's text drawn along the bottom.
        private sealed class GroupView : Control
        {
            private const int CaptionHeight = 20;
            private readonly RadRibbonBar ribbon;
            private readonly RadRibbonBarGroup group;
            private readonly List<KeyValuePair<ToolStrip, RadItem>> strips = new List<KeyValuePair<ToolStrip, RadItem>>();

            public GroupView(RadRibbonBar ribbon, RadRibbonBarGroup group)
            {
                this.ribbon = ribbon;
                this.group = group;
                SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
                Margin = new Padding(1, 0, 1, 0);
                if (group.Font != null)
                    Font = group.Font;

                ToolStrip current = null;
                foreach (RadItem item in group.Items)
                {
                    if (item is RadRibbonBarButtonGroup buttonGroup)
                    {
                        ToolStrip strip = NewStrip(buttonGroup.Orientation == Orientation.Vertical);
                        foreach (RadItem child in buttonGroup.Items)
                            AddItem(strip, CreateItem(child, Measure, ribbon.IsRightToLeft));
                        AddStrip(strip, buttonGroup);
                        buttonGroup.ViewUpdater = () => { strip.Visible = buttonGroup.IsShown; Measure(); };
                        current = null;
                    }
                    else
                    {
                        if (current == null)
                        {
                            current = NewStrip(group.Orientation == Orientation.Vertical);
                            AddStrip(current, null);
                        }
                        AddItem(current, CreateItem(item, Measure, ribbon.IsRightToLeft));
                    }
                }
                group.ViewUpdater = () => { Visible = group.IsShown; Invalidate(); Measure(); };
                Visible = group.IsShown;
                Measure();
            }

            public Size NaturalSize { get; private set; }

            private void AddItem(ToolStrip strip, ToolStripItem item)
            {
                if (ribbon.IsRightToLeft && strip.LayoutStyle == ToolStripLayoutStyle.HorizontalStackWithOverflow)
                    strip.Items.Insert(0, item);
                else
                    strip.Items.Add(item);
            }

            private void AddStrip(ToolStrip strip, RadItem owner)
            {
                strips.Add(new KeyValuePair<ToolStrip, RadItem>(strip, owner));
                Controls.Add(strip);
            }

            private IEnumerable<ToolStrip> ShownStrips => strips.Where(kv => kv.Value == null || kv.Value.IsShown).Select(kv => kv.Key);

            // The strips and their items get explicit sizes: Mono's ToolStrip does not grow for 48-pixel images.
            private static void SizeStrip(ToolStrip strip)
            {
                bool vertical = strip.LayoutStyle == ToolStripLayoutStyle.VerticalStackWithOverflow;
                List<ToolStripItem> shown = strip.Items.Cast<ToolStripItem>().Where(i => i.Available).ToList();
                int maxW = shown.Count == 0 ? 0 : shown.Max(i => i.Width);
                int maxH = shown.Count == 0 ? 0 : shown.Max(i => i.Height);
                if (vertical)
                {
                    foreach (ToolStripItem i in shown)
                        i.Width = maxW;
                    strip.Size = new Size(maxW + 2, shown.Sum(i => i.Height + i.Margin.Vertical) + 2);
                }
                else
                {
                    strip.Size = new Size(shown.Sum(i => i.Width + i.Margin.Horizontal) + 2, maxH + 4);
                }
            }

            private void Measure()
            {
                int w = 0, h = 0;
                foreach (KeyValuePair<ToolStrip, RadItem> kv in strips)
                    SizeStrip(kv.Key);
                foreach (ToolStrip s in ShownStrips)
                {
                    w += s.Width;
                    h = Math.Max(h, s.Height);
                }
                Size text = TextRenderer.MeasureText(group.Text ?? "", Font);
                NaturalSize = new Size(Math.Max(w, text.Width + 8) + 6, h + CaptionHeight + 4);
                (Parent as TabView)?.Arrange();
                PerformLayout();
            }

            protected override void OnLayout(LayoutEventArgs levent)
            {
                bool rtl = ribbon.IsRightToLeft;
                int x = rtl ? Width - 3 : 3;
                foreach (ToolStrip s in ShownStrips)
                {
                    if (rtl)
                        x -= s.Width;
                    s.Location = new Point(x, 2);
                    if (!rtl)
                        x += s.Width;
                }
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                bool rtl = ribbon.IsRightToLeft;
                var textRect = new Rectangle(0, Height - CaptionHeight, Width, CaptionHeight);
                TextFormatFlags flags = TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine;
                if (rtl)
                    flags |= TextFormatFlags.RightToLeft;
                TextRenderer.DrawText(e.Graphics, group.Text, Font, textRect, SystemColors.GrayText, flags);
                int lineX = rtl ? 0 : Width - 1;
                e.Graphics.DrawLine(SystemPens.ControlDark, lineX, 4, lineX, Height - 4);
            }
        }

        private sealed class FlatRenderer : ToolStripSystemRenderer
        {
            protected override void OnRenderToolStripBorder(ToolStripRenderEventArgs e)
            {
            }
        }

        private static ToolStrip NewStrip(bool vertical)
        {
            return new ToolStrip
            {
                Dock = DockStyle.None,
                AutoSize = false,
                GripStyle = ToolStripGripStyle.Hidden,
                CanOverflow = false,
                LayoutStyle = vertical ? ToolStripLayoutStyle.VerticalStackWithOverflow : ToolStripLayoutStyle.HorizontalStackWithOverflow,
                Padding = new Padding(0),
                Renderer = new FlatRenderer(),
                RightToLeft = RightToLeft.No,
                BackColor = SystemColors.Control
            };
        }

        // A ribbon element as a ToolStrip item: a RadDropDownButtonElement is a split button whose body raises
        // the element's Click and whose arrow opens its Items; a RadButtonElement is a button.
        private static ToolStripItem CreateItem(RadItem item, Action relayout, bool rtl)
        {
            if (item is RadDropDownButtonElement dropDown)
            {
                var b = new ToolStripSplitButton { AutoToolTip = false };
                b.DropDown.RightToLeft = rtl ? RightToLeft.Yes : RightToLeft.No;
                b.ButtonClick += (s, e) => dropDown.PerformClick();
                foreach (RadItem child in dropDown.Items)
                    b.DropDownItems.Add(CreateMenuItem(child));
                dropDown.ViewUpdater = () => { ApplyButton(b, dropDown); relayout(); };
                ApplyButton(b, dropDown);
                return b;
            }
            if (item is RadButtonItem button)
            {
                var b = new ToolStripButton { AutoToolTip = false };
                b.Click += (s, e) => button.PerformClick();
                button.ViewUpdater = () => { ApplyButton(b, button); relayout(); };
                ApplyButton(b, button);
                return b;
            }
            var label = new ToolStripLabel();
            item.ViewUpdater = () => { label.Text = item.Text; label.Available = item.IsShown; relayout(); };
            label.Text = item.Text;
            label.Available = item.IsShown;
            return label;
        }

        private static ToolStripItem CreateMenuItem(RadItem item)
        {
            if (item is RadMenuSeparatorItem)
            {
                var sep = new ToolStripSeparator();
                item.ViewUpdater = () => sep.Available = item.IsShown;
                sep.Available = item.IsShown;
                return sep;
            }
            var mi = new ToolStripMenuItem();
            mi.Click += (s, e) => item.PerformClick();
            if (item is RadMenuItem menuItem)
                foreach (RadItem child in menuItem.Items)
                    mi.DropDownItems.Add(CreateMenuItem(child));
            item.ViewUpdater = () =>
            {
                mi.Text = item.Text;
                mi.Enabled = item.Enabled;
                mi.Available = item.IsShown;
                if (item.Font != null)
                    mi.Font = item.Font;
                if (item is RadButtonItem b)
                    mi.Image = b.Image;
            };
            item.ViewUpdater();
            return mi;
        }

        private static void ApplyButton(ToolStripItem t, RadButtonItem b)
        {
            t.AutoSize = true;
            if (b.Font != null)
                t.Font = b.Font;
            t.Text = b.Text;
            t.Image = b.Image;
            t.ImageScaling = ToolStripItemImageScaling.None;
            t.DisplayStyle = b.Image != null ? ToolStripItemDisplayStyle.ImageAndText : ToolStripItemDisplayStyle.Text;
            t.TextImageRelation = b.TextImageRelation;
            t.ImageAlign = b.ImageAlignment;
            t.TextAlign = b.TextAlignment;
            t.Enabled = b.Enabled;
            t.Available = b.IsShown;
            Size size = t.GetPreferredSize(Size.Empty);
            t.AutoSize = false;
            t.Size = size;
        }
    }
}
