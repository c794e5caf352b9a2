// Plain stand-in for the report renderer the program was written against, which can't be had here.
// It holds only the members the program calls. A report's content is what the code set on it: its
// name, the text objects that are not suppressed, the parameter values and the rows of its data
// source. The viewer shows that content, ExportToDisk writes it (PDF through iTextSharp), and
// PrintToPrinter prints it, or writes it to a file next to the program when no printer exists.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace CrystalDecisions.Shared
{
    public enum ExportFormatType
    {
        PortableDocFormat,
        HTML40,
        Text
    }

    // Only named in ToolboxBitmap attributes of the cached-report wrappers.
    public class ExportOptions
    {
    }

    public enum PaperSize
    {
        DefaultPaperSize = 0,
        PaperA4 = 9
    }

    // Margins in twips (1/1440 inch).
    public struct PageMargins
    {
        public int leftMargin;
        public int topMargin;
        public int rightMargin;
        public int bottomMargin;
    }

    public class RequestContext
    {
    }

    public interface IParameterField
    {
        string Name { get; }
    }

    public class ParameterDiscreteValue
    {
        public object Value { get; set; }
    }

    public class ParameterValues : Collection<ParameterDiscreteValue>
    {
    }

    // One connection of a report: the settings are only recorded, no database is opened.
    public class ConnectionInfo
    {
        public string ServerName { get; private set; }
        public string DatabaseName { get; private set; }
        public bool IntegratedSecurity { get; private set; }
        public string UserID { get; private set; }
        internal string Password { get; private set; }

        public void SetConnection(string server, string database, bool integratedSecurity)
        {
            ServerName = server;
            DatabaseName = database;
            IntegratedSecurity = integratedSecurity;
        }

        public void SetLogon(string user, string password)
        {
            UserID = user;
            Password = password;
        }
    }

    // A report's list of objects, sections, parameters... Reports have no layout here, so a name
    // (or an index past the end, where the caller allows it) that is not yet held makes a new item.
    public abstract class ReportCollection<T> : IEnumerable<T> where T : class
    {
        private readonly List<T> items = new List<T>();
        private readonly Dictionary<string, T> byName = new Dictionary<string, T>(StringComparer.OrdinalIgnoreCase);
        private readonly Func<string, T> create;
        private readonly string indexPrefix;

        internal ReportCollection(Func<string, T> create, string indexPrefix)
        {
            this.create = create;
            this.indexPrefix = indexPrefix;
        }

        public int Count => items.Count;

        public T this[int index]
        {
            get
            {
                if (index < 0 || (index >= items.Count && indexPrefix == null))
                    throw new ArgumentOutOfRangeException(nameof(index));
                while (index >= items.Count)
                    Add(indexPrefix + (items.Count + 1));
                return items[index];
            }
        }

        public T this[string name]
        {
            get
            {
                if (name == null) throw new ArgumentNullException(nameof(name));
                T item;
                return byName.TryGetValue(name, out item) ? item : Add(name);
            }
        }

        private T Add(string name)
        {
            var item = create(name);
            items.Add(item);
            byName[name] = item;
            return item;
        }

        public IEnumerator<T> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    public class DataSourceConnections : ReportCollection<ConnectionInfo>
    {
        internal DataSourceConnections() : base(n => new ConnectionInfo(), "Connection") { }
    }
}
