// Stand-in for the data-file export library (TeamNet.Data.FileExport.DataFileExport). It writes the first table
// of a DataSet as a dBase III file (.dbf), a CSV file, or an XML Spreadsheet 2003 file, with the fields added
// by AddNumericField/AddTextField in that order; each field takes the table column of the same name.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Text;
using System.Xml;

namespace TeamNet.Data.FileExport
{
    public class DataFileExport
    {
        private enum Kind { Dbf, Csv, OfficeXml }

        private class Field
        {
            public string Name;
            public bool Numeric;
            public int Width, Decimals;
        }

        private readonly Kind kind;
        private readonly DataTable table;
        private readonly List<Field> fields = new List<Field>();
        private static readonly Encoding Latin1 = Encoding.GetEncoding("iso-8859-1");

        private DataFileExport(Kind kind, DataSet data)
        {
            this.kind = kind;
            table = data.Tables.Count > 0 ? data.Tables[0] : new DataTable();
        }

        public static DataFileExport CreateDbf(DataSet data) => new DataFileExport(Kind.Dbf, data);
        public static DataFileExport CreateCsv(DataSet data) => new DataFileExport(Kind.Csv, data);
        public static DataFileExport CreateOfficeXml(DataSet data) => new DataFileExport(Kind.OfficeXml, data);

        // The width counts every character, sign and decimal point included.
        public void AddNumericField(string name, int width, int decimals)
        {
            fields.Add(new Field { Name = name, Numeric = true, Width = width, Decimals = decimals });
        }

        public void AddTextField(string name, int width)
        {
            fields.Add(new Field { Name = name, Width = width });
        }

        private object Raw(DataRow row, Field f)
        {
            return table.Columns.Contains(f.Name) ? row[f.Name] : DBNull.Value;
        }

        private static string Number(object value, Field f)
        {
            decimal d = value == null || value is DBNull || Convert.ToString(value).Trim().Length == 0 ? 0 : Convert.ToDecimal(value, CultureInfo.InvariantCulture);
            return Math.Round(d, f.Decimals, MidpointRounding.AwayFromZero).ToString("F" + f.Decimals, CultureInfo.InvariantCulture);
        }

        private string Text(DataRow row, Field f)
        {
            object value = Raw(row, f);
            return f.Numeric ? Number(value, f) : value is DBNull ? "" : Convert.ToString(value, CultureInfo.InvariantCulture).TrimEnd();
        }

        public void Write(string fileName)
        {
            switch (kind)
            {
                case Kind.Dbf: WriteDbf(fileName); break;
                case Kind.Csv: WriteCsv(fileName); break;
                default: WriteXml(fileName); break;
            }
        }

        private void WriteDbf(string fileName)
        {
            int recordLength = 1;
            foreach (Field f in fields) recordLength += f.Width;
            using (var w = new BinaryWriter(File.Create(fileName)))
            {
                DateTime today = DateTime.Today;
                w.Write((byte)0x03);
                w.Write((byte)(today.Year - 1900)); w.Write((byte)today.Month); w.Write((byte)today.Day);
                w.Write(table.Rows.Count);
                w.Write((short)(32 + 32 * fields.Count + 1));
                w.Write((short)recordLength);
                w.Write(new byte[20]);
                foreach (Field f in fields)
                {
                    var name = new byte[11];
                    byte[] ascii = Encoding.ASCII.GetBytes(f.Name.ToUpperInvariant());
                    Array.Copy(ascii, name, Math.Min(10, ascii.Length));
                    w.Write(name);
                    w.Write((byte)(f.Numeric ? 'N' : 'C'));
                    w.Write(new byte[4]);
                    w.Write((byte)f.Width);
                    w.Write((byte)(f.Numeric ? f.Decimals : 0));
                    w.Write(new byte[14]);
                }
                w.Write((byte)0x0D);
                foreach (DataRow row in table.Rows)
                {
                    w.Write((byte)' ');
                    foreach (Field f in fields)
                    {
                        string s = Text(row, f);
                        if (f.Numeric) s = s.Length > f.Width ? new string('*', f.Width) : s.PadLeft(f.Width);
                        else s = s.Length > f.Width ? s.Substring(0, f.Width) : s.PadRight(f.Width);
                        w.Write(Latin1.GetBytes(s));
                    }
                }
                w.Write((byte)0x1A);
            }
        }

        private void WriteCsv(string fileName)
        {
            using (var w = new StreamWriter(fileName, false, new UTF8Encoding(false)))
            {
                var line = new List<string>();
                foreach (Field f in fields) line.Add(Csv(f.Name));
                w.WriteLine(string.Join(",", line));
                foreach (DataRow row in table.Rows)
                {
                    line.Clear();
                    foreach (Field f in fields) line.Add(Csv(Text(row, f)));
                    w.WriteLine(string.Join(",", line));
                }
            }
        }

        private static string Csv(string s)
        {
            return s.IndexOfAny(new[] { ',', '"', '\r', '\n' }) >= 0 ? "\"" + s.Replace("\"", "\"\"") + "\"" : s;
        }

        private void WriteXml(string fileName)
        {
            const string ns = "urn:schemas-microsoft-com:office:spreadsheet";
            using (var w = XmlWriter.Create(fileName, new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) }))
            {
                w.WriteStartDocument();
                w.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                w.WriteStartElement("Workbook", ns);
                w.WriteAttributeString("xmlns", "ss", null, ns);
                w.WriteStartElement("Worksheet", ns);
                w.WriteAttributeString("Name", ns, string.IsNullOrEmpty(table.TableName) ? "Sheet1" : table.TableName);
                w.WriteStartElement("Table", ns);
                WriteXmlRow(w, ns, fields.ConvertAll(f => f.Name), null);
                foreach (DataRow row in table.Rows)
                    WriteXmlRow(w, ns, fields.ConvertAll(f => Text(row, f)), fields);
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndDocument();
            }
        }

        private static void WriteXmlRow(XmlWriter w, string ns, List<string> values, List<Field> types)
        {
            w.WriteStartElement("Row", ns);
            for (int i = 0; i < values.Count; i++)
            {
                w.WriteStartElement("Cell", ns);
                w.WriteStartElement("Data", ns);
                w.WriteAttributeString("Type", ns, types != null && types[i].Numeric ? "Number" : "String");
                w.WriteString(values[i]);
                w.WriteEndElement();
                w.WriteEndElement();
            }
            w.WriteEndElement();
        }
    }
}
