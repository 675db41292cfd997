// Stand-in for Telerik.ReportViewer.WinForms.ReportViewer, the outside report engine's WinForms
// viewer, which is not rebuilt here. It shows a report plainly: one row per text box, its name and
// its value, in the report's order. Only the members the program calls are here.
using System.Windows.Forms;
using Telerik.Reporting;

namespace Telerik.ReportViewer.WinForms
{
    public class ReportViewer : ListView
    {
        public ReportViewer()
        {
            View = View.Details;
            FullRowSelect = true;
            Columns.Add("Field", 180);
            Columns.Add("Value", 560);
        }

        /// <summary> The report to show at the next RefreshReport. </summary>
        public InstanceReportSource ReportSource { get; set; }

        /// <summary> Whether an export button is offered (this viewer has none). </summary>
        public bool ShowExportButton { get; set; } = true;

        /// <summary> Keyboard shortcuts of the viewer (this viewer has none). </summary>
        public object AccessibilityKeyMap { get; set; }

        /// <summary> Lists the text boxes of ReportSource's report with their values. </summary>
        public void RefreshReport()
        {
            BeginUpdate();
            Items.Clear();
            if (ReportSource?.ReportDocument != null) AddTextBoxes(ReportSource.ReportDocument);
            EndUpdate();
        }

        private void AddTextBoxes(ReportItemBase item)
        {
            foreach (ReportItemBase child in item.Items)
            {
                if (child is Telerik.Reporting.TextBox txt) Items.Add(new ListViewItem(new[] { txt.Name, txt.Value ?? "" }));
                AddTextBoxes(child);
            }
        }
    }
}
