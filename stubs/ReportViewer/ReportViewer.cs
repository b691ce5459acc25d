// Stands in for the ReportViewer control (Microsoft.Reporting.WinForms: ReportViewer, LocalReport, ReportDataSource, PageCountMode): shows the report's first data source in a read-only grid.
using System.Collections.ObjectModel;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public enum PageCountMode { Estimate, Actual }

    /// <summary>A named data source of a report; Value is a DataTable, BindingSource or list.</summary>
    public class ReportDataSource
    {
        public ReportDataSource() { }
        public ReportDataSource(string name, object value) { Name = name; Value = value; }
        public string Name { get; set; }
        public object Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource> { }

    public class LocalReport
    {
        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();
        /// <summary>Kept for the caller; the report layout itself is not rendered.</summary>
        public string ReportEmbeddedResource { get; set; }
        public string ReportPath { get; set; }
    }

    public class ReportViewer : UserControl
    {
        private readonly DataGridView grid = new DataGridView
        {
            Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, BackgroundColor = System.Drawing.Color.White,
            RowHeadersVisible = false
        };

        public ReportViewer() { Controls.Add(grid); }

        public LocalReport LocalReport { get; } = new LocalReport();
        public PageCountMode PageCountMode { get; set; }

        /// <summary>Shows the rows of the first data source.</summary>
        public void RefreshReport()
        {
            grid.DataSource = LocalReport.DataSources.Count > 0 ? LocalReport.DataSources[0].Value : null;
        }
    }
}
