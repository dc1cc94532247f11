// Plain stand-in for the Crystal Reports runtime (report engine, cached-report interface, export
// options and viewer). There is no report renderer: a report keeps the DataSet it is given, and the
// viewer shows that DataSet's tables in grids, one tab a table.
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;

namespace CrystalDecisions.CrystalReports.Engine
{
	public class ReportDocument : Component
	{
		internal DataSet DataSource;

		public void SetDataSource(DataSet dataSet) { DataSource = dataSet; }
	}

	public class ReportClass : ReportDocument
	{
		private readonly ReportDefinition definition = new ReportDefinition();

		public virtual string ResourceName { get; set; }
		public ReportDefinition ReportDefinition { get { return definition; } }
	}

	public class ReportDefinition
	{
		private readonly Sections sections = new Sections();
		public Sections Sections { get { return sections; } }
	}

	public class Sections
	{
		/// <summary>
		/// Any index gives a new, empty Section in this stub, unlike Crystal Reports, where the
		/// indexer returns the report's own section at that index.
		/// </summary>
		public Section this[int index] { get { return new Section(); } }
	}

	public class Section
	{
	}
}

namespace CrystalDecisions.ReportSource
{
	public class RequestContext
	{
	}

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

namespace CrystalDecisions.Shared
{
	public class ExportOptions
	{
	}
}

namespace CrystalDecisions.Windows.Forms
{
	public class CrystalReportViewer : UserControl
	{
		private readonly TabControl tabs = new TabControl();
		private object reportSource;

		public CrystalReportViewer()
		{
			tabs.Dock = DockStyle.Fill;
			Controls.Add(tabs);
		}

		public int ActiveViewIndex { get; set; }
		public bool ShowCloseButton { get; set; }

		public object ReportSource
		{
			get { return reportSource; }
			set
			{
				reportSource = value;
				tabs.TabPages.Clear();
				CrystalDecisions.CrystalReports.Engine.ReportDocument report = value as CrystalDecisions.CrystalReports.Engine.ReportDocument;
				// A ReportSource that is not a ReportDocument, such as a report file path, leaves
				// the viewer empty here, unlike Crystal Reports, which loads and shows that
				// report.
				if (report == null || report.DataSource == null) return;
				foreach (DataTable table in report.DataSource.Tables)
				{
					TabPage page = new TabPage(table.TableName);
					DataGridView grid = new DataGridView();
					grid.Dock = DockStyle.Fill;
					grid.ReadOnly = true;
					grid.AllowUserToAddRows = false;
					grid.DataSource = table;
					page.Controls.Add(grid);
					tabs.TabPages.Add(page);
				}
			}
		}
	}
}
