// Stands in for the commercial C1.C1Excel library (C1XLBook and its XL* types), which no
// package registry serves. It holds only the members that ModulLantario's Excel exports
// call and hands the book on to NPOI (HSSF) to write a real .xls file on Save.
// Sizes (column widths, picture place and size) are in twips, as the callers give them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace C1.C1Excel
{
    /// <summary>
    /// C1Excel's line style and alignment enums have further members (such as Medium or Thick lines
    /// and Left, Right or Top alignment); this stub keeps only these, so any other style or
    /// alignment cannot be expressed here.
    /// </summary>
    public enum XLLineStyleEnum { None, Thin }
    public enum XLAlignHorzEnum { General, Center }
    public enum XLAlignVertEnum { Bottom, Center }

    public class C1XLBook
    {
        // A new or cleared book holds one empty sheet.
        public List<XLSheet> Sheets { get; } = new List<XLSheet> { new XLSheet() };

        public void Clear()
        {
            Sheets.Clear();
            Sheets.Add(new XLSheet());
        }

        /// <summary>
        /// Unlike C1XLBook.Save, which chooses the format from the file's extension, this always
        /// writes a BIFF8 .xls workbook through NPOI, even for a name ending in .xlsx; each
        /// distinct XLStyle object becomes one shared HSSF cell style.
        /// </summary>
        public void Save(string fileName)
        {
            var wb = new HSSFWorkbook();
            var styles = new Dictionary<XLStyle, ICellStyle>();
            foreach (var xs in Sheets)
                xs.Write(wb, styles);
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                wb.Write(fs);
        }
    }

    public class XLStyle
    {
        public XLStyle(C1XLBook book) { }
        public Font Font { get; set; }
        public Color ForeColor { get; set; }
        public Color BackColor { get; set; }
        public XLAlignHorzEnum AlignHorz { get; set; }
        public XLAlignVertEnum AlignVert { get; set; }
        internal XLLineStyleEnum Border;

        // Sets the same line on all four sides of the cell.
        public void SetBorderStyle(XLLineStyleEnum style) { Border = style; }

        internal ICellStyle ToHssf(HSSFWorkbook wb)
        {
            var cs = wb.CreateCellStyle();
            var palette = wb.GetCustomPalette();
            var font = wb.CreateFont();
            if (Font != null)
            {
                font.FontName = Font.OriginalFontName ?? Font.Name;
                font.FontHeightInPoints = Font.SizeInPoints;
                font.IsBold = Font.Bold;
                font.IsItalic = Font.Italic;
                font.IsStrikeout = Font.Strikeout;
                if (Font.Underline) font.Underline = FontUnderlineType.Single;
            }
            if (!ForeColor.IsEmpty) font.Color = palette.FindSimilarColor(ForeColor.R, ForeColor.G, ForeColor.B).Indexed;
            cs.SetFont(font);
            if (!BackColor.IsEmpty)
            {
                cs.FillForegroundColor = palette.FindSimilarColor(BackColor.R, BackColor.G, BackColor.B).Indexed;
                cs.FillPattern = FillPattern.SolidForeground;
            }
            cs.Alignment = AlignHorz == XLAlignHorzEnum.Center ? HorizontalAlignment.Center : HorizontalAlignment.General;
            cs.VerticalAlignment = AlignVert == XLAlignVertEnum.Center ? VerticalAlignment.Center : VerticalAlignment.Bottom;
            var line = Border == XLLineStyleEnum.Thin ? BorderStyle.Thin : BorderStyle.None;
            cs.BorderTop = cs.BorderBottom = cs.BorderLeft = cs.BorderRight = line;
            return cs;
        }
    }

    public class XLCell
    {
        public object Value { get; set; }
        public XLStyle Style { get; set; }

        public void SetValue(object value, XLStyle style)
        {
            Value = value;
            Style = style;
        }
    }

    // Rows r1..r2, columns c1..c2, all counted from 0.
    public class XLCellRange
    {
        public XLCellRange(int rowFrom, int rowTo, int colFrom, int colTo)
        {
            Address = new CellRangeAddress(rowFrom, rowTo, colFrom, colTo);
        }
        internal readonly CellRangeAddress Address;
    }

    // A picture placed as a cell's Value: offset x, y inside that cell and size w x h, in twips.
    public class XLPictureShape
    {
        public XLPictureShape(Image image, int x, int y, int width, int height)
        {
            Image = image; X = x; Y = y; Width = width; Height = height;
        }
        internal readonly Image Image;
        internal readonly int X, Y, Width, Height;
    }

    public class XLColumn
    {
        // Width in twips; below 0 keeps the default width.
        public int Width { get; set; } = -1;
    }

    // Reading Columns(i) makes the sheet hold columns 0 to i; For Each walks the columns held.
    public class XLColumnCollection : IEnumerable<XLColumn>
    {
        private readonly List<XLColumn> list = new List<XLColumn>();

        public XLColumn this[int index]
        {
            get
            {
                while (list.Count <= index) list.Add(new XLColumn());
                return list[index];
            }
        }

        public IEnumerator<XLColumn> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public class XLPrintSettings
    {
        public bool Landscape { get; set; }
        public PaperKind PaperKind { get; set; }
    }

    public class XLSheet
    {
        // Twips per NPOI column width unit (1/256 of a character, about 7 pixels of 15 twips).
        private const double TwipsPerUnit = 105.0 / 256;
        private readonly Dictionary<(int, int), XLCell> cells = new Dictionary<(int, int), XLCell>();

        public string Name { get; set; } = "Sheet1";
        public XLColumnCollection Columns { get; } = new XLColumnCollection();
        public List<XLCellRange> MergedCells { get; } = new List<XLCellRange>();
        public XLPrintSettings PrintSettings { get; } = new XLPrintSettings();

        public XLCell this[int row, int col]
        {
            get
            {
                if (!cells.TryGetValue((row, col), out var cell))
                    cells[(row, col)] = cell = new XLCell();
                return cell;
            }
        }

        internal void Write(HSSFWorkbook wb, Dictionary<XLStyle, ICellStyle> styles)
        {
            var sh = wb.CreateSheet(Name);
            int i = 0;
            foreach (var col in Columns)
            {
                if (col.Width >= 0) sh.SetColumnWidth(i, Math.Min((int)(col.Width / TwipsPerUnit), 255 * 256));
                i++;
            }
            sh.PrintSetup.Landscape = PrintSettings.Landscape;
            if (PrintSettings.PaperKind != 0) sh.PrintSetup.PaperSize = (short)PrintSettings.PaperKind;
            foreach (var r in MergedCells)
                sh.AddMergedRegion(r.Address);

            IDrawing patriarch = null;
            foreach (var entry in cells)
            {
                int row = entry.Key.Item1, col = entry.Key.Item2;
                var xc = entry.Value;
                var c = (sh.GetRow(row) ?? sh.CreateRow(row)).CreateCell(col);
                if (xc.Style != null)
                {
                    if (!styles.TryGetValue(xc.Style, out var cs))
                        styles[xc.Style] = cs = xc.Style.ToHssf(wb);
                    c.CellStyle = cs;
                }
                switch (xc.Value)
                {
                    case null: break;
                    case string s: c.SetCellValue(s); break;
                    case bool b: c.SetCellValue(b); break;
                    case XLPictureShape p: (patriarch = patriarch ?? sh.CreateDrawingPatriarch()).CreatePicture(Anchor(sh, p, row, col), Picture(wb, p.Image)); break;
                    case byte _: case sbyte _: case short _: case ushort _: case int _: case uint _:
                    case long _: case ulong _: case float _: case double _: case decimal _:
                        c.SetCellValue(Convert.ToDouble(xc.Value)); break;
                    default: c.SetCellValue(xc.Value.ToString()); break;
                }
            }
        }

        private static int Picture(HSSFWorkbook wb, Image image)
        {
            using (var ms = new MemoryStream())
            {
                image.Save(ms, ImageFormat.Png);
                return wb.AddPicture(ms.ToArray(), PictureType.PNG);
            }
        }

        // HSSF anchors a picture by cell plus offset (1/1024 of the column, 1/256 of the row).
        private static HSSFClientAnchor Anchor(ISheet sh, XLPictureShape p, int row, int col)
        {
            Func<int, int> colTwips = c => (int)(sh.GetColumnWidth(c) * TwipsPerUnit);
            Func<int, int> rowTwips = r => sh.GetRow(r)?.Height ?? sh.DefaultRowHeight;
            Locate(colTwips, col, p.X, out int c1, out int dx1);
            Locate(rowTwips, row, p.Y, out int r1, out int dy1);
            Locate(colTwips, col, p.X + p.Width, out int c2, out int dx2);
            Locate(rowTwips, row, p.Y + p.Height, out int r2, out int dy2);
            return new HSSFClientAnchor(dx1 * 1023 / colTwips(c1), dy1 * 255 / rowTwips(r1),
                dx2 * 1023 / colTwips(c2), dy2 * 255 / rowTwips(r2), c1, r1, c2, r2);
        }

        private static void Locate(Func<int, int> size, int start, int offset, out int index, out int rest)
        {
            index = start;
            while (offset >= size(index)) offset -= size(index++);
            rest = offset;
        }
    }
}
