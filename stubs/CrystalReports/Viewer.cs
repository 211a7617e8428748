// A plain stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms), not the
// product: a read-only multi-line text box showing the report it is given as plain text (report name,
// its parameters and the viewer's, one line per row).
using System.Drawing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : TextBox
    {
        private object reportSource;

        public CrystalReportViewer()
        {
            Multiline = true;
            ReadOnly = true;
            WordWrap = false;
            ScrollBars = ScrollBars.Both;
            Font = new Font(FontFamily.GenericMonospace, 9);
        }

        public int ActiveViewIndex { get; set; }
        public bool DisplayGroupTree { get; set; }
        public string SelectionFormula { get; set; }
        public string ViewTimeSelectionFormula { get; set; }
        public ParameterFields ParameterFieldInfo { get; set; }

        public object ReportSource
        {
            get { return reportSource; }
            set { reportSource = value; Muestro(); }
        }

        public override void Refresh()
        {
            Muestro();
            base.Refresh();
        }

        // Shown, not selected, when the viewer gets the focus.
        protected override void OnGotFocus(System.EventArgs e)
        {
            base.OnGotFocus(e);
            SelectionLength = 0;
        }

        private void Muestro()
        {
            ReportDocument rpt = reportSource as ReportDocument;
            Text = rpt == null ? "" : rpt.Texto(ParameterFieldInfo);
        }
    }
}
