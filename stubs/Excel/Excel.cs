// Stand-in for the Excel interop types that ClarityGen uses, since Excel can't be had here. It
// reads .xls workbooks through NPOI and holds only the members that ClarityGen calls. As Excel
// does, a named range that the sheet lacks throws COMException 0x800A03EC, an empty cell's Value
// is null, and numbers come back as double, booleans as bool and text as string.
namespace Excel
{
    using System;
    using System.IO;
    using System.Runtime.InteropServices;
    using NPOI.HSSF.UserModel;
    using NPOI.SS;
    using NPOI.SS.UserModel;
    using NPOI.SS.Util;

    public class Application
    {
        public Workbooks Workbooks { get; } = new Workbooks();

        /// <summary>Excel runs in this process here, so there is nothing left to stop.</summary>
        public void Quit()
        {
        }
    }

    public class Workbooks
    {
        /// <summary>The stand-in never writes a workbook, so every one is opened read-only.</summary>
        public Workbook Open(string Filename, bool ReadOnly = false)
        {
            using (var stream = File.OpenRead(Filename))
                return new Workbook(new HSSFWorkbook(stream));
        }
    }

    public class Workbook
    {
        private IWorkbook book;

        internal Workbook(IWorkbook book)
        {
            this.book = book;
            Worksheets = new Sheets(book);
        }

        public Sheets Worksheets { get; }

        public void Close(bool SaveChanges)
        {
            if (SaveChanges) throw new NotSupportedException("This Excel stand-in only reads workbooks.");
            book.Close();
        }
    }

    public class Sheets
    {
        private const int BadIndex = unchecked((int)0x8002000B);
        private readonly IWorkbook book;

        internal Sheets(IWorkbook book) => this.book = book;

        /// <summary>A sheet by its name or by its number, counted from 1.</summary>
        public Worksheet this[object Index] =>
            new Worksheet(book, Index is string name ? book.GetSheet(name) ?? throw new COMException("Invalid index.", BadIndex)
                : book.GetSheetAt(Convert.ToInt32(Index) - 1));
    }

    public class Worksheet
    {
        private readonly IWorkbook book;
        private readonly ISheet sheet;

        internal Worksheet(IWorkbook book, ISheet sheet)
        {
            this.book = book;
            this.sheet = sheet;
        }

        /// <summary>The cells of a named range that refers to this sheet.</summary>
        public Range Range(object Cell1)
        {
            IName name = book.GetName(Cell1.ToString());
            var area = name == null ? null : new AreaReference(name.RefersToFormula, SpreadsheetVersion.EXCEL97);
            if (area == null || area.FirstCell.SheetName != sheet.SheetName)
                throw new COMException("Exception from HRESULT: 0x800A03EC", Excel.Range.NameNotFound);
            return new Range(sheet, area.FirstCell.Row, area.FirstCell.Col, area.LastCell.Row, area.LastCell.Col);
        }
    }

    public class Range
    {
        internal const int NameNotFound = unchecked((int)0x800A03EC);
        private readonly ISheet sheet;
        private readonly int top, left, bottom, right;

        internal Range(ISheet sheet, int top, int left, int bottom, int right)
        {
            this.sheet = sheet;
            this.top = top;
            this.left = left;
            this.bottom = bottom;
            this.right = right;
        }

        /// <summary>The first column of the range: one cell a row, so its Count is the number of rows.</summary>
        public Range Rows => new Range(sheet, top, left, bottom, left);

        public int Count => (bottom - top + 1) * (right - left + 1);

        /// <summary>A cell by its row and column, counted from 1 within the range.</summary>
        public Range this[int RowIndex, int ColumnIndex] =>
            new Range(sheet, top + RowIndex - 1, left + ColumnIndex - 1, top + RowIndex - 1, left + ColumnIndex - 1);

        /// <summary>The value of the range's first cell.</summary>
        public object Value
        {
            get
            {
                ICell cell = sheet.GetRow(top)?.GetCell(left);
                if (cell == null) return null;
                CellType type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
                switch (type)
                {
                    case CellType.Numeric: return cell.NumericCellValue;
                    case CellType.Boolean: return cell.BooleanCellValue;
                    case CellType.String: return cell.StringCellValue;
                    // Excel gives an error cell as its CVErr number, 2000 + the error's code.
                    case CellType.Error: return unchecked((int)0x800A0000) + 2000 + cell.ErrorCellValue;
                    default: return null;
                }
            }
        }
    }
}
