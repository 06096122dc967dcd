// Stands in for the Telerik UI for WinForms library (not served by any registry here):
// RadDock and its DocumentContainer. With AutoDetectMdiChildren the owning form becomes an MDI container; while an
// MDI child is shown the dock steps aside so the form's MdiClient (behind it) shows the children, and
// DockWindowAdded is raised for each child when it is first shown. With no child shown, the dock and its
// DocumentContainer (with its BackgroundImage) are seen.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Telerik.WinControls.UI.Docking
{
    public enum DockType
    {
        ToolWindow,
        Document
    }

    public enum DockWindowInsertOrder
    {
        Default,
        InFront,
        ToBack
    }

    public enum SplitPanelSizeMode
    {
        Auto,
        Absolute,
        Relative,
        Fill
    }

    public class SplitPanelSizeInfo
    {
        public Size AbsoluteSize { get; set; }
        public SplitPanelSizeMode SizeMode { get; set; }
        public Size SplitterCorrection { get; set; }
    }

    public class DocumentManager
    {
        public DockWindowInsertOrder DocumentInsertOrder { get; set; }
    }

    // The window that shows one MDI child.
    public class DockWindow
    {
        private readonly Form form;

        internal DockWindow(Form form)
        {
            this.form = form;
        }

        public void Select()
        {
            form.BringToFront();
            form.Activate();
        }
    }

    public class DockWindowEventArgs : EventArgs
    {
        public DockWindowEventArgs(DockWindow dockWindow)
        {
            DockWindow = dockWindow;
        }

        public DockWindow DockWindow { get; }
    }

    public class DocumentContainer : Control, ISupportInitialize
    {
        public DocumentContainer()
        {
            Dock = DockStyle.Fill;
            BackColor = SystemColors.AppWorkspace;
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
        }

        public bool EnableImmediateResize { get; set; }
        public RootRadElement RootElement { get; } = new RootRadElement();
        public SplitPanelSizeInfo SizeInfo { get; } = new SplitPanelSizeInfo();
        public int SplitterWidth { get; set; }
        public string ThemeName { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    public class RadDock : Control, ISupportInitialize
    {
        private bool autoDetectMdiChildren;
        private MdiClient mdiClient;
        private readonly HashSet<Form> announced = new HashSet<Form>();

        public RadDock()
        {
            BackColor = SystemColors.AppWorkspace;
        }

        public bool AutoDetectMdiChildren
        {
            get { return autoDetectMdiChildren; }
            set { autoDetectMdiChildren = value; AttachToForm(); }
        }

        public DocumentManager DocumentManager { get; } = new DocumentManager();
        public bool EnableImmediateResize { get; set; }
        public bool IsCleanUpTarget { get; set; }
        public DockType MdiChildrenDockType { get; set; }
        public RootRadElement RootElement { get; } = new RootRadElement();
        public bool ShowDocumentCloseButton { get; set; }
        public int SplitterWidth { get; set; }
        public string ThemeName { get; set; }
        public DockWindowInsertOrder ToolWindowInsertOrder { get; set; }

        private DocumentContainer mainDocumentContainer;

        public DocumentContainer MainDocumentContainer
        {
            get { return mainDocumentContainer; }
            set
            {
                mainDocumentContainer = value;
                if (value != null && !Controls.Contains(value))
                    Controls.Add(value);
            }
        }

        public event EventHandler<DockWindowEventArgs> DockWindowAdded;

        protected virtual void OnDockWindowAdded(DockWindowEventArgs e)
        {
            DockWindowAdded?.Invoke(this, e);
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        protected override void OnParentChanged(EventArgs e)
        {
            base.OnParentChanged(e);
            AttachToForm();
        }

        private void AttachToForm()
        {
            if (!autoDetectMdiChildren || !(Parent is Form form))
                return;
            if (!form.IsMdiContainer)
                form.IsMdiContainer = true;
            MdiClient client = form.Controls.OfType<MdiClient>().FirstOrDefault();
            if (client == null || client == mdiClient)
                return;
            if (mdiClient != null)
            {
                mdiClient.ControlAdded -= ChildAdded;
                mdiClient.ControlRemoved -= ChildRemoved;
            }
            mdiClient = client;
            mdiClient.ControlAdded += ChildAdded;
            mdiClient.ControlRemoved += ChildRemoved;
        }

        private void ChildAdded(object sender, ControlEventArgs e)
        {
            if (e.Control is Form child)
            {
                child.VisibleChanged += ChildVisibleChanged;
                if (child.Visible)
                    ChildVisibleChanged(child, EventArgs.Empty);
            }
        }

        private void ChildRemoved(object sender, ControlEventArgs e)
        {
            if (e.Control is Form child)
            {
                child.VisibleChanged -= ChildVisibleChanged;
                announced.Remove(child);
            }
            UpdateVisibility();
        }

        private void ChildVisibleChanged(object sender, EventArgs e)
        {
            var child = (Form)sender;
            UpdateVisibility();
            if (child.Visible && announced.Add(child))
                OnDockWindowAdded(new DockWindowEventArgs(new DockWindow(child)));
        }

        private void UpdateVisibility()
        {
            bool anyShown = mdiClient != null && mdiClient.Controls.OfType<Form>().Any(f => f.Visible && !f.IsDisposed);
            Visible = !anyShown;
        }
    }
}
