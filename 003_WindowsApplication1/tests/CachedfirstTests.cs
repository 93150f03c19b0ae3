// 003_WindowsApplication1: Cachedfirst, as the report cache's ICachedReport, creates the report `first`.
using System.ComponentModel;
using CrystalDecisions.ReportSource;
using Xunit;

namespace WindowsApplication1.Tests
{
	public class CachedfirstTests
	{
		[Fact]
		public void CreateReportGivesFirstWithTheSiteAndItsSectionsByLayoutPosition()
		{
			var cached = new Cachedfirst();
			// Adding cached to a Container gives it a Site, so the Assert.Same below checks that
			// the site is passed on and is not just comparing two nulls.
			new Container().Add(cached);
			var report = Assert.IsType<first>(((ICachedReport)cached).CreateReport());
			Assert.Same(cached.Site, report.Site);
			// The setter has no effect, so the getter still gives first.rpt.
			report.ResourceName = "other.rpt";
			Assert.Equal("first.rpt", report.ResourceName);
			// Section6 is index 2 and Section7 is index 4 of the definition's sections, so the
			// digits in the names do not follow layout order.
			Assert.Same(report.ReportDefinition.Sections[2], report.Section6);
			Assert.Same(report.ReportDefinition.Sections[4], report.Section7);
		}
	}
}
