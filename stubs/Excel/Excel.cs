// Stand-in for the Excel interop assembly Microsoft.Office.Interop.Excel. There is no Excel and no
// COM here: these classes hold only the members this program calls, in the shapes its VB and C#
// callers use, and read and write the real .xls/.xlsx files through NPOI. Values, formulas, merges,
// borders, fonts, number formats and alignment land in the file. Strings are taken as Excel takes
// typed text (numbers, percentages and dates in the current culture, "=" formulas, "'" text).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlBordersIndex { xlEdgeLeft = 7, xlEdgeTop = 8, xlEdgeBottom = 9, xlEdgeRight = 10, xlInsideVertical = 11, xlInsideHorizontal = 12 }

    public enum XlLineStyle { xlContinuous = 1, xlDouble = -4119 }

    public enum XlHAlign { xlHAlignRight = -4152 }

    public enum Constants { xlCenter = -4108 }

    /// <summary>Excel itself: the workbooks it has open. Nothing is shown, so Visible and DisplayAlerts are only kept.</summary>
    public class Application
    {
        internal readonly List<Workbook> open = new List<Workbook>();

        public Application() { Workbooks = new Workbooks(this); }

        public Workbooks Workbooks { get; }
        public bool Visible { get; set; }
        public bool DisplayAlerts { get; set; }
        public Workbook ActiveWorkbook => open.LastOrDefault();

        /// <summary>Ends Excel: workbooks still open are dropped unsaved.</summary>
        public void Quit() => open.Clear();

        /// <summary>The program builds paths with "\"; on this system the separator is "/".</summary>
        internal static string Path(object file) =>
            System.IO.Path.DirectorySeparatorChar == '/' ? file.ToString().Replace('\\', '/') : file.ToString();
    }

    public class Workbooks
    {
        readonly Application application;

        internal Workbooks(Application application) { this.application = application; }

        /// <summary>
        /// ReadOnly and UpdateLinks are ignored, where Excel opens the file read-only when ReadOnly
        /// is true.
        /// </summary>
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null)
        {
            var workbook = new Workbook(application, Application.Path(Filename));
            application.open.Add(workbook);
            return workbook;
        }
    }

    public class Workbook
    {
        readonly Application application;
        readonly string file;
        internal readonly IWorkbook book;
        /// <summary>(style, property, value) to the style that results, so equal cells share one style.</summary>
        internal readonly Dictionary<(short, string, object), short> styles = new Dictionary<(short, string, object), short>();

        internal Workbook(Application application, string file)
        {
            this.application = application;
            this.file = file;
            book = WorkbookFactory.Create(new MemoryStream(File.ReadAllBytes(file)));
            Worksheets = new Sheets(this);
        }

        public Sheets Worksheets { get; }

        public void Save() => Write(file);

        /// <summary>Close(True, name) saves the workbook under that name (or its own); otherwise changes are dropped.</summary>
        public void Close(object SaveChanges = null, object Filename = null)
        {
            if (SaveChanges != null && Convert.ToBoolean(SaveChanges))
                Write(Filename == null ? file : Application.Path(Filename));
            application.open.Remove(this);
        }

        /// <summary>Like Excel, the saved file holds the results of its formulas.</summary>
        void Write(string path)
        {
            book.GetCreationHelper().CreateFormulaEvaluator().EvaluateAll();
            using (var stream = File.Create(path))
                book.Write(stream, false);
        }
    }

    public class Sheets
    {
        readonly Workbook workbook;

        internal Sheets(Workbook workbook) { this.workbook = workbook; }

        /// <summary>A sheet by its name (any case) or its position from 1.</summary>
        public Worksheet this[object Index]
        {
            get
            {
                var book = workbook.book;
                int position = Index is string name ? book.GetSheetIndex(name) : Convert.ToInt32(Index) - 1;
                // A missing sheet throws ArgumentException here; Excel raises a COM error instead.
                if (position < 0 || position >= book.NumberOfSheets)
                    throw new ArgumentException("The workbook has no sheet " + Index);
                return new Worksheet(workbook, book.GetSheetAt(position));
            }
        }
    }

    public class _Worksheet
    {
        internal readonly Workbook workbook;
        internal readonly ISheet sheet;

        internal _Worksheet(Workbook workbook, ISheet sheet)
        {
            this.workbook = workbook;
            this.sheet = sheet;
        }

        /// <summary>Every cell of the sheet; Cells(row, column) is one of them.</summary>
        public Range Cells => new Range(this, 0, 0, workbook.book.SpreadsheetVersion.LastRowIndex, workbook.book.SpreadsheetVersion.LastColumnIndex);

        /// <summary>C# reaches the interop's Range(cell1, cell2) as Range[cell1, cell2] and get_Range(cell1, cell2).</summary>
        public Range Range => Cells;

        public Range get_Range(object Cell1, object Cell2) => Cells.Item(Cell1, Cell2);

        /// <summary>VB reaches Range(cell1, cell2) as the sheet's default member: wSheet("A3", "B3").</summary>
        [IndexerName("_Default")]
        public Range this[object Cell1, object Cell2] => Cells.Item(Cell1, Cell2);

        /// <summary>
        /// Removes the sheet at once whatever DisplayAlerts holds, where Excel asks first while
        /// alerts are on.
        /// </summary>
        public void Delete() => workbook.book.RemoveSheetAt(workbook.book.GetSheetIndex(sheet));
    }

    public class Worksheet : _Worksheet
    {
        internal Worksheet(Workbook workbook, ISheet sheet) : base(workbook, sheet) { }
    }

    /// <summary>A rectangle of cells (rows and columns from 0 inside, from 1 for the callers).</summary>
    public class Range
    {
        readonly _Worksheet worksheet;
        readonly int firstRow, firstColumn, lastRow, lastColumn;

        internal Range(_Worksheet worksheet, int row1, int column1, int row2, int column2)
        {
            this.worksheet = worksheet;
            firstRow = Math.Min(row1, row2);
            lastRow = Math.Max(row1, row2);
            firstColumn = Math.Min(column1, column2);
            lastColumn = Math.Max(column1, column2);
        }

        IWorkbook Book => worksheet.workbook.book;

        /// <summary>
        /// Cells(row, column): the cell at that place in the range, counted from 1; with two addresses
        /// ("A1", "N5") the rectangle between them. Setting it sets the value of its cells.
        /// </summary>
        [IndexerName("_Default")]
        public dynamic this[object RowIndex, object ColumnIndex]
        {
            get => Item(RowIndex, ColumnIndex);
            set => Item(RowIndex, ColumnIndex).Put((object)value);
        }

        internal Range Item(object RowIndex, object ColumnIndex)
        {
            if (RowIndex is string)
            {
                var one = CellRangeAddress.ValueOf(RowIndex.ToString().ToUpperInvariant());
                var two = CellRangeAddress.ValueOf(ColumnIndex.ToString().ToUpperInvariant());
                return new Range(worksheet, Math.Min(one.FirstRow, two.FirstRow), Math.Min(one.FirstColumn, two.FirstColumn),
                                 Math.Max(one.LastRow, two.LastRow), Math.Max(one.LastColumn, two.LastColumn));
            }
            // A column given as a letter, as in Cells(1, "A"), which Excel accepts, fails in
            // Convert.ToInt32 here.
            int row = firstRow + Convert.ToInt32(RowIndex) - 1, column = firstColumn + Convert.ToInt32(ColumnIndex) - 1;
            return new Range(worksheet, row, column, row, column);
        }

        /// <summary>The value of the first cell: Double, DateTime, String, Boolean, or Nothing when empty.</summary>
        public object Value
        {
            // For a range of several cells Excel gives a two-dimensional array of values; here
            // only the first cell is read, and Value cannot be set.
            get
            {
                var cell = First();
                if (cell == null) return null;
                var type = cell.CellType == CellType.Formula ? Evaluator().EvaluateFormulaCell(cell) : cell.CellType;
                switch (type)
                {
                    case CellType.Numeric: return DateUtil.IsCellDateFormatted(cell) ? (object)cell.DateCellValue : cell.NumericCellValue;
                    case CellType.String: return cell.StringCellValue;
                    case CellType.Boolean: return cell.BooleanCellValue;
                    // This is NPOI's error code, not the Int32 error value Excel returns for an
                    // error cell.
                    case CellType.Error: return (int)cell.ErrorCellValue;
                    default: return null;
                }
            }
        }

        /// <summary>The first cell as shown, in its number format.</summary>
        public string Text
        {
            get
            {
                var cell = First();
                if (cell == null) return "";
                return new DataFormatter(CultureInfo.CurrentCulture).FormatCellValue(cell, cell.CellType == CellType.Formula ? Evaluator() : null);
            }
        }

        /// <summary>
        /// Formula can only be set here, while Excel also reads it back.
        /// </summary>
        public object Formula { set => Put(value); }

        public object NumberFormat { set => Style(CellUtil.DATA_FORMAT, Book.CreateDataFormat().GetFormat(value.ToString())); }

        public object HorizontalAlignment
        {
            set
            {
                // Only centre and right are taken; any other alignment Excel knows, such as left,
                // throws here.
                switch (Convert.ToInt32(value))
                {
                    case (int)Constants.xlCenter: Style(CellUtil.ALIGNMENT, NPOI.SS.UserModel.HorizontalAlignment.Center); break;
                    case (int)XlHAlign.xlHAlignRight: Style(CellUtil.ALIGNMENT, NPOI.SS.UserModel.HorizontalAlignment.Right); break;
                    default: throw new ArgumentOutOfRangeException(nameof(HorizontalAlignment), value, null);
                }
            }
        }

        public object VerticalAlignment
        {
            set
            {
                // Only centre is taken, while Excel also takes top, bottom and its other vertical
                // alignments.
                if (Convert.ToInt32(value) != (int)Constants.xlCenter) throw new ArgumentOutOfRangeException(nameof(VerticalAlignment), value, null);
                Style(CellUtil.VERTICAL_ALIGNMENT, NPOI.SS.UserModel.VerticalAlignment.Center);
            }
        }

        public Font Font => new Font(this);

        public Borders Borders => new Borders(this);

        public void Merge()
        {
            // The other cells keep their values in the file, where Excel keeps only the upper-left
            // value when merging.
            if (firstRow != lastRow || firstColumn != lastColumn)
                worksheet.sheet.AddMergedRegion(new CellRangeAddress(firstRow, lastRow, firstColumn, lastColumn));
        }

        ICell First() => worksheet.sheet.GetRow(firstRow)?.GetCell(firstColumn);

        IFormulaEvaluator Evaluator() => Book.GetCreationHelper().CreateFormulaEvaluator();

        internal IFont FirstFont() => Book.GetFontAt((First()?.CellStyle ?? Book.GetCellStyleAt(0)).FontIndex);

        IEnumerable<ICell> CellsOf(int row1, int column1, int row2, int column2)
        {
            for (int row = row1; row <= row2; row++)
                for (int column = column1; column <= column2; column++)
                    yield return CellUtil.GetCell(CellUtil.GetRow(row, worksheet.sheet), column);
        }

        void Put(object value)
        {
            foreach (var cell in CellsOf(firstRow, firstColumn, lastRow, lastColumn))
            {
                cell.SetBlank();
                switch (value)
                {
                    case null: break;
                    case string text: PutText(cell, text); break;
                    case DateTime date: cell.SetCellValue(date); DateFormat(cell); break;
                    case bool truth: cell.SetCellValue(truth); break;
                    case sbyte _: case byte _: case short _: case ushort _: case int _: case uint _:
                    case long _: case ulong _: case float _: case double _: case decimal _:
                        cell.SetCellValue(Convert.ToDouble(value)); break;
                    default: cell.SetCellValue(value.ToString()); break;
                }
            }
        }

        void PutText(ICell cell, string text)
        {
            var culture = CultureInfo.CurrentCulture;
            var numbers = NumberStyles.Float | NumberStyles.AllowThousands;
            if (text.Length > 1 && text[0] == '=')
                cell.SetCellFormula(text.Substring(1));
            else if (text.StartsWith("'"))
                cell.SetCellValue(text.Substring(1));
            else if (double.TryParse(text, numbers, culture, out var number) && !double.IsNaN(number) && !double.IsInfinity(number))
            {
                cell.SetCellValue(number);
                if (text.Contains(culture.NumberFormat.NumberGroupSeparator))
                    Style(cell, CellUtil.DATA_FORMAT, Book.CreateDataFormat().GetFormat("#,##0" + Decimals(text, culture)));
            }
            else if (text.EndsWith("%") && double.TryParse(text.TrimEnd('%'), numbers, culture, out number))
            {
                cell.SetCellValue(number / 100);
                Style(cell, CellUtil.DATA_FORMAT, Book.CreateDataFormat().GetFormat("0" + Decimals(text.TrimEnd('%'), culture) + "%"));
            }
            else if (DateTime.TryParseExact(text, "d/M/yyyy", culture, DateTimeStyles.None, out var date))
            {
                cell.SetCellValue(date);
                DateFormat(cell);
            }
            else
                cell.SetCellValue(text);
        }

        static string Decimals(string text, CultureInfo culture)
        {
            int point = text.IndexOf(culture.NumberFormat.NumberDecimalSeparator, StringComparison.Ordinal);
            return point < 0 ? "" : "." + new string('0', text.Length - point - culture.NumberFormat.NumberDecimalSeparator.Length);
        }

        void DateFormat(ICell cell)
        {
            if (!DateUtil.IsCellDateFormatted(cell)) Style(cell, CellUtil.DATA_FORMAT, (short)14);
        }

        internal void Style(string property, object value) => Style(firstRow, firstColumn, lastRow, lastColumn, property, value);

        internal void Style(int row1, int column1, int row2, int column2, string property, object value)
        {
            foreach (var cell in CellsOf(row1, column1, row2, column2))
                Style(cell, property, value);
        }

        void Style(ICell cell, string property, object value) =>
            Style(cell, property, value, () => CellUtil.SetCellStyleProperty(cell, property, value));

        void Style(ICell cell, string change, object value, Action apply)
        {
            var styles = worksheet.workbook.styles;
            var key = (cell.CellStyle.Index, change, value);
            if (styles.TryGetValue(key, out var index))
                cell.CellStyle = Book.GetCellStyleAt(index);
            else
            {
                apply();
                styles[key] = cell.CellStyle.Index;
            }
        }

        internal void Edge(XlBordersIndex index, BorderStyle line)
        {
            switch (index)
            {
                case XlBordersIndex.xlEdgeTop: Style(firstRow, firstColumn, firstRow, lastColumn, CellUtil.BORDER_TOP, line); break;
                case XlBordersIndex.xlEdgeBottom: Style(lastRow, firstColumn, lastRow, lastColumn, CellUtil.BORDER_BOTTOM, line); break;
                case XlBordersIndex.xlEdgeLeft: Style(firstRow, firstColumn, lastRow, firstColumn, CellUtil.BORDER_LEFT, line); break;
                case XlBordersIndex.xlEdgeRight: Style(firstRow, lastColumn, lastRow, lastColumn, CellUtil.BORDER_RIGHT, line); break;
                case XlBordersIndex.xlInsideHorizontal:
                    if (lastRow > firstRow) Style(firstRow, firstColumn, lastRow - 1, lastColumn, CellUtil.BORDER_BOTTOM, line);
                    break;
                case XlBordersIndex.xlInsideVertical:
                    if (lastColumn > firstColumn) Style(firstRow, firstColumn, lastRow, lastColumn - 1, CellUtil.BORDER_RIGHT, line);
                    break;
            }
        }

        /// <summary>Gives every cell its own font with one of size, bold or italic changed.</summary>
        internal void ChangeFont(string what, object value)
        {
            foreach (var cell in CellsOf(firstRow, firstColumn, lastRow, lastColumn))
                Style(cell, "font " + what, value, () => CellUtil.SetCellStyleProperty(cell, CellUtil.FONT, FontLike(Book.GetFontAt(cell.CellStyle.FontIndex), what, value).Index));
        }

        IFont FontLike(IFont now, string what, object value)
        {
            bool bold = what == "bold" ? (bool)value : now.IsBold, italic = what == "italic" ? (bool)value : now.IsItalic;
            short height = what == "size" ? (short)Math.Round((double)value * 20) : (short)now.FontHeight;
            var font = Book.FindFont(bold, now.Color, height, now.FontName, italic, now.IsStrikeout, now.TypeOffset, now.Underline);
            if (font != null) return font;
            font = Book.CreateFont();
            font.FontName = now.FontName;
            font.FontHeight = height;
            font.IsBold = bold;
            font.IsItalic = italic;
            font.Color = now.Color;
            font.IsStrikeout = now.IsStrikeout;
            font.TypeOffset = now.TypeOffset;
            font.Underline = now.Underline;
            return font;
        }
    }

    public class Font
    {
        readonly Range range;

        internal Font(Range range) { this.range = range; }

        /// <summary>Points, read from the first cell.</summary>
        public double Size
        {
            get => range.FirstFont().FontHeightInPoints;
            set => range.ChangeFont("size", value);
        }

        public bool Bold { set => range.ChangeFont("bold", value); }

        public bool Italic { set => range.ChangeFont("italic", value); }
    }

    public class Borders
    {
        readonly Range range;

        internal Borders(Range range) { this.range = range; }

        public Border this[XlBordersIndex Index] => new Border(range, Index);
    }

    public class Border
    {
        readonly Range range;
        readonly XlBordersIndex index;

        internal Border(Range range, XlBordersIndex index)
        {
            this.range = range;
            this.index = index;
        }

        public object LineStyle
        {
            // Every style except xlDouble becomes a thin line, so xlLineStyleNone draws a border
            // here, where in Excel it removes one.
            set => range.Edge(index, (XlLineStyle)Convert.ToInt32(value) == XlLineStyle.xlDouble ? BorderStyle.Double : BorderStyle.Thin);
        }
    }
}
