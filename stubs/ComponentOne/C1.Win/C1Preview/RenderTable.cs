// Stands in for ComponentOne C1.C1Preview (not served): a table of cells holding render objects, with
// column widths, spanned cells, row and column styles and grid lines. It lays itself out one row (or one
// group of spanned rows) per block. Own code written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace C1.C1Preview
{
    public class TableCell
    {
        private RenderObject _renderObject;

        internal TableCell(RenderTable table, int row, int col)
        {
            Table = table;
            Row = row;
            Col = col;
            Style = new Style();
            Style.Parent = () => Style.Merge(table.Style, table.Rows[row].CellStyleOrNull, table.Rows[row].Style, table.Cols[col].Style);
        }

        public RenderTable Table { get; }
        public int Row { get; }
        public int Col { get; }
        public Style Style { get; }
        public int SpanRows { get; set; } = 1;
        public int SpanCols { get; set; } = 1;

        public RenderObject RenderObject
        {
            get => _renderObject;
            set
            {
                _renderObject = value;
                value?.SetParent(Table, this);
            }
        }

        /// <summary>The cell's text; setting it puts a RenderText into the cell (or changes the one there).</summary>
        public string Text
        {
            get
            {
                switch (_renderObject)
                {
                    case RenderText t: return t.Text;
                    case RenderParagraph p: return p.Text;
                    default: return null;
                }
            }
            set
            {
                if (_renderObject is RenderText t) t.Text = value;
                else RenderObject = new RenderText(value);
            }
        }
    }

    public class TableCellCollection : IEnumerable<TableCell>
    {
        private readonly RenderTable _table;
        private readonly SortedDictionary<long, TableCell> _cells = new SortedDictionary<long, TableCell>();

        internal TableCellCollection(RenderTable table) { _table = table; }

        public TableCell this[int row, int col]
        {
            get
            {
                long key = ((long)row << 20) | (uint)col;
                if (!_cells.TryGetValue(key, out var cell))
                {
                    cell = new TableCell(_table, row, col);
                    _cells.Add(key, cell);
                    _table.Rows.Touch(row);
                    _table.Cols.Touch(col);
                }
                return cell;
            }
        }

        internal TableCell Find(int row, int col)
        {
            _cells.TryGetValue(((long)row << 20) | (uint)col, out var cell);
            return cell;
        }

        public IEnumerator<TableCell> GetEnumerator() => _cells.Values.ToList().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public abstract class TableVector
    {
        internal TableVector(RenderTable table)
        {
            Table = table;
            Style = new Style();
            Style.Parent = () => table.Style;
        }

        public RenderTable Table { get; }
        public Style Style { get; }
        public SplitBehaviorEnum SplitBehavior { get; set; } = SplitBehaviorEnum.SplitIfNeeded;
        public bool Visible { get; set; } = true;
    }

    public class TableRow : TableVector
    {
        private Style _cellStyle;

        internal TableRow(RenderTable table) : base(table) { }

        /// <summary>Style for the cells of this row (their padding, for instance).</summary>
        public Style CellStyle
        {
            get
            {
                if (_cellStyle == null)
                {
                    _cellStyle = new Style();
                    _cellStyle.Parent = () => Style;
                }
                return _cellStyle;
            }
        }

        internal Style CellStyleOrNull => _cellStyle;
        public Unit Height { get; set; }
    }

    public class TableCol : TableVector
    {
        internal TableCol(RenderTable table) : base(table) { }

        public Unit Width { get; set; }
    }

    public abstract class TableVectorCollection<T> : IEnumerable<T> where T : TableVector
    {
        private readonly List<T> _items = new List<T>();
        protected readonly RenderTable Owner;

        internal TableVectorCollection(RenderTable table) { Owner = table; }

        protected abstract T Create();

        internal void Touch(int index)
        {
            while (_items.Count <= index) _items.Add(Create());
        }

        public T this[int index]
        {
            get
            {
                Touch(index);
                return _items[index];
            }
        }

        public int Count
        {
            get => _items.Count;
            set { if (value > _items.Count) Touch(value - 1); else if (value < _items.Count) _items.RemoveRange(value, _items.Count - value); }
        }

        public IEnumerator<T> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class TableRowCollection : TableVectorCollection<TableRow>
    {
        internal TableRowCollection(RenderTable table) : base(table) { }
        protected override TableRow Create() => new TableRow(Owner);
    }

    public class TableColCollection : TableVectorCollection<TableCol>
    {
        internal TableColCollection(RenderTable table) : base(table) { }
        protected override TableCol Create() => new TableCol(Owner);
    }

    /// <summary>A run of rows that can be kept together on one page.</summary>
    public class TableVectorGroup
    {
        internal TableVectorGroup(int first, int count)
        {
            First = first;
            Count = count;
        }

        public int First { get; }
        public int Count { get; }
        public SplitBehaviorEnum SplitBehavior { get; set; } = SplitBehaviorEnum.SplitIfNeeded;
        public Style Style { get; } = new Style();
    }

    public class TableVectorGroupCollection : IEnumerable<TableVectorGroup>
    {
        private readonly List<TableVectorGroup> _items = new List<TableVectorGroup>();

        public TableVectorGroup this[int first, int count]
        {
            get
            {
                var g = _items.FirstOrDefault(x => x.First == first && x.Count == count);
                if (g == null)
                {
                    g = new TableVectorGroup(first, count);
                    _items.Add(g);
                }
                return g;
            }
        }

        public int Count => _items.Count;
        public IEnumerator<TableVectorGroup> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class RenderTable : RenderObject
    {
        public RenderTable()
        {
            Cells = new TableCellCollection(this);
            Rows = new TableRowCollection(this);
            Cols = new TableColCollection(this);
        }

        public RenderTable(int rowCount, int colCount) : this()
        {
            if (rowCount > 0) Rows.Touch(rowCount - 1);
            if (colCount > 0) Cols.Touch(colCount - 1);
        }

        public TableCellCollection Cells { get; }
        public TableRowCollection Rows { get; }
        public TableColCollection Cols { get; }
        public TableVectorGroupCollection RowGroups { get; } = new TableVectorGroupCollection();
        public TableSizingModeEnum ColumnSizingMode { get; set; } = TableSizingModeEnum.Fixed;
        public StretchTableEnum StretchColumns { get; set; } = StretchTableEnum.None;

        internal override void FindLeading(ref LayoutChangeBase layout, ref RenderObject pageBreak)
        {
            base.FindLeading(ref layout, ref pageBreak);
            for (int c = 0; c < Cols.Count; c++)
                Cells.Find(0, c)?.RenderObject?.FindLeading(ref layout, ref pageBreak);
        }

        internal override double PreferredWidth(LayoutContext ctx)
        {
            if (!Width.IsEmpty && !Width.IsAuto) return ctx.Mm(Width);
            return ColumnWidths(ctx, double.MaxValue, true).Sum();
        }

        /// <summary>Fixed columns keep their width; the others share what is left (or take their content's width).</summary>
        private double[] ColumnWidths(LayoutContext ctx, double available, bool byContent)
        {
            int colCount = ColCount();
            var widths = new double[colCount];
            var open = new List<int>();
            double fixedSum = 0;
            for (int c = 0; c < colCount; c++)
            {
                var w = Cols[c].Width;
                if (!w.IsEmpty && !w.IsAuto && w.UnitType != UnitTypeEnum.Relative)
                {
                    widths[c] = ctx.Mm(w);
                    fixedSum += widths[c];
                }
                else open.Add(c);
            }

            if (byContent)
            {
                foreach (int c in open)
                {
                    double w = 5;
                    foreach (var cell in Cells)
                        if (cell.Col == c && cell.SpanCols == 1 && cell.RenderObject != null)
                            w = Math.Max(w, cell.RenderObject.PreferredWidth(ctx) + CellPadding(ctx, cell, true) + 1);
                    widths[c] = w;
                }
            }
            else if (open.Count > 0)
            {
                double rest = available - fixedSum;
                double weightSum = open.Sum(c => Weight(c));
                foreach (int c in open) widths[c] = rest > open.Count * 5 ? rest * Weight(c) / weightSum : 10;
            }

            double total = widths.Sum();
            if (available < double.MaxValue && total > available && total > 0)
                for (int c = 0; c < colCount; c++) widths[c] *= available / total;
            return widths;
        }

        private double Weight(int col)
        {
            var w = Cols[col].Width;
            return w.UnitType == UnitTypeEnum.Relative && w.Value > 0 ? w.Value : 1;
        }

        private int ColCount()
        {
            int n = Cols.Count;
            foreach (var cell in Cells) n = Math.Max(n, cell.Col + Math.Max(1, cell.SpanCols));
            return n;
        }

        private int RowCount()
        {
            int n = Rows.Count;
            foreach (var cell in Cells) n = Math.Max(n, cell.Row + 1);
            return n;
        }

        private double CellPadding(LayoutContext ctx, TableCell cell, bool horizontal)
        {
            var own = cell.Style.Padding;
            var row = Rows[cell.Row].CellStyleOrNull?.Padding;
            Unit Pick(Unit a, Unit b) => a.IsEmpty && row != null ? b : a;
            return horizontal
                ? ctx.Mm(Pick(own.Left, row?.Left ?? Unit.Empty)) + ctx.Mm(Pick(own.Right, row?.Right ?? Unit.Empty))
                : ctx.Mm(Pick(own.Top, row?.Top ?? Unit.Empty)) + ctx.Mm(Pick(own.Bottom, row?.Bottom ?? Unit.Empty));
        }

        private double PadTop(LayoutContext ctx, TableCell cell)
        {
            var own = cell.Style.Padding.Top;
            if (own.IsEmpty && Rows[cell.Row].CellStyleOrNull != null) own = Rows[cell.Row].CellStyleOrNull.Padding.Top;
            return ctx.Mm(own);
        }

        private double PadLeft(LayoutContext ctx, TableCell cell)
        {
            var own = cell.Style.Padding.Left;
            if (own.IsEmpty && Rows[cell.Row].CellStyleOrNull != null) own = Rows[cell.Row].CellStyleOrNull.Padding.Left;
            return ctx.Mm(own);
        }

        internal override List<Block> LayoutContent(LayoutContext ctx, double x, double width)
        {
            bool byContent = Width.IsAuto || ColumnSizingMode == TableSizingModeEnum.Auto && Width.IsEmpty;
            double available = !Width.IsEmpty && !Width.IsAuto ? Math.Min(ctx.Mm(Width), width) : width;
            var widths = ColumnWidths(ctx, available, byContent);
            if (byContent)
            {
                double total = widths.Sum();
                if (total > width) for (int c = 0; c < widths.Length; c++) widths[c] *= width / total;
            }
            int colCount = widths.Length, rowCount = RowCount();
            var colX = new double[colCount + 1];
            colX[0] = x;
            for (int c = 0; c < colCount; c++) colX[c + 1] = colX[c] + widths[c];
            double tableWidth = colX[colCount] - x;

            // cells covered by a spanning cell
            var covered = new HashSet<long>();
            foreach (var cell in Cells)
                for (int r = cell.Row; r < cell.Row + Math.Max(1, cell.SpanRows); r++)
                    for (int c = cell.Col; c < cell.Col + Math.Max(1, cell.SpanCols); c++)
                        if (r != cell.Row || c != cell.Col) covered.Add(((long)r << 20) | (uint)c);

            // lay out each cell's content
            var content = new Dictionary<TableCell, List<Block>>();
            var rowHeights = new double[rowCount];
            foreach (var cell in Cells)
            {
                if (covered.Contains(((long)cell.Row << 20) | (uint)cell.Col) || cell.Col >= colCount) continue;
                int lastCol = Math.Min(colCount, cell.Col + Math.Max(1, cell.SpanCols));
                double cw = colX[lastCol] - colX[cell.Col];
                double padH = CellPadding(ctx, cell, true);
                var blocks = cell.RenderObject == null ? new List<Block>() : cell.RenderObject.Layout(ctx, colX[cell.Col] + PadLeft(ctx, cell), Math.Max(1, cw - padH));
                content[cell] = blocks;
                double h = blocks.Sum(b => b.Height) + CellPadding(ctx, cell, false);
                if (cell.SpanRows <= 1) rowHeights[cell.Row] = Math.Max(rowHeights[cell.Row], h);
            }
            for (int r = 0; r < rowCount; r++)
            {
                var rh = Rows[r].Height;
                if (!rh.IsEmpty && !rh.IsAuto) rowHeights[r] = Math.Max(rowHeights[r], ctx.Mm(rh));
                if (rowHeights[r] <= 0) rowHeights[r] = ctx.EmptyRowHeight(Rows[r].Style);
            }
            foreach (var kv in content)
            {
                var cell = kv.Key;
                if (cell.SpanRows <= 1) continue;
                int last = Math.Min(rowCount, cell.Row + cell.SpanRows) - 1;
                double have = 0;
                for (int r = cell.Row; r <= last; r++) have += rowHeights[r];
                double need = kv.Value.Sum(b => b.Height) + CellPadding(ctx, cell, false);
                if (need > have) rowHeights[last] += need - have;
            }

            // rows joined by spanned cells become one block
            var rowEnd = new int[rowCount];
            for (int r = 0; r < rowCount; r++) rowEnd[r] = r;
            foreach (var cell in content.Keys)
                if (cell.SpanRows > 1)
                    rowEnd[cell.Row] = Math.Max(rowEnd[cell.Row], Math.Min(rowCount, cell.Row + cell.SpanRows) - 1);

            var gl = Style.GridLines;
            var result = new List<Block>();
            int rowStart = 0;
            while (rowStart < rowCount)
            {
                int end = rowStart;
                for (int r = rowStart; r <= end; r++) end = Math.Max(end, rowEnd[r]);
                var block = new Block();
                var rowTop = new double[end - rowStart + 2];
                for (int r = rowStart; r <= end; r++) rowTop[r - rowStart + 1] = rowTop[r - rowStart] + rowHeights[r];
                block.Height = rowTop[end - rowStart + 1];

                // backgrounds: table, rows, columns, cells
                if (Style.BackColorValue.HasValue) block.Prims.Add(new RectPrim(x, 0, tableWidth, block.Height, Style.BackColorValue.Value));
                for (int r = rowStart; r <= end; r++)
                {
                    var bc = Rows[r].Style.BackColorValue;
                    if (bc.HasValue) block.Prims.Add(new RectPrim(x, rowTop[r - rowStart], tableWidth, rowHeights[r], bc.Value));
                }
                for (int c = 0; c < colCount; c++)
                {
                    var bc = Cols[c].Style.BackColorValue;
                    if (bc.HasValue) block.Prims.Add(new RectPrim(colX[c], 0, widths[c], block.Height, bc.Value));
                }

                foreach (var kv in content)
                {
                    var cell = kv.Key;
                    if (cell.Row < rowStart || cell.Row > end) continue;
                    int lastCol = Math.Min(colCount, cell.Col + Math.Max(1, cell.SpanCols));
                    int lastRow = Math.Min(end, cell.Row + Math.Max(1, cell.SpanRows) - 1);
                    double cx = colX[cell.Col], cw = colX[lastCol] - cx;
                    double cy = rowTop[cell.Row - rowStart], ch = rowTop[lastRow - rowStart + 1] - cy;
                    var bc = cell.Style.BackColorValue ?? Rows[cell.Row].CellStyleOrNull?.BackColorValue;
                    if (bc.HasValue) block.Prims.Add(new RectPrim(cx, cy, cw, ch, bc.Value));

                    double contentH = kv.Value.Sum(b => b.Height);
                    double y = cy + PadTop(ctx, cell);
                    var va = cell.RenderObject?.Style.TextAlignVert ?? cell.Style.TextAlignVert;
                    double free = ch - CellPadding(ctx, cell, false) - contentH;
                    if (free > 0 && va == AlignVertEnum.Center) y += free / 2;
                    else if (free > 0 && va == AlignVertEnum.Bottom) y += free;
                    foreach (var b in kv.Value)
                    {
                        block.Append(b, y);
                        y += b.Height;
                    }

                    var cg = cell.Style.GridLines;
                    if (cg.Top != null) block.Prims.Add(ctx.Line(cg.Top, cx, cy, cx + cw, cy));
                    if (cg.Bottom != null) block.Prims.Add(ctx.Line(cg.Bottom, cx, cy + ch, cx + cw, cy + ch));
                    if (cg.Left != null) block.Prims.Add(ctx.Line(cg.Left, cx, cy, cx, cy + ch));
                    if (cg.Right != null) block.Prims.Add(ctx.Line(cg.Right, cx + cw, cy, cx + cw, cy + ch));
                }

                for (int r = rowStart; r <= end; r++)
                {
                    var rg = Rows[r].Style.GridLines;
                    double ry = rowTop[r - rowStart];
                    if (rg.Top != null) block.Prims.Add(ctx.Line(rg.Top, x, ry, x + tableWidth, ry));
                    if (rg.Bottom != null) block.Prims.Add(ctx.Line(rg.Bottom, x, ry + rowHeights[r], x + tableWidth, ry + rowHeights[r]));
                }

                // table grid: outer frame, and inner lines where All was set
                if (gl.Any)
                {
                    bool inner = gl.Top != null && gl.Bottom != null && gl.Left != null && gl.Right != null;
                    if (gl.Left != null) block.Prims.Add(ctx.Line(gl.Left, x, 0, x, block.Height));
                    if (gl.Right != null) block.Prims.Add(ctx.Line(gl.Right, x + tableWidth, 0, x + tableWidth, block.Height));
                    if (gl.Top != null && (rowStart == 0 || inner)) block.Prims.Add(ctx.Line(gl.Top, x, 0, x + tableWidth, 0));
                    if (gl.Bottom != null && (end == rowCount - 1 || inner)) block.Prims.Add(ctx.Line(gl.Bottom, x, block.Height, x + tableWidth, block.Height));
                    if (inner)
                    {
                        for (int r = rowStart; r < end; r++)
                        {
                            double ry = rowTop[r - rowStart + 1];
                            for (int c = 0; c < colCount; c++)
                                if (!covered.Contains(((long)(r + 1) << 20) | (uint)c))
                                    block.Prims.Add(ctx.Line(gl.Top, colX[c], ry, colX[c + 1], ry));
                        }
                        for (int c = 1; c < colCount; c++)
                            for (int r = rowStart; r <= end; r++)
                                if (!covered.Contains(((long)r << 20) | (uint)c))
                                    block.Prims.Add(ctx.Line(gl.Left, colX[c], rowTop[r - rowStart], colX[c], rowTop[r - rowStart + 1]));
                    }
                }

                block.FirstRow = rowStart;
                result.Add(block);
                rowStart = end + 1;
            }

            foreach (var g in RowGroups)
            {
                if (g.SplitBehavior == SplitBehaviorEnum.SplitIfNeeded) continue;
                int id = ctx.NewGroup(g.SplitBehavior);
                foreach (var b in result)
                    if (b.FirstRow >= g.First && b.FirstRow < g.First + g.Count) b.Group = id;
            }
            return result;
        }
    }
}
