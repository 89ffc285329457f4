#pragma warning disable 1591

namespace clsImprimirTicket {
    
    
    /// <summary>
    /// Descripción resumida de CachedrptTicketPOS48.
    /// ADVERTENCIA: el nombre de clase de este informe está vinculado al código de otros archivos.
    /// Actualice estos archivos si cambia el nombre de esta clase.
    /// </summary>
    [global::System.Drawing.ToolboxBitmapAttribute(typeof(global::CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedrptTicketPOS48 : global::System.ComponentModel.Component, global::CrystalDecisions.ReportSource.ICachedReport {
        
        /// <summary>
        /// Parameterless constructor lets a designer or report viewer create this wrapper directly.
        /// </summary>
        public CachedrptTicketPOS48() {
        }
        
        /// <summary>
        /// Always reports true and ignores assignments, so callers cannot turn caching off.
        /// </summary>
        public virtual bool IsCacheable {
            get {
                return true;
            }
            set {
            }
        }
        
        /// <summary>
        /// Always false and setter ignored; each report keeps its own database logon instead of
        /// sharing one.
        /// </summary>
        public virtual bool ShareDBLogonInfo {
            get {
                return false;
            }
            set {
            }
        }
        
        public virtual global::System.TimeSpan CacheTimeOut {
            get {
                // Uses the library's default cache lifetime; assigning a timeout has no effect.
                return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT;
            }
            set {
            }
        }
        
        public virtual global::CrystalDecisions.CrystalReports.Engine.ReportDocument CreateReport() {
            // Returns a fresh report on each call; renaming rptTicketPOS48 requires updating this
            // line.
            rptTicketPOS48 rpt = new rptTicketPOS48();
            // Passes this component's site on so the report shares its design-time container.
            rpt.Site = this.Site;
            return rpt;
        }
        
        public virtual string GetCustomizedCacheKey(global::CrystalDecisions.Shared.RequestContext request) {
            // A null key leaves the cache key to the report source's default handling.
            string key = null;
            return key;
        }
    }
}
