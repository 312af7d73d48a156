// Stand-in for the Crystal Reports engine: a report holds formula fields, parameters, tables and subreports as its layout file names them, and exports them as PDF or Word (RTF) or prints them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using CrystalDecisions.Shared;
using PlainDocuments;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>
    /// A report. Its layout is a UTF-8 text file (see ReportClass): text lines in which {@Name} stands
    /// for a formula field, {?Name} for a parameter and a line {#Name} for the rows of a table;
    /// "[Subreport Name]" ... "[/Subreport]" holds a subreport's lines and "[Page]" starts a new page.
    /// A report without layout lists every value it was given.
    /// </summary>
    public class ReportDocument : Component
    {
        private static readonly Regex Placeholder = new Regex(@"\{([@?#])([^}]+)\}");
        private const string SubreportMark = "\0Subreport:";
        private readonly List<string> lines = new List<string>();
        private readonly Dictionary<string, object> parameterValues = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        public ReportDocument()
        {
            DataDefinition = new DataDefinition();
            Database = new Database();
            ReportDefinition = new ReportDefinition();
            Subreports = new Subreports();
        }

        public DataDefinition DataDefinition { get; }

        public Database Database { get; }

        public ReportDefinition ReportDefinition { get; }

        public Subreports Subreports { get; }

        public ExportOptions ExportOptions { get; } = new ExportOptions();

        internal string ReportName { get; set; }

        public ReportPrintOptions PrintOptions { get; } = new ReportPrintOptions();

        /// <summary>The subreport of that name; one the layout lacks is added empty.</summary>
        public ReportDocument OpenSubreport(string subreportName)
        {
            // Crystal's OpenSubreport fails for a name the report lacks. Here Get adds an empty
            // subreport under that name, so a misspelt name renders as nothing instead of
            // throwing.
            return Subreports.Get(subreportName);
        }

        public void SetParameterValue(string parameterName, object value)
        {
            // Crystal throws for a parameter name the report does not define. Here the call
            // registers the name, so an unknown parameter is accepted, and a report without layout
            // prints it.
            DataDefinition.ParameterFields.Get(parameterName);
            parameterValues[parameterName] = value;
        }

        /// <summary>Hands the data to every table of the report, or to a new table if it has none.</summary>
        public void SetDataSource(object dataSource)
        {
            if (Database.Tables.Count == 0)
            {
                Database.Tables.Get("Table");
            }
            foreach (Table table in Database.Tables)
            {
                table.SetDataSource(dataSource);
            }
        }

        /// <summary>Writes the report to the file that ExportOptions names, as PDF or as Word (RTF).</summary>
        public void Export()
        {
            string path = (ExportOptions.DestinationOptions as DiskFileDestinationOptions)?.DiskFileName;
            // Crystal also exports to destinations other than a file. Here any other destination,
            // or a file destination without a name, throws.
            if (ExportOptions.ExportDestinationType != ExportDestinationType.DiskFile || string.IsNullOrEmpty(path))
            {
                throw new InvalidOperationException("Only the export to a disk file is supported.");
            }
            PlainDocument document = ToDocument();
            // Only PDF is told apart: any other format value is written as RTF, whereas Crystal
            // writes each export format in its own file type.
            if (ExportOptions.ExportFormatType == ExportFormatType.PortableDocFormat)
            {
                document.SavePdf(path);
            }
            else
            {
                document.SaveRtf(path);
            }
        }

        /// <summary>Prints on PrintOptions.PrinterName (or the default printer); start and end page 0 print all.</summary>
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            using (PrintDocument printDocument = new PrintDocument())
            {
                if (!string.IsNullOrEmpty(PrintOptions.PrinterName))
                {
                    printDocument.PrinterSettings.PrinterName = PrintOptions.PrinterName;
                }
                printDocument.PrinterSettings.Copies = (short)Math.Max(nCopies, 1);
                printDocument.PrinterSettings.Collate = collated;
                if (startPageN > 0)
                {
                    printDocument.PrinterSettings.PrintRange = PrintRange.SomePages;
                    printDocument.PrinterSettings.FromPage = startPageN;
                    printDocument.PrinterSettings.ToPage = endPageN > 0 ? endPageN : int.MaxValue;
                }
                ToDocument().Print(printDocument);
            }
        }

        public void Close()
        {
            // Crystal's Close releases the loaded report. Here only each table's data is dropped;
            // the layout, formula texts and parameter values stay, and the document can still be
            // exported.
            foreach (Table table in Database.Tables)
            {
                table.Data = null;
            }
        }

        internal void Define(string reportName, IEnumerable<string> layout)
        {
            ReportName = reportName;
            ReportDocument target = this;
            foreach (string line in layout)
            {
                string trimmed = line.Trim();
                if (trimmed.StartsWith("[Subreport ", StringComparison.OrdinalIgnoreCase) && trimmed.EndsWith("]") && target == this)
                {
                    string subreportName = trimmed.Substring(11, trimmed.Length - 12).Trim();
                    target = Subreports.Get(subreportName);
                    lines.Add(SubreportMark + subreportName);
                    continue;
                }
                if (trimmed.Equals("[/Subreport]", StringComparison.OrdinalIgnoreCase))
                {
                    target = this;
                    continue;
                }
                target.lines.Add(line);
                foreach (Match match in Placeholder.Matches(line))
                {
                    string fieldName = match.Groups[2].Value;
                    switch (match.Groups[1].Value)
                    {
                        case "@": target.DataDefinition.FormulaFields.Get(fieldName); break;
                        case "?": target.DataDefinition.ParameterFields.Get(fieldName); break;
                        default: target.Database.Tables.Get(fieldName); break;
                    }
                }
            }
        }

        private PlainDocument ToDocument()
        {
            StringBuilder body = new StringBuilder();
            Render(body);
            return new PlainDocument { Body = body.ToString().TrimEnd('\n') };
        }

        private void Render(StringBuilder body)
        {
            if (lines.Count == 0)
            {
                RenderValues(body);
                return;
            }
            foreach (string line in lines)
            {
                if (line.StartsWith(SubreportMark, StringComparison.Ordinal))
                {
                    Subreports.Get(line.Substring(SubreportMark.Length)).Render(body);
                    continue;
                }
                if (line.Trim().Equals("[Page]", StringComparison.OrdinalIgnoreCase))
                {
                    body.Append('\f');
                    continue;
                }
                Match table = Placeholder.Match(line.Trim());
                if (table.Success && table.Groups[1].Value == "#" && table.Length == line.Trim().Length)
                {
                    RenderTable(body, Database.Tables.Get(table.Groups[2].Value));
                    continue;
                }
                body.Append(Placeholder.Replace(line, FieldText)).Append('\n');
            }
        }

        private string FieldText(Match match)
        {
            string fieldName = match.Groups[2].Value;
            switch (match.Groups[1].Value)
            {
                case "@":
                    // Crystal evaluates the formula text. Here only a quoted string literal
                    // becomes its text, with a doubled quote read as one, and any other formula
                    // prints as written.
                    return Literal(DataDefinition.FormulaFields.Get(fieldName).Text);
                case "?":
                    return parameterValues.TryGetValue(fieldName, out object value) ? Literal(Convert.ToString(value, CultureInfo.CurrentCulture)) : string.Empty;
                default:
                    return string.Empty;
            }
        }

        private void RenderValues(StringBuilder body)
        {
            body.Append(ReportName ?? GetType().Name).Append('\n');
            foreach (FormulaFieldDefinition field in DataDefinition.FormulaFields)
            {
                body.Append(field.Name).Append(": ").Append(Literal(field.Text)).Append('\n');
            }
            foreach (KeyValuePair<string, object> parameter in parameterValues)
            {
                body.Append(parameter.Key).Append(": ").Append(Literal(Convert.ToString(parameter.Value, CultureInfo.CurrentCulture))).Append('\n');
            }
            foreach (Table table in Database.Tables)
            {
                body.Append(table.Name).Append('\n');
                RenderTable(body, table);
            }
            foreach (ReportDocument subreport in Subreports)
            {
                body.Append('\n');
                subreport.Render(body);
            }
        }

        private static void RenderTable(StringBuilder body, Table table)
        {
            if (table.Data == null)
            {
                return;
            }
            List<string> header = new List<string>();
            foreach (DataColumn column in table.Data.Columns)
            {
                header.Add(column.ColumnName);
            }
            body.Append(string.Join("\t", header)).Append('\n');
            foreach (DataRow row in table.Data.Rows)
            {
                List<string> cells = new List<string>();
                foreach (object value in row.ItemArray)
                {
                    cells.Add(value is double || value is decimal || value is float
                        ? Convert.ToDecimal(value).ToString("N2", CultureInfo.CurrentCulture)
                        : Convert.ToString(value, CultureInfo.CurrentCulture));
                }
                body.Append(string.Join("\t", cells)).Append('\n');
            }
        }

        /// <summary>The value of a formula that is a string literal ('text' or "text"); other formulas as written.</summary>
        private static string Literal(string text)
        {
            if (text == null)
            {
                return string.Empty;
            }
            string trimmed = text.Trim();
            if (trimmed.Length >= 2 && (trimmed[0] == '\'' || trimmed[0] == '"') && trimmed[trimmed.Length - 1] == trimmed[0])
            {
                string quote = trimmed[0].ToString();
                return trimmed.Substring(1, trimmed.Length - 2).Replace(quote + quote, quote);
            }
            return text;
        }
    }

    /// <summary>
    /// A report class made by the designer. Its layout (see ReportDocument) is the manifest resource
    /// FullResourceName of the class's assembly or, failing that, the file ResourceName beside it.
    /// </summary>
    public class ReportClass : ReportDocument
    {
        public ReportClass()
        {
            Assembly assembly = GetType().Assembly;
            using (Stream stream = assembly.GetManifestResourceStream(FullResourceName ?? string.Empty))
            {
                string file = Path.Combine(Path.GetDirectoryName(assembly.Location) ?? string.Empty, ResourceName ?? string.Empty);
                if (stream != null)
                {
                    using (StreamReader reader = new StreamReader(stream, Encoding.UTF8))
                    {
                        Define(ResourceName, reader.ReadToEnd().Replace("\r\n", "\n").Split('\n'));
                    }
                }
                else if (ResourceName != null && File.Exists(file))
                {
                    Define(ResourceName, File.ReadAllLines(file, Encoding.UTF8));
                }
            }
        }

        public virtual string ResourceName { get; set; }

        public virtual bool NewGenerator { get; set; }

        public virtual string FullResourceName { get; set; }
    }

    public class ReportPrintOptions
    {
        /// <summary>
        /// Nothing reads PaperSize, so unlike Crystal it has no effect on PrintToPrinter.
        /// </summary>
        public CrystalDecisions.Shared.PaperSize PaperSize { get; set; }
        public string PrinterName { get; set; }
    }

    /// <summary>A name-keyed list; a name not yet in it is added when asked for.</summary>
    public abstract class NamedCollection<T> : IEnumerable<T>
    {
        private readonly List<T> items = new List<T>();

        public int Count => items.Count;

        public T this[int index] => items[index];

        public T this[string name] => Get(name);

        internal T Get(string name)
        {
            T item = items.Find(candidate => string.Equals(NameOf(candidate), name, StringComparison.OrdinalIgnoreCase));
            // Crystal's collections throw for a name they do not hold. Here a missing name,
            // compared without case, is created and added, so a lookup never fails and a typo
            // gives a new empty entry.
            if (item == null)
            {
                item = Create(name);
                items.Add(item);
            }
            return item;
        }

        protected abstract string NameOf(T item);

        protected abstract T Create(string name);

        public IEnumerator<T> GetEnumerator() => items.GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    public class FormulaFieldDefinition
    {
        internal FormulaFieldDefinition(string name)
        {
            Name = name;
        }

        public string Name { get; }

        /// <summary>The formula; a string literal prints as its text.</summary>
        public string Text { get; set; } = string.Empty;
    }

    public class FormulaFieldDefinitions : NamedCollection<FormulaFieldDefinition>
    {
        protected override string NameOf(FormulaFieldDefinition item) => item.Name;

        protected override FormulaFieldDefinition Create(string name) => new FormulaFieldDefinition(name);
    }

    public class ParameterFieldDefinition : IParameterField
    {
        internal ParameterFieldDefinition(string name)
        {
            ParameterFieldName = name;
        }

        public string ParameterFieldName { get; }
    }

    public class ParameterFieldDefinitions : NamedCollection<ParameterFieldDefinition>
    {
        protected override string NameOf(ParameterFieldDefinition item) => item.ParameterFieldName;

        protected override ParameterFieldDefinition Create(string name) => new ParameterFieldDefinition(name);
    }

    public class DataDefinition
    {
        public FormulaFieldDefinitions FormulaFields { get; } = new FormulaFieldDefinitions();

        public ParameterFieldDefinitions ParameterFields { get; } = new ParameterFieldDefinitions();
    }

    public class Table
    {
        internal Table(string name)
        {
            Name = name;
        }

        public string Name { get; }

        internal DataTable Data { get; set; }

        /// <summary>Takes a copy of the rows of a DataTable, the first table of a DataSet, or an ADODB recordset.</summary>
        public void SetDataSource(object dataSource)
        {
            switch (dataSource)
            {
                case DataTable table:
                    Data = table.Copy();
                    break;
                // Crystal matches a DataSet's tables to the report's tables by name. Here each
                // report table takes a copy of the first DataSet table, and a DataSet with no
                // tables falls through to the exception.
                case DataSet set when set.Tables.Count > 0:
                    Data = set.Tables[0].Copy();
                    break;
                case ADODB.Recordset recordset:
                    Data = FromRecordset(recordset);
                    break;
                default:
                    // Crystal's SetDataSource also accepts an IDataReader or an IEnumerable of
                    // objects. Here those throw ArgumentException, as null does.
                    throw new ArgumentException("Unsupported data source: " + dataSource);
            }
        }

        private static DataTable FromRecordset(ADODB.Recordset recordset)
        {
            DataTable table = new DataTable();
            for (int i = 0; i < recordset.Fields.Count; i++)
            {
                table.Columns.Add(recordset.Fields[i].Name, typeof(object));
            }
            if (recordset.RecordCount > 0)
            {
                recordset.MoveFirst();
                while (!recordset.EOF)
                {
                    object[] values = new object[table.Columns.Count];
                    for (int i = 0; i < values.Length; i++)
                    {
                        values[i] = recordset.Fields[i].Value;
                    }
                    table.Rows.Add(values);
                    recordset.MoveNext();
                }
                recordset.MoveFirst();
            }
            return table;
        }
    }

    public class Tables : NamedCollection<Table>
    {
        protected override string NameOf(Table item) => item.Name;

        protected override Table Create(string name) => new Table(name);
    }

    public class Database
    {
        public Tables Tables { get; } = new Tables();
    }

    public class Section
    {
    }

    /// <summary>The report's sections, by position; the stand-in keeps no section layout.</summary>
    public class Sections
    {
        private readonly List<Section> items = new List<Section>();

        public Section this[int index]
        {
            get
            {
                // An index past the end adds empty sections up to it, where Crystal fails for a
                // section the report lacks. A negative index still throws from the list.
                while (items.Count <= index)
                {
                    items.Add(new Section());
                }
                return items[index];
            }
        }
    }

    public class ReportDefinition
    {
        public Sections Sections { get; } = new Sections();
    }

    public class Subreports : NamedCollection<ReportDocument>
    {
        protected override string NameOf(ReportDocument item) => item.ReportName;

        protected override ReportDocument Create(string name) => new ReportDocument { ReportName = name };
    }
}
