using System;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using BravaRen.Classes;
using DalroTia;
using Xunit;
using ReportViewer = Telerik.ReportViewer.WinForms.ReportViewer;

namespace CsTests
{
    /// <summary>
    /// 015 BravaRenClasses: the report loaders fill their layouts from LoadingsMain and show them.
    /// </summary>
    public class ReportsTests
    {
        /// <summary>
        /// Each loader, given a LoadingsMain whose report strings are filled for two zones (a text
        /// holds its own field name, a zone slot "strX[1]" or "strX[2]"), sets every text box of its
        /// report that reads a filled string to that string, and the viewer lists them all.
        /// </summary>
        [Theory]
        [InlineData("TrayReport", 195, "lblZone2", "lblZone3", "lblCase")]
        [InlineData("TrayReportHPT", 87, "lblZone2", "lblZone3", "lblCase")]
        [InlineData("PackReport", 108, "fldZoneName2", "fldZoneName3", "fldCaseName")]
        [InlineData("TrayResults", 124, "fldZoneName2", "fldZoneName3", "fldCaseName")]
        [InlineData("MeshReport", 106, "textBox206412", "textBox206413", "textBox20625")]
        public void LoaderFillsReportAndViewerShowsIt(string strReport, int intFilled, string strZone2, string strZone3, string strCase)
        {
            LoadingsMain lm = new LoadingsMain();
            FieldInfo[] fields = typeof(LoadingsMain).GetFields(BindingFlags.Instance | BindingFlags.Public);
            foreach (FieldInfo fld in fields.Where(f => f.FieldType == typeof(string)))
                fld.SetValue(lm, fld.Name);
            foreach (FieldInfo fld in fields.Where(f => f.FieldType == typeof(string[])))
                for (int n = 1; n <= 2; n++)
                    ((string[])fld.GetValue(lm))[n] = fld.Name + "[" + n + "]";

            ReportViewer rw = new ReportViewer();
            switch (strReport)
            {
                case "TrayReport": new ClsTrayReport().LoadTrayReport(rw, lm); break;
                case "TrayReportHPT": new ClsTrayReport().LoadTrayReportHPT(rw, lm); break;
                case "PackReport": new ClsPackReport().LoadPackReport(rw, lm); break;
                case "TrayResults": new ClsPackReport().LoadTrayResults(rw, lm); break;
                default: new ClsMeshReport().LoadMeshReport(rw, lm); break;
            }

            var boxes = rw.ReportSource.ReportDocument.Items.OfType<Telerik.Reporting.TextBox>().ToList();
            Assert.Equal(strReport, rw.ReportSource.ReportDocument.GetType().Name);
            var filled = boxes.Where(t => t.Value != null).ToList();
            Assert.Equal(intFilled, filled.Count);
            foreach (var txt in filled)
            {
                Match m = Regex.Match(txt.Value, @"^(\w+?)(\[[12]\])?$");
                Assert.True(m.Success && fields.Any(f => f.Name == m.Groups[1].Value), txt.Name + " = " + txt.Value);
            }
            Assert.Equal("strZoneName[2]", boxes.Single(t => t.Name == strZone2).Value);
            Assert.Null(boxes.Single(t => t.Name == strZone3).Value);
            Assert.Equal("strCaseName", boxes.Single(t => t.Name == strCase).Value);

            var rows = rw.Items.Cast<ListViewItem>().Select(r => r.SubItems[0].Text + "=" + r.SubItems[1].Text);
            Assert.Equal(boxes.Select(t => t.Name + "=" + t.Value), rows);
        }
    }
}
