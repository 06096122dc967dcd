// Stands in for the Telerik UI for WinForms library (not served by any registry here):
// the element base types frmMain uses (RadItem, its Items collection, RootRadElement, ElementVisibility, ClickMode).
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;

namespace Telerik.WinControls
{
    // frmMain.2.vb assigns a Boolean (`rmnuRentals.Visibility = True`); VB turns True into -1 and False into 0,
    // so these values make True mean Visible and False mean Hidden.
    public enum ElementVisibility
    {
        Visible = -1,
        Hidden = 0,
        Collapsed = 1
    }

    public enum ClickMode
    {
        Release,
        Press,
        Hover
    }

    public class RootRadElement
    {
        public bool ApplyShapeToControl { get; set; }
        public Size MinSize { get; set; }
    }

    // One ribbon/menu element. Its WinForms view (made by RadRibbonBar) is refreshed through ViewUpdater.
    public class RadItem
    {
        private string text = "";
        private Font font;
        private bool enabled = true;
        private ElementVisibility visibility = ElementVisibility.Visible;

        public string Name { get; set; }

        public RadItem Parent { get; internal set; }

        public string Text
        {
            get { return text; }
            set { text = value ?? ""; UpdateView(); }
        }

        public Font Font
        {
            get { return font ?? Parent?.Font; }
            set { font = value; UpdateView(); }
        }

        // An element is enabled only while its parents are (RadRibbonBarButtonGroup1 starts disabled and
        // the licence code enables it; frmInVoiceFF reads frmMain.rmnuPDetails.Enabled, a child of it).
        public bool Enabled
        {
            get { return enabled && (Parent == null || Parent.Enabled); }
            set { enabled = value; UpdateView(); }
        }

        public ElementVisibility Visibility
        {
            get { return visibility; }
            set { visibility = value == ElementVisibility.Hidden || value == ElementVisibility.Collapsed ? value : ElementVisibility.Visible; UpdateView(); }
        }

        public event EventHandler Click;

        public void PerformClick()
        {
            OnClick(EventArgs.Empty);
        }

        protected virtual void OnClick(EventArgs e)
        {
            Click?.Invoke(this, e);
        }

        internal bool IsShown => visibility == ElementVisibility.Visible;

        internal Action ViewUpdater;

        internal virtual IEnumerable<RadItem> Children => new RadItem[0];

        internal void UpdateView()
        {
            ViewUpdater?.Invoke();
            foreach (RadItem child in Children)
                child.UpdateView();
        }

        internal virtual void OnStructureChanged()
        {
            Parent?.OnStructureChanged();
        }
    }

    public class RadItemOwnerCollection : Collection<RadItem>
    {
        private readonly RadItem owner;
        private readonly Action changed;

        internal RadItemOwnerCollection(RadItem owner, Action changed = null)
        {
            this.owner = owner;
            this.changed = changed;
        }

        public void AddRange(params RadItem[] items)
        {
            foreach (RadItem item in items)
                Add(item);
        }

        protected override void InsertItem(int index, RadItem item)
        {
            base.InsertItem(index, item);
            item.Parent = owner;
            Changed();
        }

        protected override void SetItem(int index, RadItem item)
        {
            this[index].Parent = null;
            base.SetItem(index, item);
            item.Parent = owner;
            Changed();
        }

        protected override void RemoveItem(int index)
        {
            this[index].Parent = null;
            base.RemoveItem(index);
            Changed();
        }

        protected override void ClearItems()
        {
            foreach (RadItem item in this)
                item.Parent = null;
            base.ClearItems();
            Changed();
        }

        private void Changed()
        {
            owner?.OnStructureChanged();
            changed?.Invoke();
        }
    }
}
