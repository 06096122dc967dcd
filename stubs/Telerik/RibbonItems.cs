// Stands in for the Telerik UI for WinForms library (not served by any registry here):
// the ribbon and menu elements frmMain uses (tabs, groups, button groups, buttons, drop-down buttons, menu items).
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public enum DropDownButtonArrowPosition
    {
        Right,
        Left,
        Top,
        Bottom
    }

    public enum RadDirection
    {
        Left,
        Right,
        Up,
        Down
    }

    // Common part of the clickable elements: image and text placement.
    public class RadButtonItem : RadItem
    {
        private Image image;
        private TextImageRelation textImageRelation = TextImageRelation.Overlay;

        public Image Image
        {
            get { return image; }
            set { image = value; UpdateView(); }
        }

        public TextImageRelation TextImageRelation
        {
            get { return textImageRelation; }
            set { textImageRelation = value; UpdateView(); }
        }

        public ContentAlignment ImageAlignment { get; set; } = ContentAlignment.MiddleCenter;
        public ContentAlignment TextAlignment { get; set; } = ContentAlignment.MiddleCenter;
        public bool UseCompatibleTextRendering { get; set; }
    }

    public class RadButtonElement : RadButtonItem
    {
        public bool ShowBorder { get; set; } = true;
        public bool CanFocus { get; set; }
        public ClickMode ClickMode { get; set; } = ClickMode.Release;
    }

    // The ribbon's ExitButton and OptionsButton.
    public class RadMenuButtonItem : RadButtonItem
    {
        public RadButtonElement ButtonElement { get; } = new RadButtonElement();
    }

    public class RadDropDownButtonElement : RadButtonItem
    {
        public RadDropDownButtonElement()
        {
            Items = new RadItemOwnerCollection(this);
        }

        public RadItemOwnerCollection Items { get; }
        public Size ArrowButtonMinSize { get; set; }
        public DropDownButtonArrowPosition ArrowPosition { get; set; } = DropDownButtonArrowPosition.Right;
        public RadDirection DropDownDirection { get; set; } = RadDirection.Down;
        public bool ExpandArrowButton { get; set; }

        internal override IEnumerable<RadItem> Children => Items;
    }

    public class RadMenuItem : RadButtonItem
    {
        public RadMenuItem()
        {
            Items = new RadItemOwnerCollection(this);
        }

        public RadItemOwnerCollection Items { get; }

        internal override IEnumerable<RadItem> Children => Items;
    }

    public class RadMenuSeparatorItem : RadButtonItem
    {
    }

    public class RadRibbonBarButtonGroup : RadItem
    {
        public RadRibbonBarButtonGroup()
        {
            Items = new RadItemOwnerCollection(this);
        }

        public RadItemOwnerCollection Items { get; }
        public Orientation Orientation { get; set; } = Orientation.Horizontal;
        public Padding Padding { get; set; }
        public bool ShowBorder { get; set; } = true;

        internal override IEnumerable<RadItem> Children => Items;
    }

    public class RadRibbonBarGroup : RadItem
    {
        public RadRibbonBarGroup()
        {
            Items = new RadItemOwnerCollection(this);
        }

        public RadItemOwnerCollection Items { get; }
        public Orientation Orientation { get; set; } = Orientation.Horizontal;
        public Orientation TextOrientation { get; set; } = Orientation.Horizontal;
        public string CustomFont { get; set; }
        public float CustomFontSize { get; set; }

        internal override IEnumerable<RadItem> Children => Items;
    }

    public class RibbonTab : RadItem
    {
        private bool isSelected;

        public RibbonTab()
        {
            Items = new RadItemOwnerCollection(this);
        }

        public RadItemOwnerCollection Items { get; }
        public bool UseMnemonic { get; set; } = true;

        public bool IsSelected
        {
            get { return isSelected; }
            set
            {
                if (value && Ribbon != null)
                    Ribbon.SelectTab(this);
                else
                    isSelected = value;
            }
        }

        internal RadRibbonBar Ribbon;

        internal void SetSelected(bool value)
        {
            isSelected = value;
        }

        internal override IEnumerable<RadItem> Children => Items;

        internal override void OnStructureChanged()
        {
            Ribbon?.MarkDirty();
        }
    }
}
