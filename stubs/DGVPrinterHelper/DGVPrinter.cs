// Stand-in for the outside library DGVPrinterHelper (not served here): a small replacement
// that lays a DataGridView's visible columns and rows out on PrintDocument pages under a
// title and subtitle, with a footer and page numbers. With no printer installed the same
// pages are drawn on bitmaps and shown in a preview window instead (Mono's own print preview
// needs a printer too).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace DGVPrinterHelper
{
    public class DGVPrinter
    {
        public enum ColumnWidthSetting
        {
            /// <summary>Each column as wide as its widest text (header or data).</summary>
            DataWidth
        }

        private const float CellPadding = 4f;

        private readonly PrintDocument _document = new PrintDocument();
        private string[] _headers = new string[0];
        private float[] _widths = new float[0];
        private List<string[]> _rows = new List<string[]>();
        private Font _font;
        private Font _headerFont;
        private int _nextRow;
        private int _pageNumber;

        public DGVPrinter()
        {
            ColumnWidths = new Dictionary<string, float>();
            HideColumns = new List<string>();
            Title = string.Empty;
            SubTitle = string.Empty;
            Footer = string.Empty;
            PageSettings = new PrintPageSettings(_document, PrinterAvailable);
            _document.BeginPrint += (sender, e) => { _nextRow = 0; _pageNumber = 0; };
            _document.PrintPage += PrintPage;
        }

        public string Title { get; set; }
        public string SubTitle { get; set; }
        public StringFormatFlags SubTitleFormatFlags { get; set; }
        public string Footer { get; set; }
        /// <summary>Space between the last row and the footer.</summary>
        public float FooterSpacing { get; set; }
        public bool PageNumbers { get; set; }
        public bool PageNumberInHeader { get; set; }
        public ColumnWidthSetting ColumnWidth { get; set; }
        public StringAlignment HeaderCellAlignment { get; set; }

        /// <summary>Fixed widths, keyed by column name or header text.</summary>
        public Dictionary<string, float> ColumnWidths { get; private set; }

        /// <summary>Columns left out, by column name or header text.</summary>
        public List<string> HideColumns { get; private set; }

        /// <summary>The orientation chosen in the print dialog (portrait when no printer exists).</summary>
        public PrintPageSettings PageSettings { get; private set; }

        /// <summary>Lets the user choose printer and orientation; OK without asking when no printer exists.</summary>
        public DialogResult DisplayPrintDialog()
        {
            if (!PrinterAvailable()) return DialogResult.OK;
            using (var dialog = new PrintDialog { Document = _document, UseEXDialog = true })
            {
                return dialog.ShowDialog();
            }
        }

        /// <summary>Prints the grid as it stands now (a preview when no printer exists).</summary>
        public void PrintNoDisplay(DataGridView dgv)
        {
            TakeGrid(dgv);
            _document.DocumentName = Title;
            if (PrinterAvailable())
            {
                _document.Print();
                return;
            }
            ShowPreview();
        }

        /// <summary>Draws every page on a bitmap (A4 at 100 dots an inch, 1 inch margins) and shows them.</summary>
        private void ShowPreview()
        {
            bool landscape = PageSettings.Landscape;
            int width = landscape ? 1169 : 827, height = landscape ? 827 : 1169;
            var area = new RectangleF(100, 100, width - 200, height - 200);
            var pages = new List<Bitmap>();
            _nextRow = 0;
            _pageNumber = 0;
            bool more;
            do
            {
                var page = new Bitmap(width, height);
                page.SetResolution(100, 100);
                using (Graphics g = Graphics.FromImage(page))
                {
                    g.Clear(Color.White);
                    more = DrawPage(g, area);
                }
                pages.Add(page);
            } while (more);

            using (var form = new Form { Text = Title, Width = 900, Height = 700, StartPosition = FormStartPosition.CenterScreen })
            {
                var panel = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false, BackColor = Color.DimGray };
                foreach (Bitmap page in pages)
                {
                    panel.Controls.Add(new PictureBox { Image = page, SizeMode = PictureBoxSizeMode.AutoSize, Margin = new Padding(10) });
                }
                form.Controls.Add(panel);
                form.ShowDialog();
            }
            foreach (Bitmap page in pages) page.Dispose();
        }

        private bool PrinterAvailable()
        {
            try
            {
                return PrinterSettings.InstalledPrinters.Count > 0 && _document.PrinterSettings.IsValid;
            }
            catch (Exception)
            {
                return false;
            }
        }

        private bool Listed(ICollection<string> keys, DataGridViewColumn column)
        {
            return keys.Contains(column.Name) || keys.Contains(column.HeaderText);
        }

        /// <summary>Copies the visible, not hidden columns (in display order) and the visible rows as text.</summary>
        private void TakeGrid(DataGridView dgv)
        {
            var columns = dgv.Columns.Cast<DataGridViewColumn>()
                .Where(c => c.Visible && !Listed(HideColumns, c))
                .OrderBy(c => c.DisplayIndex).ToList();
            _headers = columns.Select(c => c.HeaderText ?? string.Empty).ToArray();
            _rows = dgv.Rows.Cast<DataGridViewRow>()
                .Where(r => r.Visible && !r.IsNewRow)
                .Select(r => columns.Select(c => Convert.ToString(r.Cells[c.Index].FormattedValue) ?? string.Empty).ToArray())
                .ToList();
            _font = (Font)(dgv.DefaultCellStyle.Font ?? dgv.Font).Clone();
            _headerFont = new Font(dgv.ColumnHeadersDefaultCellStyle.Font ?? _font, FontStyle.Bold);

            _widths = new float[columns.Count];
            using (var bitmap = new Bitmap(1, 1))
            using (Graphics g = Graphics.FromImage(bitmap))
            {
                for (int i = 0; i < columns.Count; i++)
                {
                    float width;
                    if (ColumnWidths.TryGetValue(columns[i].Name, out width) || ColumnWidths.TryGetValue(_headers[i], out width))
                    {
                        _widths[i] = width;
                        continue;
                    }
                    width = g.MeasureString(_headers[i], _headerFont).Width;
                    foreach (string[] row in _rows) width = Math.Max(width, g.MeasureString(row[i], _font).Width);
                    _widths[i] = width + 2 * CellPadding;
                }
            }
        }

        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            // Mono places text on a print surface in points whatever the page unit, but clips it to its
            // rectangle in the page unit (hundredths of an inch): cells, title and footer came out empty.
            // Points scaled to hundredths of an inch put text, lines and clips together, as in the preview.
            e.Graphics.PageUnit = GraphicsUnit.Point;
            e.Graphics.ResetTransform();
            e.Graphics.ScaleTransform(0.72f, 0.72f);
            e.HasMorePages = DrawPage(e.Graphics, e.MarginBounds);
        }

        /// <summary>Draws the next page inside area; true while rows are left for another page.</summary>
        private bool DrawPage(Graphics g, RectangleF area)
        {
            _pageNumber++;
            float y = area.Top;

            using (var titleFont = new Font(_font.FontFamily, 16f, FontStyle.Bold))
            using (var subTitleFont = new Font(_font.FontFamily, 11f))
            using (var centre = new StringFormat { Alignment = StringAlignment.Center })
            using (var subFormat = new StringFormat(SubTitleFormatFlags) { Alignment = StringAlignment.Center })
            using (var right = new StringFormat { Alignment = StringAlignment.Far })
            {
                string pageText = PageNumbers ? "Page " + _pageNumber : string.Empty;
                if (PageNumbers && PageNumberInHeader)
                {
                    y += DrawLine(g, pageText, _font, area, y, right);
                }
                y += DrawLine(g, Title, titleFont, area, y, centre);
                y += DrawLine(g, SubTitle, subTitleFont, area, y, subFormat);
                y += _font.GetHeight(g);

                // Footer lines at the bottom of the page.
                var footerLines = new List<string>();
                if (!string.IsNullOrEmpty(Footer)) footerLines.Add(Footer);
                if (PageNumbers && !PageNumberInHeader) footerLines.Add(pageText);
                float footerHeight = footerLines.Sum(line => g.MeasureString(line, _font, (int)area.Width).Height);
                float bottom = area.Bottom - footerHeight - FooterSpacing;
                float footerY = area.Bottom - footerHeight;
                foreach (string line in footerLines) footerY += DrawLine(g, line, _font, area, footerY, centre);

                // Columns scaled down together when they do not fit across the page.
                float total = _widths.Sum();
                float scale = total > area.Width && total > 0 ? area.Width / total : 1f;
                float[] widths = _widths.Select(w => w * scale).ToArray();

                // Rows are measured to fit their texts, so no ellipsis: on the scaled print surface
                // Mono's ellipsis cut a two-line cell to its first line.
                using (var headerFormat = new StringFormat { Alignment = HeaderCellAlignment })
                using (var cellFormat = new StringFormat())
                {
                    y += DrawRow(g, _headers, _headerFont, area.Left, y, widths, headerFormat, Brushes.Gainsboro);
                    int rowsOnPage = 0;
                    while (_nextRow < _rows.Count)
                    {
                        // A row too tall for a whole page is still printed (cut), so printing ends.
                        if (rowsOnPage > 0 && y + RowHeight(g, _rows[_nextRow], _font, widths) > bottom) break;
                        y += DrawRow(g, _rows[_nextRow], _font, area.Left, y, widths, cellFormat, null);
                        _nextRow++;
                        rowsOnPage++;
                    }
                }
            }
            return _nextRow < _rows.Count;
        }

        private static float DrawLine(Graphics g, string text, Font font, RectangleF area, float y, StringFormat format)
        {
            if (string.IsNullOrEmpty(text)) return 0f;
            SizeF size = g.MeasureString(text, font, (int)area.Width, format);
            g.DrawString(text, font, Brushes.Black, new RectangleF(area.Left, y, area.Width, size.Height), format);
            return size.Height;
        }

        private static float RowHeight(Graphics g, string[] cells, Font font, float[] widths)
        {
            float height = font.GetHeight(g);
            for (int i = 0; i < cells.Length; i++)
            {
                float textWidth = Math.Max(1f, widths[i] - 2 * CellPadding);
                height = Math.Max(height, g.MeasureString(cells[i], font, (int)textWidth).Height);
            }
            return height + 2 * CellPadding;
        }

        private static float DrawRow(Graphics g, string[] cells, Font font, float x, float y, float[] widths, StringFormat format, Brush background)
        {
            float height = RowHeight(g, cells, font, widths);
            for (int i = 0; i < cells.Length; i++)
            {
                var cell = new RectangleF(x, y, widths[i], height);
                if (background != null) g.FillRectangle(background, cell);
                g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height);
                var text = new RectangleF(x + CellPadding, y + CellPadding, widths[i] - 2 * CellPadding, height - 2 * CellPadding);
                g.DrawString(cells[i], font, Brushes.Black, text, format);
                x += widths[i];
            }
            return height;
        }
    }

    /// <summary>The page setup the print code reads: the document's when a printer exists, else portrait.</summary>
    public class PrintPageSettings
    {
        private readonly PrintDocument _document;
        private readonly Func<bool> _printerAvailable;

        internal PrintPageSettings(PrintDocument document, Func<bool> printerAvailable)
        {
            _document = document;
            _printerAvailable = printerAvailable;
        }

        public bool Landscape
        {
            get { return _printerAvailable() && _document.DefaultPageSettings.Landscape; }
        }
    }
}
