// A small stand-in for the line shapes of Microsoft.VisualBasic.PowerPacks, not the product:
// a ShapeContainer control that draws the LineShapes it holds.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks
{
    public abstract class Shape
    {
        public string Name { get; set; }
        public AnchorStyles Anchor { get; set; }
        public ShapeContainer Parent { get; internal set; }

        internal abstract void Dibujo(Graphics g);
    }

    public class LineShape : Shape
    {
        public LineShape() { BorderColor = Color.Black; }

        public int X1 { get; set; }
        public int Y1 { get; set; }
        public int X2 { get; set; }
        public int Y2 { get; set; }
        public Color BorderColor { get; set; }

        internal override void Dibujo(Graphics g)
        {
            using (Pen lapiz = new Pen(BorderColor)) g.DrawLine(lapiz, X1, Y1, X2, Y2);
        }
    }

    /// <summary>
    /// Only AddRange sets each shape's Parent and repaints the container; shapes added with the
    /// inherited Add get neither, unlike PowerPacks, where adding a shape sets its parent.
    /// </summary>
    public class ShapeCollection : List<Shape>
    {
        private readonly ShapeContainer contenedor;
        internal ShapeCollection(ShapeContainer contenedor) { this.contenedor = contenedor; }

        public new void AddRange(IEnumerable<Shape> shapes)
        {
            foreach (Shape s in shapes) { s.Parent = contenedor; Add(s); }
            contenedor.Invalidate();
        }
    }

    public class ShapeContainer : Control
    {
        private readonly ShapeCollection shapes;

        public ShapeContainer()
        {
            shapes = new ShapeCollection(this);
            DoubleBuffered = true;
        }

        public ShapeCollection Shapes { get { return shapes; } }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (Shape s in shapes) s.Dibujo(e.Graphics);
        }
    }
}
