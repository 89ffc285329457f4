/*
 * Wraps the rptEncabezadoTkt80 report as an ICachedReport component. Each CreateReport call
 * returns a fresh report instance carrying this component's Site, and no instance is kept or
 * reused. Because all three setters ignore their value, the cache settings are fixed at true for
 * IsCacheable, false for ShareDBLogonInfo and DEFAULT_TIMEOUT for CacheTimeOut.
 */
namespace clsImprimirTicket
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Runtime.CompilerServices;
	using CrystalDecisions.CrystalReports.Engine;
	using CrystalDecisions.ReportSource;
	using CrystalDecisions.Shared;
	
	
	[ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
	public class CachedrptEncabezadoTkt80 : Component, ICachedReport
	{
		
		private System.TimeSpan _cacheTimeOut = CachedReportConstants.DEFAULT_TIMEOUT;
		
		private bool _isCacheable = true;
		
		private bool _shareDBLogonInfo = false;
		
		public virtual bool IsCacheable
		{
			get
			{
				return _isCacheable;
			}
			set
			{
			}
		}
		
		[Browsable(false)]
		[DefaultValue(false)]
		public virtual bool ShareDBLogonInfo
		{
			get
			{
				return _shareDBLogonInfo;
			}
			set
			{
			}
		}
		
		public virtual System.TimeSpan CacheTimeOut
		{
			get
			{
				return _cacheTimeOut;
			}
			set
			{
			}
		}
		
		public virtual ReportDocument CreateReport()
		{
			rptEncabezadoTkt80 rptEncabezadoTkt80 = new rptEncabezadoTkt80();
			rptEncabezadoTkt80.Site = this.Site;
			return rptEncabezadoTkt80;
		}

        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            // Always null; the request is not consulted when building the key.
            string text = null;
            return text;
        }
	}
}
