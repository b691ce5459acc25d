// Stands in for the KBCsv library (CsvReader, HeaderRecord, DataRecord, DataExtensions.Fill): a working CSV reader.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.IO;
using System.Text;

namespace KBCsv
{
    /// <summary>One CSV record: its values in file order.</summary>
    public class DataRecord : ReadOnlyCollection<string>
    {
        public DataRecord(IList<string> values) : base(values) { }
    }

    /// <summary>The names of the columns; each name must be unique.</summary>
    public class HeaderRecord : DataRecord
    {
        public HeaderRecord(params string[] values) : base(values)
        {
            var seen = new HashSet<string>();
            foreach (var v in values)
                if (!seen.Add(v)) throw new ArgumentException("Duplicate column name in header record: " + v);
        }
        internal HeaderRecord(IList<string> values) : this(new List<string>(values).ToArray()) { }
    }

    /// <summary>
    /// Reads RFC 4180 style CSV: values separated by ValueSeparator, optionally enclosed in ValueDelimiter
    /// (a doubled delimiter inside stands for one), records ending at CR, LF or CRLF outside delimiters.
    /// Unenclosed values lose leading and trailing blanks; blank lines are skipped.
    /// </summary>
    public class CsvReader : IDisposable
    {
        private TextReader reader;

        public CsvReader(TextReader textReader)
        {
            if (textReader == null) throw new ArgumentNullException("textReader");
            reader = textReader;
            ValueSeparator = ',';
            ValueDelimiter = '"';
        }

        public char ValueSeparator { get; set; }
        public char ValueDelimiter { get; set; }
        public HeaderRecord HeaderRecord { get; set; }
        public long RecordNumber { get; private set; }

        public HeaderRecord ReadHeaderRecord()
        {
            var values = ReadValues();
            if (values == null) return null;
            HeaderRecord = new HeaderRecord(values);
            return HeaderRecord;
        }

        /// <summary>The next record, or null at the end of the input.</summary>
        public DataRecord ReadDataRecord()
        {
            var values = ReadValues();
            return values == null ? null : new DataRecord(values);
        }

        public void Close()
        {
            if (reader != null) reader.Dispose();
            reader = null;
        }

        public void Dispose() { Close(); }

        private List<string> ReadValues()
        {
            if (reader == null) throw new ObjectDisposedException("CsvReader");
            while (true)
            {
                if (reader.Peek() < 0) return null;
                var values = new List<string>();
                var sb = new StringBuilder();
                bool enclosed = false, wasEnclosed = false, any = false;
                while (true)
                {
                    int c = reader.Read();
                    if (c < 0) break;
                    char ch = (char)c;
                    if (enclosed)
                    {
                        if (ch == ValueDelimiter)
                        {
                            if (reader.Peek() == ValueDelimiter) { reader.Read(); sb.Append(ch); }
                            else enclosed = false;
                        }
                        else sb.Append(ch);
                        continue;
                    }
                    if (ch == ValueSeparator) { values.Add(Finish(sb, wasEnclosed)); wasEnclosed = false; any = true; continue; }
                    if (ch == '\r' || ch == '\n')
                    {
                        if (ch == '\r' && reader.Peek() == '\n') reader.Read();
                        break;
                    }
                    if (ch == ValueDelimiter && sb.ToString().Trim(' ', '\t').Length == 0 && !wasEnclosed)
                    {
                        sb.Length = 0; enclosed = true; wasEnclosed = true; any = true; continue;
                    }
                    sb.Append(ch);
                    any = true;
                }
                if (!any && sb.Length == 0) continue; // blank line
                values.Add(Finish(sb, wasEnclosed));
                RecordNumber++;
                return values;
            }
        }

        private string Finish(StringBuilder sb, bool wasEnclosed)
        {
            string s = sb.ToString();
            sb.Length = 0;
            if (wasEnclosed) return s;
            char[] blanks = ValueSeparator == '\t' ? new[] { ' ' } : new[] { ' ', '\t' };
            return s.Trim(blanks);
        }
    }

    public static class DataExtensions
    {
        /// <summary>
        /// Adds a table of string columns named after the reader's header record (a reader without one uses its
        /// first record as the header) and copies every remaining record into it. Returns the number of records.
        /// </summary>
        public static int Fill(this DataSet dataSet, CsvReader csvReader, string tableName = "Table")
        {
            if (dataSet == null) throw new ArgumentNullException("dataSet");
            if (csvReader == null) throw new ArgumentNullException("csvReader");
            var table = new DataTable(tableName);
            if (csvReader.HeaderRecord == null) csvReader.ReadHeaderRecord();
            if (csvReader.HeaderRecord != null)
                foreach (var name in csvReader.HeaderRecord) table.Columns.Add(name, typeof(string));
            int count = 0;
            DataRecord rec;
            while ((rec = csvReader.ReadDataRecord()) != null)
            {
                if (rec.Count > table.Columns.Count)
                    throw new InvalidOperationException(string.Format("Record {0} has {1} values but the header record has {2}.", csvReader.RecordNumber, rec.Count, table.Columns.Count));
                var row = table.NewRow();
                for (int i = 0; i < rec.Count; i++) row[i] = rec[i];
                table.Rows.Add(row);
                count++;
            }
            dataSet.Tables.Add(table);
            return count;
        }
    }
}
