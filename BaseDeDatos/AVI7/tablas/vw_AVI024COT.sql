-- La vista que lista la rejilla por almacén (046 frmCatalogoGenerico2, Tabla = "vw_AVI024COT").
CREATE OR REPLACE VIEW vw_AVI024COT AS
SELECT Almacen, Cotizador, Descripcion, ImpresoraTickets1, TipoDeImpresoraTT, MembreteTT, LeyendaTT, ImpresoraTickets2, TipoDeImpresoraMT, ImprimirEtiquetasIMT, MembreteMT, LeyendaMT, ImpresoraDocumentos, TipoDeImpresoraD, MostrarCodigoDeProducto, FolioCotizacion, UsarConsecutivoGeneral, Usuario, FechaDeActualizacion
  FROM AVI024COT;
