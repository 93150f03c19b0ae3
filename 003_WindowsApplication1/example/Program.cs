// Does what a report cache does with Cachedfirst: asks it, as an ICachedReport, for the report.
using System;
using CrystalDecisions.ReportSource;
using WindowsApplication1;

static class Program
{
	static void Main()
	{
		// Cachedfirst is used only through the ICachedReport interface, the way a report cache
		// would call it.
		ICachedReport cached = new Cachedfirst();
		// CreateReport is declared to return a ReportDocument, so this cast is needed to reach
		// ResourceName and the Section properties; it throws InvalidCastException if another type
		// comes back.
		var report = (first)cached.CreateReport();
		Console.WriteLine("report: " + report.GetType().FullName + ", resource " + report.ResourceName);
		// GetCustomizedCacheKey gets a null request here, and a null key prints as none.
		Console.WriteLine("cacheable: " + cached.IsCacheable + ", shares logon: " + cached.ShareDBLogonInfo
			+ ", time-out: " + cached.CacheTimeOut + ", custom key: " + (cached.GetCustomizedCacheKey(null) ?? "none"));
		Console.WriteLine("Section1: " + report.Section1.Name + ", Section2: " + report.Section2.Name
			+ ", Section6: " + report.Section6.Name + ", Section3: " + report.Section3.Name + ", Section7: " + report.Section7.Name
			+ ", Section4: " + report.Section4.Name + ", Section5: " + report.Section5.Name);
	}
}
