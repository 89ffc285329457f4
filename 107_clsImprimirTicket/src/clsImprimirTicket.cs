// The ticket printouts, written from their callers (060 ucCorteDeCaja, 056's till, 009, 016):
// ImprimirTicket(server, database, sale, show, thermal printer and its width 48/58/80 mm, matrix
// printer and its width, copies, report prefix) and ImprimirTicketPOS for a POS payment. The ticket
// data comes from 042 clsRSTicketDS; the report is the file rptTicket<width>.rpt of the program's
// folder (as 089 prints a sale's ticket), or the report class rptTicketPOS<width> for a POS payment,
// with the letterhead, legend and logo subreports of that width. Shown, it opens in a viewer
// dialog; otherwise it goes to each printer named, in that printer's width.
namespace clsImprimirTicket
{
    using System;
    using System.Data;
    using System.IO;
    using System.Windows.Forms;
    using CrystalDecisions.CrystalReports.Engine;

    public class clsImprimirTicket
    {
        public void ImprimirTicket(string SVR, string BDD, int IdVentaE, bool MostrarImpresion,
                                   object Impresora1, bool ITT48, bool ITT58, bool ITT80,
                                   object Impresora2, bool IMT48, bool IMT58, bool IMT80, int Copias, string Prefijo)
        {
            DataSet datos = new clsAVI7N.clsRSTicketDS().RSTicketDS(BDD, SVR, IdVentaE);
            Impresion.Imprimir(datos, MostrarImpresion, Impresora1, Impresion.Ancho(ITT48, ITT58, ITT80),
                               Impresora2, Impresion.Ancho(IMT48, IMT58, IMT80), Copias,
                               ancho => Impresion.DesdeArchivo(Prefijo, "rptTicket" + ancho + ".rpt"));
        }
    }

    public class clsImprimirTicketPOS
    {
        public void ImprimirTicketPOS(string SVR, string BDD, int IdPOSE, bool MostrarImpresion,
                                      object Impresora1, bool ITT48, bool ITT58, bool ITT80,
                                      object Impresora2, bool IMT48, bool IMT58, bool IMT80, int Copias, string Prefijo)
        {
            DataSet datos = new clsAVI7N.clsRSTicketDS().RSTicketPOSDS(BDD, SVR, IdPOSE);
            Impresion.Imprimir(datos, MostrarImpresion, Impresora1, Impresion.Ancho(ITT48, ITT58, ITT80),
                               Impresora2, Impresion.Ancho(IMT48, IMT58, IMT80), Copias,
                               ancho => ancho == 48 ? new rptTicketPOS48() : ancho == 58 ? (ReportDocument)new rptTicketPOS58() : new rptTicketPOS80());
        }
    }

    /// <summary>What both printouts share: the report of a width, its data, and where it goes.</summary>
    static class Impresion
    {
        internal static int Ancho(bool de48, bool de58, bool de80)
        {
            return de48 ? 48 : de58 ? 58 : 80;
        }

        /// <summary>The report file of the program's folder; a missing file is told as the report screens tell it.</summary>
        internal static ReportDocument DesdeArchivo(string prefijo, string archivo)
        {
            string ruta = Path.Combine(Application.StartupPath, (prefijo ?? "").Trim() + archivo);
            if (!File.Exists(ruta))
            {
                MessageBox.Show("No se encuentra el archivo " + ruta + " necesario para generar el reporte.",
                                "ARCHIVO NO ENCONTRADO", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return null;
            }
            ReportDocument reporte = new ReportDocument();
            reporte.Load(ruta);
            return reporte;
        }

        static ReportDocument Armar(DataSet datos, int ancho, Func<int, ReportDocument> reporteDe)
        {
            ReportDocument reporte = reporteDe(ancho);
            if (reporte == null) return null;
            reporte.SetDataSource(datos.Tables["Detalle"]);
            reporte.Subreports["rptEncabezadoTkt" + ancho + ".rpt"].SetDataSource(datos.Tables["Membrete"]);
            reporte.Subreports["rptLeyendaTkt" + ancho + ".rpt"].SetDataSource(datos.Tables["Leyenda"]);
            reporte.Subreports["rptLogotipoTkt" + ancho + ".rpt"].SetDataSource(datos.Tables["Logotipo"]);
            if (datos.Tables.Contains("Impuestos")) reporte.Subreports["siImpuestos"].SetDataSource(datos.Tables["Impuestos"]);
            if (datos.Tables.Contains("Calendario")) reporte.Subreports["siCalendario"].SetDataSource(datos.Tables["Calendario"]);
            return reporte;
        }

        internal static void Imprimir(DataSet datos, bool mostrar, object impresora1, int ancho1, object impresora2, int ancho2,
                                      int copias, Func<int, ReportDocument> reporteDe)
        {
            if (mostrar)
            {
                ReportDocument reporte = Armar(datos, ancho1, reporteDe);
                if (reporte == null) return;
                using (Form visor = new Form { Name = "frmTicket", Text = "Ticket", Width = 420, Height = 640, StartPosition = FormStartPosition.CenterScreen })
                {
                    CrystalDecisions.Windows.Forms.CrystalReportViewer crv = new CrystalDecisions.Windows.Forms.CrystalReportViewer { Dock = DockStyle.Fill, Name = "CrystalReportViewer1" };
                    visor.Controls.Add(crv);
                    crv.ReportSource = reporte;
                    visor.ShowDialog();
                }
                return;
            }
            foreach (var destino in new[] { Tuple.Create(impresora1, ancho1), Tuple.Create(impresora2, ancho2) })
            {
                string nombre = Convert.ToString(destino.Item1);
                if (string.IsNullOrWhiteSpace(nombre)) continue;
                ReportDocument reporte = Armar(datos, destino.Item2, reporteDe);
                if (reporte == null) return;
                reporte.PrintOptions.PrinterName = nombre;
                reporte.PrintToPrinter(copias, false, 0, 0);
            }
        }
    }
}
