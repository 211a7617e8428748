// A plain stand-in for the Crystal Reports shared types (CrystalDecisions.Shared), not the product:
// export and log-on options and parameter values, kept as the program sets them.
using System.Collections.Generic;

namespace CrystalDecisions.Shared
{
    public enum ExportDestinationType { NoDestination, DiskFile }
    public enum ExportFormatType { NoFormat, Excel, PortableDocFormat }

    public class ExportOptions
    {
        public ExportDestinationType ExportDestinationType { get; set; }
        public ExportFormatType ExportFormatType { get; set; }
        public object DestinationOptions { get; set; }
        public object FormatOptions { get; set; }
    }

    public class DiskFileDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    public class ExcelFormatOptions { }
    public class PdfRtfWordFormatOptions { }

    public interface IParameterField
    {
        string ParameterFieldName { get; set; }
        ParameterValues CurrentValues { get; }
    }

    public class ParameterField : IParameterField
    {
        private readonly ParameterValues currentValues = new ParameterValues();
        public string ParameterFieldName { get; set; }
        public ParameterValues CurrentValues { get { return currentValues; } }
    }

    public class ParameterFields : List<ParameterField>
    {
        // With no layout to declare them, a parameter named by the program comes into being on first use.
        public ParameterField this[string name]
        {
            get
            {
                ParameterField campo = Find(p => p.ParameterFieldName == name);
                if (campo == null) Add(campo = new ParameterField { ParameterFieldName = name });
                return campo;
            }
        }
    }

    public class ParameterValues : List<ParameterDiscreteValue> { }

    public class ParameterDiscreteValue
    {
        public object Value { get; set; }
    }

    public class ConnectionInfo
    {
        public string ServerName { get; set; }
        public string DatabaseName { get; set; }
        public bool IntegratedSecurity { get; set; }
    }

    public class TableLogOnInfo
    {
        public ConnectionInfo ConnectionInfo { get; set; }
    }

    public class TableLogOnInfos : List<TableLogOnInfo> { }

    public class RequestContext { }
}
