// A plain stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine and
// CrystalDecisions.ReportSource), not the product: there are no .rpt layouts here. A report keeps the
// DataTable and parameter values the program hands it; Export() writes them as plain text (report name,
// parameters, one line per row) to the chosen file, PrintToPrinter() prints the same text through
// PrintDocument on the printer named in PrintOptions.PrinterName (or the default one).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Text;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        private DataTable datos;
        private readonly PrintOptions printOptions = new PrintOptions();
        private readonly ExportOptions exportOptions = new ExportOptions();
        private readonly Database database = new Database();
        private readonly DataDefinition dataDefinition = new DataDefinition();
        private readonly ReportDefinition reportDefinition = new ReportDefinition();
        private readonly Subreports subreports = new Subreports();

        // What the last PrintToPrinter call sent, and to which printer.
        public static string LastPrinted;
        public static string LastPrinterName;

        public PrintOptions PrintOptions { get { return printOptions; } }
        public ExportOptions ExportOptions { get { return exportOptions; } }
        public Database Database { get { return database; } }
        public DataDefinition DataDefinition { get { return dataDefinition; } }
        public ReportDefinition ReportDefinition { get { return reportDefinition; } }
        public Subreports Subreports { get { return subreports; } }

        internal string nombreSubreporte;
        internal virtual string Nombre { get { return nombreSubreporte ?? GetType().Name; } }

        public void SetDataSource(DataTable dataTable) { datos = dataTable; }

        // The data is pushed with SetDataSource; there is nothing to read again.
        public void Refresh() { }

        // Lets go of the data the report was given.
        public void Close() { datos = null; }

        // The program's own ODBC connection fills the data; the stand-in connects to nothing.
        public void SetDatabaseLogon(string user, string password) { }

        public void SetParameterValue(int index, object value)
        {
            ParameterFields campos = dataDefinition.ParameterFields;
            while (campos.Count <= index) campos.Add(new ParameterField());
            campos[index].CurrentValues.Clear();
            campos[index].CurrentValues.Add(new ParameterDiscreteValue { Value = value });
        }

        public void Export()
        {
            DiskFileDestinationOptions destino = exportOptions.DestinationOptions as DiskFileDestinationOptions;
            if (destino == null || string.IsNullOrEmpty(destino.DiskFileName))
                throw new InvalidOperationException("ExportOptions.DestinationOptions has no DiskFileName");
            File.WriteAllText(destino.DiskFileName, Texto(null), Encoding.UTF8);
        }

        // Pages are not laid out here, so startPageN and endPageN (always 0, all pages, in the program) are not used.
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            string[] lineas = Texto(null).Split(new[] { "\r\n" }, StringSplitOptions.None);
            PrintDocument doc = new PrintDocument();
            doc.DocumentName = Nombre;
            if (!string.IsNullOrEmpty(printOptions.PrinterName)) doc.PrinterSettings.PrinterName = printOptions.PrinterName;
            doc.PrinterSettings.Copies = (short)Math.Max(1, nCopies);
            doc.PrinterSettings.Collate = collated;
            LastPrinterName = doc.PrinterSettings.PrinterName;
            LastPrinted = string.Join("\r\n", lineas);
            int siguiente = 0;
            using (Font letra = new Font(FontFamily.GenericMonospace, 8))
            {
                // A row wider than the page goes on in the lines below it; its fields are spaced apart.
                List<string> renglones = new List<string>();
                doc.PrintPage += (s, e) =>
                {
                    float y = e.MarginBounds.Top, alto = letra.GetHeight(e.Graphics);
                    if (renglones.Count == 0)
                    {
                        // Characters per row: each taken as 3/4 of the font size wide (hundredths of an inch).
                        int ancho = Math.Max(1, (int)(e.MarginBounds.Width / (letra.SizeInPoints * 100f / 72f * 0.75f)));
                        foreach (string l in lineas)
                        {
                            string linea = l.Replace("\t", "   ");
                            do
                            {
                                renglones.Add(linea.Substring(0, Math.Min(ancho, linea.Length)));
                                linea = linea.Substring(Math.Min(ancho, linea.Length));
                            } while (linea.Length > 0);
                        }
                    }
                    do
                    {
                        e.Graphics.DrawString(renglones[siguiente++], letra, Brushes.Black, e.MarginBounds.Left, y);
                        y += alto;
                    } while (siguiente < renglones.Count && y + alto <= e.MarginBounds.Bottom);
                    e.HasMorePages = siguiente < renglones.Count;
                };
                doc.Print();
            }
        }

        // Report name, parameters (the report's and any extra ones, e.g. the viewer's), one line per row,
        // then each subreport the same way.
        internal string Texto(ParameterFields extra)
        {
            StringBuilder sb = new StringBuilder();
            sb.Append(Nombre).Append("\r\n");
            EscriboParametros(sb, dataDefinition.ParameterFields);
            EscriboParametros(sb, extra);
            if (datos != null)
            {
                List<string> campos = new List<string>();
                foreach (DataColumn c in datos.Columns) campos.Add(c.ColumnName);
                sb.Append(string.Join("\t", campos)).Append("\r\n");
                foreach (DataRow fila in datos.Rows)
                {
                    List<string> valores = new List<string>();
                    foreach (object v in fila.ItemArray) valores.Add(Convert.ToString(v));
                    sb.Append(string.Join("\t", valores)).Append("\r\n");
                }
            }
            for (int i = 0; i < subreports.Count; i++)
                sb.Append("\r\n").Append(subreports[i].Texto(null));
            return sb.ToString();
        }

        private static void EscriboParametros(StringBuilder sb, ParameterFields campos)
        {
            if (campos == null) return;
            for (int i = 0; i < campos.Count; i++)
            {
                List<string> valores = new List<string>();
                foreach (ParameterDiscreteValue v in campos[i].CurrentValues) valores.Add(Convert.ToString(v.Value));
                sb.Append(string.IsNullOrEmpty(campos[i].ParameterFieldName) ? "#" + i : campos[i].ParameterFieldName)
                  .Append(": ").Append(string.Join(", ", valores)).Append("\r\n");
            }
        }
    }

    // Base of the typed reports the program holds (one class per layout).
    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
        public virtual bool NewGenerator { get; set; }
        public virtual string FullResourceName { get; set; }

        internal override string Nombre { get { return ResourceName ?? base.Nombre; } }
    }

    public class PrintOptions
    {
        public string PrinterName { get; set; }
    }

    // The sections of a layout; there are no layouts here, so there are none.
    public class ReportDefinition
    {
        private readonly Sections sections = new Sections();
        public Sections Sections { get { return sections; } }
    }

    public class Sections : List<Section> { }

    public class Section
    {
        public string Name { get; set; }
    }

    public class DataDefinition
    {
        private readonly ParameterFields parameterFields = new ParameterFields();
        public ParameterFields ParameterFields { get { return parameterFields; } }
    }

    // The report's data comes as one table; its log-on info is kept as given.
    public class Database
    {
        private readonly Tables tables = new Tables { new Table() };
        public Tables Tables { get { return tables; } }
    }

    public class Tables : List<Table> { }

    public class Table
    {
        private TableLogOnInfo logOnInfo = new TableLogOnInfo();
        public string Name { get { return "Table"; } }
        public string Location { get { return "Table"; } }
        public TableLogOnInfo LogOnInfo { get { return logOnInfo; } }
        public void ApplyLogOnInfo(TableLogOnInfo info) { logOnInfo = info; }
    }

    // A subreport comes into being when the program first hands it data.
    public class Subreports
    {
        private readonly List<ReportDocument> lista = new List<ReportDocument>();
        public int Count { get { return lista.Count; } }
        public ReportDocument this[int index]
        {
            get
            {
                while (lista.Count <= index) lista.Add(new ReportDocument { nombreSubreporte = "Subreporte " + lista.Count });
                return lista[index];
            }
        }
    }
}

namespace CrystalDecisions.ReportSource
{
    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        CrystalDecisions.CrystalReports.Engine.ReportDocument CreateReport();
        string GetCustomizedCacheKey(RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromHours(6);
    }
}
