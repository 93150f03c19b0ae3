/*
* CrystalDecisions.ReportSource.CachedReportObject
*/

using System;
using System.ComponentModel;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;
using CrystalDecisions.CrystalReports.Engine;
using System.Drawing;

namespace WindowsApplication1
{
	
	/*
	* CrystalDecisions.ReportSource.CachedReportObject Base Class
	* <br />
	* <br />
	* This is the Cachedfirst class derived from CachedReportObject.<br />
	*/
	[ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class Cachedfirst : System.ComponentModel.Component, CrystalDecisions.ReportSource.ICachedReport
	{
		/// <summary>
		/// Supplies the Crystal Reports caching layer with report instances of type first through
		/// the ICachedReport interface. Its cache settings are fixed: caching is always on,
		/// database logon info is not shared, and the timeout is the library default. All three
		/// setters ignore the assigned value. CreateReport builds a new first each time it is
		/// called and passes this component's Site to it.
		/// </summary>
		public Cachedfirst() : base()
		{
		}
		
		public virtual bool IsCacheable
		{
			get
			{
				return true;
			}
			// Assigning has no effect, so the getter keeps returning true.
			set
			{
				// do nothing
			}
		}
		
		public virtual bool ShareDBLogonInfo
		{
			get
			{
				return false;
			}
			set
			{
				// do nothing
			}
		}
		
		public virtual System.TimeSpan CacheTimeOut
		{
			get
			{
				return CachedReportConstants.DEFAULT_TIMEOUT;
			}
			set
			{
				// do nothing
			}
		}
		
		public virtual CrystalDecisions.CrystalReports.Engine.ReportDocument CreateReport()
		{
			first rpt = new first();
			// Passes this component's Site to the new report so both share the same site.
			rpt.Site = this.Site;
			return rpt;
		}

		public virtual string GetCustomizedCacheKey(CrystalDecisions.Shared.RequestContext request)
		{
			// Returns null, so no customized cache key is supplied for any request.
			return null;
		}
	}
}
