-- Las cajas de un almacén con su configuración, en el orden de las columnas de 060
-- ucListaDeCajas (042 clsMantCajas.ConsultaCajasPorAlmacen); Folio venta es la última operación
-- de la caja. Lo que AVI022CAJ no guarda sale vacío; los dispositivos son los de la caja; Cajero, al final, lo lee 102
-- ucPuntoDeVentaConfiguracion.
DROP PROCEDURE IF EXISTS sp_CajasPorAlmacen;
DELIMITER //
CREATE PROCEDURE sp_CajasPorAlmacen(IN pAlmacen INT)
BEGIN
    SELECT c.Almacen, c.Caja, c.Descripcion, c.MostrarCodigoDeProducto,
           (SELECT COALESCE(MAX(v.Operacion), 0) FROM VentasE v WHERE v.Almacen = c.Almacen AND v.Caja = c.Caja) AS FolioVenta,
           0 AS FolioPago, c.UsarConsecutivoGeneral, c.LetraDeFacturas, c.ConsecutivoDeFacturas,
           c.LetraDeComplementosDePago, c.ConsecutivoDeComplementosDePago, c.LetraDeNotasDeCredito, c.ConsecutivoDeNotasDeCredito,
           c.LetraDeTraslados, c.ConsecutivoDeTraslados, c.LetraDeRetenciones, c.ConsecutivoDeRetenciones,
           0 AS MostrarImpresion, c.ImpresoraTickets1, c.TipoDeImpresoraTT, c.DescripcionITT AS DescripcionTT, c.MembreteTT, c.LeyendaTT,
           c.EspecificarAnchoITT AS EAITT, c.ITT48, c.ITT58, c.ITT80, c.ITTMAC,
           c.ImpresoraTickets2, c.TipoDeImpresoraMT, c.DescripcionIMT AS DescripcionMT, c.MembreteMT, c.LeyendaMT, c.ImprimirEtiquetasIMT,
           c.EspecificarAnchoIMT AS EAIMT, c.IMT48, c.IMT58, c.IMT80, c.IMTMAC,
           c.ImpresoraDocumentos, c.TipoDeImpresoraD, c.DescripcionD, c.IDMAC,
           c.UsarBascula, c.Puerto, c.VendorId, c.ProductId, c.BaudRate, c.Datos, c.StopBits,
           c.Paridad, c.HandShake, c.Usuario, c.FechaDeActualizacion, NULL AS Cajero
      FROM AVI022CAJ c
     WHERE c.Almacen = pAlmacen
     ORDER BY c.Caja;
END //
DELIMITER ;
