// Stand-in for Microsoft.Office.Interop.Excel: Excel is a host program that is not on this
// machine and no registry serves its interop assembly. It has only the members Form1's code
// calls, and keeps the cells of the first sheet of each workbook in a plain text file of its own
// under the workbook's name: one line a row, cells separated by tabs (with \t, \n and \\
// escaped), an empty cell left empty. What one job saves the next one loads.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlSaveAsAccessMode { xlNoChange = 1, xlShared = 2, xlExclusive = 3 }

    public class Application
    {
        public Workbooks Workbooks { get; } = new Workbooks();

        // No process of its own is started, so there is nothing to end.
        public void Quit()
        {
        }
    }

    public class Workbooks
    {
        public Workbook Add(object template)
        {
            return new Workbook();
        }

        /// <summary>
        /// Throws, as Excel does, when the file cannot be read.
        /// </summary>
        public Workbook Open(string filename, params object[] options)
        {
            Workbook wb = new Workbook();
            string[] lines = File.ReadAllLines(filename, Encoding.UTF8);
            for (int r = 0; r < lines.Length; r++)
            {
                string[] cells = lines[r].Split('\t');
                for (int c = 0; c < cells.Length; c++)
                {
                    if (cells[c] != "") wb.sheet.UsedRange.cells[(r + 1, c + 1)] = unescape(cells[c]);
                }
            }
            return wb;
        }

        private static string unescape(string s)
        {
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < s.Length; i++)
            {
                if (s[i] == '\\' && i + 1 < s.Length)
                {
                    i++;
                    sb.Append(s[i] == 't' ? '\t' : s[i] == 'n' ? '\n' : s[i]);
                }
                else sb.Append(s[i]);
            }
            return sb.ToString();
        }
    }

    public class Sheets
    {
        private readonly _Worksheet first;

        internal Sheets(_Worksheet first)
        {
            this.first = first;
        }

        public _Worksheet this[int index]
        {
            get
            {
                if (index != 1) throw new ArgumentOutOfRangeException(nameof(index));
                return first;
            }
        }
    }

    public class Workbook
    {
        internal readonly Worksheet sheet = new Worksheet();

        public Sheets Sheets => new Sheets(sheet);

        public void SaveAs(object filename, params object[] options)
        {
            Range used = sheet.UsedRange;
            int rows = used.Rows.Count;
            int cols = used.cells.Keys.Select(k => k.Item2).DefaultIfEmpty(0).Max();
            StringBuilder sb = new StringBuilder();
            for (int r = 1; r <= rows; r++)
            {
                for (int c = 1; c <= cols; c++)
                {
                    if (c > 1) sb.Append('\t');
                    if (used.cells.TryGetValue((r, c), out string v))
                        sb.Append(v.Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\n", "\\n"));
                }
                sb.Append('\n');
            }
            File.WriteAllText((string)filename, sb.ToString(), Encoding.UTF8);
        }

        public void Close(params object[] options)
        {
        }
    }

    public interface _Worksheet
    {
        Range UsedRange { get; }
    }

    public class Worksheet : _Worksheet
    {
        public Range UsedRange { get; } = new Range();
    }

    /// <summary>
    /// The used cells of a sheet. Cells[row, col] reads a one-cell range whose Value2 is the text
    /// of the cell (null when empty) and takes any value to write; Rows.Count is the last row used.
    /// </summary>
    public class Range
    {
        internal readonly Dictionary<(int, int), string> cells = new Dictionary<(int, int), string>();
        private readonly object value2;

        public Range()
        {
        }

        private Range(object value2)
        {
            this.value2 = value2;
        }

        public Range Cells => this;

        public object Value2 => value2;

        public dynamic this[int row, int col]
        {
            get { return new Range(cells.TryGetValue((row, col), out string v) ? v : null); }
            set
            {
                string text = Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture);
                if (string.IsNullOrEmpty(text)) cells.Remove((row, col));
                else cells[(row, col)] = text;
            }
        }

        public RowsRange Rows => new RowsRange(cells.Keys.Select(k => k.Item1).DefaultIfEmpty(0).Max());

        public class RowsRange
        {
            public int Count { get; }

            internal RowsRange(int count)
            {
                Count = count;
            }
        }
    }
}
