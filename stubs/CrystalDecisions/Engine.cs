// Plain stand-in for the report renderer the program was written against (see Shared.cs): the
// report document, its objects, sections and parameters, and its output.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ObjectFormat
    {
        public bool EnableSuppress { get; set; }
    }

    public class SectionFormat
    {
        public bool EnableSuppress { get; set; }
    }

    public class Section
    {
        internal Section(string name) { Name = name; }
        public string Name { get; }
        public SectionFormat SectionFormat { get; } = new SectionFormat();
    }

    public abstract class ReportObject
    {
        internal ReportObject(string name) { Name = name; }
        public string Name { get; }
        public ObjectFormat ObjectFormat { get; } = new ObjectFormat();
        // Position in twips; recorded only.
        public int Left { get; set; }
        public int Top { get; set; }
    }

    public class TextObject : ReportObject
    {
        internal TextObject(string name) : base(name) { }
        // Null until the code sets it: such an object has no content to show.
        public string Text { get; set; }
        public Font Font { get; private set; } = SystemFonts.DefaultFont;
        public void ApplyFont(Font font) { Font = font; }
    }

    public class FieldObject : ReportObject
    {
        internal FieldObject(string name) : base(name) { }
        public Font Font { get; private set; } = SystemFonts.DefaultFont;
        public void ApplyFont(Font font) { Font = font; }
    }

    public class SubreportObject : ReportObject
    {
        private readonly ReportDocument owner;
        internal SubreportObject(string name, ReportDocument owner) : base(name) { this.owner = owner; }
        public string SubreportName { get; private set; }

        /// <summary>
        /// A subreport name that is not yet known makes a new, empty subreport here, whereas the
        /// real renderer opens only the subreports defined in the report's layout.
        /// </summary>
        public ReportDocument OpenSubreport(string subreportName)
        {
            SubreportName = subreportName;
            var sub = owner.Subreports[subreportName];
            sub.Holder = this;
            return sub;
        }
    }

    // Objects are made when the code first names them: a name starting "Subreport" (the name the
    // designer gives subreport objects) makes a SubreportObject, any other a TextObject.
    public class ReportObjects : ReportCollection<ReportObject>
    {
        /// <summary>
        /// The real report holds only the objects of its saved layout; here any name yields an
        /// object, so a misspelt name gives no error.
        /// </summary>
        internal ReportObjects(ReportDocument owner)
            : base(n => n.StartsWith("Subreport", StringComparison.OrdinalIgnoreCase)
                        ? (ReportObject)new SubreportObject(n, owner) : new TextObject(n), null) { }
    }

    public class Sections : ReportCollection<Section>
    {
        internal Sections() : base(n => new Section(n), "Section") { }
    }

    public class ReportDefinition
    {
        internal ReportDefinition(ReportDocument owner) { ReportObjects = new ReportObjects(owner); }
        public ReportObjects ReportObjects { get; }
        public Sections Sections { get; } = new Sections();
    }

    public class ParameterFieldDefinition : IParameterField
    {
        private object[] values = new object[0];
        internal ParameterFieldDefinition(string name) { Name = name; }
        public string Name { get; }
        internal object[] Values => values;

        // A fresh copy each time: changing it does nothing until ApplyCurrentValues.
        public ParameterValues CurrentValues
        {
            get
            {
                var copy = new ParameterValues();
                foreach (var v in values) copy.Add(new ParameterDiscreteValue { Value = v });
                return copy;
            }
        }

        // Keeps the values as they are now; the caller may reuse the value objects afterwards.
        public void ApplyCurrentValues(ParameterValues currentValues)
        {
            var list = new object[currentValues == null ? 0 : currentValues.Count];
            for (int i = 0; i < list.Length; i++) list[i] = currentValues[i] == null ? null : currentValues[i].Value;
            values = list;
        }
    }

    public class ParameterFieldDefinitions : ReportCollection<ParameterFieldDefinition>
    {
        internal ParameterFieldDefinitions() : base(n => new ParameterFieldDefinition(n), "Parameter") { }
    }

    public class DataDefinition
    {
        public ParameterFieldDefinitions ParameterFields { get; } = new ParameterFieldDefinitions();
    }

    public class PrintOptions
    {
        /// <summary>
        /// Margins start at a fixed 720 twips (half an inch) and the printer name starts empty,
        /// whereas the real class starts from the margins and printer saved with the report.
        /// </summary>
        private PageMargins margins = new PageMargins { leftMargin = 720, topMargin = 720, rightMargin = 720, bottomMargin = 720 };
        public string PrinterName { get; set; } = "";
        /// <summary>
        /// PaperSize is only recorded: neither printing nor export reads it, unlike the real
        /// renderer.
        /// </summary>
        public CrystalDecisions.Shared.PaperSize PaperSize { get; set; }
        public PageMargins PageMargins => margins;
        public void ApplyPageMargins(PageMargins pageMargins) { margins = pageMargins; }
    }

    public class Subreports : ReportCollection<ReportDocument>
    {
        internal Subreports() : base(n => new ReportDocument { loadedName = n }, "Subreport") { }
    }

    public class ReportDocument : Component
    {
        internal string loadedName;
        internal object dataSource;
        internal SubreportObject Holder;
        private ReportDefinition reportDefinition;
        private DataDefinition dataDefinition;
        private DataSourceConnections connections;
        private Subreports subreports;
        private PrintOptions printOptions;

        public ReportDocument() { Reset(); }

        private void Reset()
        {
            reportDefinition = new ReportDefinition(this);
            dataDefinition = new DataDefinition();
            connections = new DataSourceConnections();
            subreports = new Subreports();
            printOptions = new PrintOptions();
            dataSource = null;
        }

        public ReportDefinition ReportDefinition => reportDefinition;
        public DataDefinition DataDefinition => dataDefinition;
        public DataSourceConnections DataSourceConnections => connections;
        public Subreports Subreports => subreports;
        public PrintOptions PrintOptions => printOptions;

        // The report's name in its output: the class name of a generated report, else the name of
        // the file loaded.
        internal virtual string ReportName =>
            loadedName == null ? "Report" : Path.GetFileNameWithoutExtension(loadedName.Replace('\\', '/'));

        // There is no layout to read: the file name is kept as the report's name.
        public virtual void Load(string filename)
        {
            // No file is opened, so a missing or unreadable path does not fail here as it does in
            // the real renderer.
            Reset();
            loadedName = filename;
        }

        public virtual void Close() { Reset(); }

        /// <summary>
        /// An unknown parameter name makes a new parameter here instead of failing as it does in
        /// the real renderer.
        /// </summary>
        public void SetParameterValue(string name, object val)
        {
            var values = new ParameterValues();
            values.Add(new ParameterDiscreteValue { Value = val });
            DataDefinition.ParameterFields[name].ApplyCurrentValues(values);
        }

        // A DataTable, DataSet, DataView or any list; its rows are part of the content.
        public void SetDataSource(object dataSet) { dataSource = dataSet; }

        /// <summary>
        /// Writes a listing of the content rather than the report's layout; every format other than
        /// PDF and HTML gives plain text.
        /// </summary>
        public void ExportToDisk(ExportFormatType formatType, string fileName)
        {
            var content = ReportContent.Of(this);
            switch (formatType)
            {
                case ExportFormatType.PortableDocFormat:
                    using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                        content.WritePdf(fs, PrintOptions.PageMargins);
                    break;
                case ExportFormatType.HTML40:
                    File.WriteAllText(fileName, content.ToHtml());
                    break;
                default:
                    File.WriteAllText(fileName, content.ToText());
                    break;
            }
        }

        // Pages 0 to 0 mean all pages.
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            var content = ReportContent.Of(this);
            // With no printer installed, the content is written as text to ReportName.print.txt in
            // the program's folder instead of being printed, whereas the real renderer prints the
            // laid-out report pages.
            if (!PrinterExists())
            {
                File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ReportName + ".print.txt"), content.ToText());
                return;
            }
            using (var doc = new PrintDocument())
            {
                doc.DocumentName = ReportName;
                if (!string.IsNullOrEmpty(PrintOptions.PrinterName)) doc.PrinterSettings.PrinterName = PrintOptions.PrinterName;
                doc.PrinterSettings.Copies = (short)Math.Max(1, nCopies);
                doc.PrinterSettings.Collate = collated;
                var m = PrintOptions.PageMargins;
                doc.DefaultPageSettings.Margins = new Margins(m.leftMargin * 100 / 1440, m.rightMargin * 100 / 1440,
                                                              m.topMargin * 100 / 1440, m.bottomMargin * 100 / 1440);
                content.Print(doc, startPageN, endPageN);
                doc.Print();
            }
        }

        private static bool PrinterExists()
        {
            try { return PrinterSettings.InstalledPrinters.Count > 0; }
            catch (Exception) { return false; }
        }
    }

    public class ReportClass : ReportDocument
    {
        /// <summary>
        /// This value is only kept: no embedded report is loaded from it as in real generated
        /// reports, and the output is titled with the class name.
        /// </summary>
        public virtual string ResourceName { get; set; }
        internal override string ReportName => GetType().Name;
    }
}
