// Stand-in for Telerik.Reporting, an outside report engine that is not rebuilt here. A report is a
// tree of named items; only the members the program calls are here: Items.Find, TextBox.Value,
// InstanceReportSource.ReportDocument, and the Drawing.Unit type that a caller names.
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace Telerik.Reporting
{
    /// <summary> An item of a report: a name and the items it holds. </summary>
    public class ReportItemBase
    {
        public string Name { get; set; }
        public ItemCollection Items { get; } = new ItemCollection();
    }

    /// <summary> The items of a report or of an item. </summary>
    public class ItemCollection : Collection<ReportItemBase>
    {
        /// <summary> The items named name (with recursive, also those inside these items). </summary>
        public ReportItemBase[] Find(string name, bool recursive)
        {
            var found = new List<ReportItemBase>();
            foreach (ReportItemBase item in this)
            {
                if (item.Name == name) found.Add(item);
                if (recursive) found.AddRange(item.Items.Find(name, true));
            }
            return found.ToArray();
        }
    }

    /// <summary> A text field of a report. </summary>
    public class TextBox : ReportItemBase
    {
        public string Value { get; set; }
    }

    /// <summary> A report layout; its text boxes are in Items. </summary>
    public class Report : ReportItemBase
    {
    }

    /// <summary> Hands a report instance, as it is filled, to a viewer. </summary>
    public class InstanceReportSource
    {
        public Report ReportDocument { get; set; }
    }
}

namespace Telerik.Reporting.Drawing
{
    /// <summary> A length on a report page (named by a caller's alias only). </summary>
    public struct Unit
    {
    }
}
