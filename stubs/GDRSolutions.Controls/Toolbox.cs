// Stand-in for the GDRSolutions.Controls toolbox, which no package registry serves: just the
// members the suite uses. It draws its groups and their items with the ImageList images, expands
// or collapses a group when its caption is clicked, and sets SelectedItem from the point clicked
// before MouseClick reaches the form.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace GDRSolutions.Controls
{
    public class ToolboxItem
    {
        public ToolboxItem(string caption, int imageIndex, object tag)
        {
            Caption = caption;
            ImageIndex = imageIndex;
            Tag = tag;
        }

        public string Caption { get; set; }
        public int ImageIndex { get; set; }
        public object Tag { get; set; }
    }

    public class ToolboxGroup
    {
        public ToolboxGroup(string caption)
        {
            Caption = caption;
            Items = new List<ToolboxItem>();
        }

        public string Caption { get; set; }
        public bool Expanded { get; set; }
        public List<ToolboxItem> Items { get; private set; }
    }

    public class Toolbox : Panel
    {
        const int RowHeight = 24;
        ToolboxItem mouseOver;

        public Toolbox()
        {
            Groups = new Dictionary<string, ToolboxGroup>();
            DoubleBuffered = true;
        }

        public ImageList ImageList { get; set; }
        public Dictionary<string, ToolboxGroup> Groups { get; private set; }
        public ToolboxItem SelectedItem { get; set; }
        public Color GroupColor { get; set; }
        public Color ItemBorderColor { get; set; }
        public Color MouseOverColor { get; set; }
        public Color SelectedItemColor { get; set; }
        public Color SelectedMouseOverColor { get; set; }

        // The group caption or item drawn at a point: one of the two is set.
        void HitTest(Point point, out ToolboxGroup group, out ToolboxItem item)
        {
            int top = AutoScrollPosition.Y;
            group = null;
            item = null;
            foreach (ToolboxGroup g in Groups.Values)
            {
                if (point.Y >= top && point.Y < top + RowHeight) { group = g; return; }
                top += RowHeight;
                if (!g.Expanded) continue;
                foreach (ToolboxItem i in g.Items)
                {
                    if (point.Y >= top && point.Y < top + RowHeight) { item = i; return; }
                    top += RowHeight;
                }
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            ToolboxGroup group;
            ToolboxItem item;
            HitTest(e.Location, out group, out item);
            if (group != null) group.Expanded = !group.Expanded;
            SelectedItem = item;
            Invalidate();
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            ToolboxGroup group;
            HitTest(e.Location, out group, out mouseOver);
            Invalidate();
            base.OnMouseMove(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int top = AutoScrollPosition.Y, width = ClientSize.Width;
            foreach (ToolboxGroup g in Groups.Values)
            {
                using (Brush brush = new SolidBrush(GroupColor))
                    e.Graphics.FillRectangle(brush, 0, top, width, RowHeight);
                e.Graphics.DrawString((g.Expanded ? "- " : "+ ") + g.Caption, new Font(Font, FontStyle.Bold), Brushes.Black, 4, top + 5);
                top += RowHeight;
                if (!g.Expanded) continue;
                foreach (ToolboxItem i in g.Items)
                {
                    Rectangle row = new Rectangle(2, top + 1, width - 5, RowHeight - 3);
                    if (i == SelectedItem || i == mouseOver)
                    {
                        Color back = i == SelectedItem ? (i == mouseOver ? SelectedMouseOverColor : SelectedItemColor) : MouseOverColor;
                        using (Brush brush = new SolidBrush(back))
                            e.Graphics.FillRectangle(brush, row);
                        using (Pen pen = new Pen(ItemBorderColor))
                            e.Graphics.DrawRectangle(pen, row);
                    }
                    if (ImageList != null && i.ImageIndex >= 0 && i.ImageIndex < ImageList.Images.Count)
                        e.Graphics.DrawImage(ImageList.Images[i.ImageIndex], 8, top + 4, 16, 16);
                    e.Graphics.DrawString(i.Caption, Font, Brushes.Black, 30, top + 5);
                    top += RowHeight;
                }
            }
            Size content = new Size(AutoScrollMinSize.Width, top - AutoScrollPosition.Y);
            if (AutoScrollMinSize != content) AutoScrollMinSize = content;
        }
    }
}
