// Replacement for the FarPoint Spread grid (FarPoint.Win part), written from the calls 005_BrivoTra makes.
// Borders, pictures and the shared appearance enums: property holders that the grid paints from.
using System;
using System.Drawing;

namespace FarPoint.Win
{
    public enum TextOrientation { TextHorizontal, TextVertical, TextRotateUp, TextRotateDown, TextVerticalFlipped, Horizontal, VerticalRight }
    public enum ButtonAlign { Right, Left }
    public enum VisualStyles { Auto, On, Off }
    public enum RenderStyle { Normal, Stretch, Center, Tile }
    public enum HorizontalAlignment { General, Left, Center, Right }
    public enum VerticalAlignment { General, Top, Center, Bottom }
    [Flags] public enum ComplexBorderSideStyle { None = 0, ThinLine = 1, MediumLine = 2, ThickLine = 3, DoubleLine = 4, Raised = 8, Lowered = 16, Strong = 32 }
    public enum BevelBorderType { Raised, Lowered }

    /// <summary>Common base of the cell borders; the grid draws each side that is on.</summary>
    public abstract class Border
    {
        internal Color Color = Color.Black;
        internal int Thickness = 1;
        internal bool Left = true, Top = true, Right = true, Bottom = true;
        internal bool DoubleLine;

        internal virtual void Paint(Graphics g, Rectangle r)
        {
            if (Thickness <= 0 && !DoubleLine) return;
            using (var p = new Pen(Color, Math.Max(1, Thickness)))
            {
                int x2 = r.Right - 1, y2 = r.Bottom - 1;
                if (Left) g.DrawLine(p, r.Left, r.Top, r.Left, y2);
                if (Top) g.DrawLine(p, r.Left, r.Top, x2, r.Top);
                if (Right) g.DrawLine(p, x2, r.Top, x2, y2);
                if (Bottom) g.DrawLine(p, r.Left, y2, x2, y2);
                if (DoubleLine)
                {
                    if (Left) g.DrawLine(p, r.Left + 2, r.Top, r.Left + 2, y2);
                    if (Top) g.DrawLine(p, r.Left, r.Top + 2, x2, r.Top + 2);
                    if (Right) g.DrawLine(p, x2 - 2, r.Top, x2 - 2, y2);
                    if (Bottom) g.DrawLine(p, r.Left, y2 - 2, x2, y2 - 2);
                }
            }
        }
    }

    public class LineBorder : Border
    {
        public LineBorder(Color color) : this(color, 1) { }
        public LineBorder(Color color, int thickness) { Color = color; Thickness = thickness; }
        public LineBorder(Color color, int thickness, bool left, bool top, bool right, bool bottom)
        {
            Color = color; Thickness = thickness; Left = left; Top = top; Right = right; Bottom = bottom;
        }
    }

    public class DoubleLineBorder : Border
    {
        public DoubleLineBorder(Color color, bool left, bool top, bool right, bool bottom)
        {
            Color = color; Left = left; Top = top; Right = right; Bottom = bottom; DoubleLine = true;
        }
    }

    public class EmptyBorder : Border
    {
        public EmptyBorder() { Thickness = 0; Left = Top = Right = Bottom = false; }
    }

    public class BevelBorder : Border
    {
        /// <summary>
        /// FarPoint draws a raised or lowered bevel; this stub only picks one line color and leaves
        /// the drawing to Border.Paint, which draws flat single lines.
        /// </summary>
        public BevelBorder(BevelBorderType type) { Color = type == BevelBorderType.Raised ? SystemColors.ControlDark : SystemColors.ControlDarkDark; }
    }

    public class ComplexBorderSide
    {
        internal readonly ComplexBorderSideStyle Style;
        public ComplexBorderSide(ComplexBorderSideStyle style) { Style = style; }
    }

    public class ComplexBorder : Border
    {
        public ComplexBorder(ComplexBorderSide side)
        {
            var s = side == null ? ComplexBorderSideStyle.None : side.Style;
            Thickness = s == ComplexBorderSideStyle.None ? 0 : ((s & ComplexBorderSideStyle.Strong) != 0 || (s & ComplexBorderSideStyle.ThickLine) == ComplexBorderSideStyle.ThickLine ? 2 : 1);
            DoubleLine = (s & ComplexBorderSideStyle.DoubleLine) != 0;
        }
    }

    /// <summary>A background picture of a cell type.</summary>
    public class Picture
    {
        public Image Image { get; set; }
        public RenderStyle Style { get; set; }
        public Color TransparencyColor { get; set; }
        public int TransparencyTolerance { get; set; }
        /// <summary>The alignments are taken as given; the grid does not draw background pictures.</summary>
        public Picture(Image image, RenderStyle style, Color transparencyColor, int transparencyTolerance, HorizontalAlignment alignHorz, VerticalAlignment alignVert)
        {
            Image = image; Style = style; TransparencyColor = transparencyColor; TransparencyTolerance = transparencyTolerance;
        }
    }
}

namespace FarPoint.Excel
{
    /// <summary>Options of FpSpread.SaveExcel; the program passes a plain number.</summary>
    [Flags] public enum ExcelSaveFlags { NoFlagsSet = 0 }
}

namespace FarPoint.CalcEngine
{
    /// <summary>Error values a formula can give.</summary>
    public sealed class CalcError
    {
        private readonly string _name;
        private CalcError(string name) { _name = name; }
        /// <summary>
        /// This stub defines only the #VALUE! error; FarPoint's CalcError also has the others, such
        /// as #DIV/0!, #REF! and #N/A.
        /// </summary>
        public static readonly CalcError Value = new CalcError("#VALUE!");
        public override string ToString() => _name;
    }
}
