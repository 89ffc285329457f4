-- La vista que lista la rejilla por almacén (046 frmCatalogoGenerico2, Tabla = "vw_AVI022CAJ").
CREATE OR REPLACE VIEW vw_AVI022CAJ AS
SELECT Almacen, Caja, Descripcion, ImpresoraTickets1, TipoDeImpresoraTT, MembreteTT, LeyendaTT, ImpresoraTickets2, TipoDeImpresoraMT, ImprimirEtiquetasIMT, MembreteMT, LeyendaMT, ImpresoraDocumentos, TipoDeImpresoraD, IdPoliticaE, MostrarCodigoDeProducto, UsarConsecutivoGeneral, LetraDeFacturas, ConsecutivoDeFacturas, LetraDeComplementosDePago, ConsecutivoDeComplementosDePago, LetraDeNotasDeCredito, ConsecutivoDeNotasDeCredito, LetraDeTraslados, ConsecutivoDeTraslados, LetraDeRetenciones, ConsecutivoDeRetenciones, Usuario, FechaDeActualizacion
  FROM AVI022CAJ;
