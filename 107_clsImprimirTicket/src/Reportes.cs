// The report classes the Crystal Reports wrappers (Cached*.cs) create: compiled from report files
// that are not in the repository, they are plain report documents of the stand-in here, known by
// the name of their report file.
namespace clsImprimirTicket
{
    using CrystalDecisions.CrystalReports.Engine;

    public class rptTicketPOS48 : ReportClass { public override string ResourceName { get { return "rptTicketPOS48.rpt"; } set { } } }
    public class rptTicketPOS58 : ReportClass { public override string ResourceName { get { return "rptTicketPOS58.rpt"; } set { } } }
    public class rptTicketPOS80 : ReportClass { public override string ResourceName { get { return "rptTicketPOS80.rpt"; } set { } } }
    public class rptEncabezadoTkt58 : ReportClass { public override string ResourceName { get { return "rptEncabezadoTkt58.rpt"; } set { } } }
    public class rptEncabezadoTkt80 : ReportClass { public override string ResourceName { get { return "rptEncabezadoTkt80.rpt"; } set { } } }
    public class rptLeyendaTkt48 : ReportClass { public override string ResourceName { get { return "rptLeyendaTkt48.rpt"; } set { } } }
    public class rptLeyendaTkt58 : ReportClass { public override string ResourceName { get { return "rptLeyendaTkt58.rpt"; } set { } } }
    public class rptLeyendaTkt80 : ReportClass { public override string ResourceName { get { return "rptLeyendaTkt80.rpt"; } set { } } }
    public class rptLogotipoTkt48 : ReportClass { public override string ResourceName { get { return "rptLogotipoTkt48.rpt"; } set { } } }
    public class rptLogotipoTkt58 : ReportClass { public override string ResourceName { get { return "rptLogotipoTkt58.rpt"; } set { } } }
}
