// Stands in for the Visual Basic Power Packs line shapes (Microsoft.VisualBasic.PowerPacks: ShapeContainer, Shape, LineShape): the container draws its lines.
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public abstract class Shape : Component
    {
        public string Name { get; set; }
        public Color BorderColor { get; set; } = SystemColors.WindowText;
        public int BorderWidth { get; set; } = 1;
        public bool Visible { get; set; } = true;
        public ShapeContainer Parent { get; internal set; }
        internal abstract void Draw(Graphics g);
    }

    public class LineShape : Shape
    {
        public int X1 { get; set; }
        public int Y1 { get; set; }
        public int X2 { get; set; }
        public int Y2 { get; set; }
        public Point StartPoint { get => new Point(X1, Y1); set { X1 = value.X; Y1 = value.Y; } }
        public Point EndPoint { get => new Point(X2, Y2); set { X2 = value.X; Y2 = value.Y; } }

        internal override void Draw(Graphics g)
        {
            using (var pen = new Pen(BorderColor, BorderWidth)) g.DrawLine(pen, X1, Y1, X2, Y2);
        }
    }

    public class ShapeCollection : Collection<Shape>
    {
        private readonly ShapeContainer owner;
        internal ShapeCollection(ShapeContainer owner) { this.owner = owner; }
        public void AddRange(Shape[] shapes) { foreach (var s in shapes) Add(s); }
        /// <summary>
        /// Only inserting a shape sets its Parent and repaints the container. Removing a shape here
        /// neither clears its Parent nor invalidates the container, so it can stay painted until
        /// the next repaint, unlike Power Packs, where a removed shape leaves the view.
        /// </summary>
        protected override void InsertItem(int index, Shape item)
        {
            item.Parent = owner;
            base.InsertItem(index, item);
            owner.Invalidate();
        }
    }

    /// <summary>A transparent control that paints its shapes.</summary>
    public class ShapeContainer : UserControl
    {
        public ShapeContainer()
        {
            Shapes = new ShapeCollection(this);
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer, true);
            BackColor = Color.Transparent;
        }

        public ShapeCollection Shapes { get; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (var s in Shapes) if (s.Visible) s.Draw(e.Graphics);
        }
    }
}
