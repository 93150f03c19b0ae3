// Report engine stand-in, not the real reporting runtime (an engine and renderer that can't be had here):
// only the types and members that 003_WindowsApplication1 uses. It loads no layout file and renders
// nothing; every report has the layout of a report with one group, its seven sections in layout order.
using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace CrystalDecisions.Shared
{
	public class ExportOptions
	{
	}

	public class RequestContext
	{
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
		string GetCustomizedCacheKey(CrystalDecisions.Shared.RequestContext request);
	}

	public static class CachedReportConstants
	{
		public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromMinutes(10);
	}
}

namespace CrystalDecisions.CrystalReports.Engine
{
	public class Section
	{
		public Section(string name)
		{
			Name = name;
		}

		public string Name { get; private set; }
	}

	public class ReportDefinition
	{
		public ReportDefinition()
		{
			Sections = new List<Section>();
			foreach (string name in new[] { "ReportHeader", "PageHeader", "GroupHeader", "Details", "GroupFooter", "ReportFooter", "PageFooter" })
				Sections.Add(new Section(name));
		}

		public List<Section> Sections { get; private set; }
	}

	public class ReportDocument : Component
	{
		private ReportDefinition definition;

		public ReportDefinition ReportDefinition
		{
			get { return definition ?? (definition = new ReportDefinition()); }
		}
	}

	public class ReportClass : ReportDocument
	{
		public virtual string ResourceName { get; set; }
	}
}
