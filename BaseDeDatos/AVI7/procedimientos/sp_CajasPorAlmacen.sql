-- Las cajas de un almacén con su configuración, en el orden de las columnas de 060
-- ucListaDeCajas (042 clsMantCajas.ConsultaCajasPorAlmacen); Folio venta es la última operación
-- de la caja. Lo que AVI022CAJ no guarda sale vacío.
DROP PROCEDURE IF EXISTS sp_CajasPorAlmacen;
DELIMITER //
CREATE PROCEDURE sp_CajasPorAlmacen(IN pAlmacen INT)
BEGIN
    SELECT c.Almacen, c.Caja, c.Descripcion, c.MostrarCodigoDeProducto,
           (SELECT COALESCE(MAX(v.Operacion), 0) FROM VentasE v WHERE v.Almacen = c.Almacen AND v.Caja = c.Caja) AS FolioVenta,
           0 AS FolioPago, c.UsarConsecutivoGeneral, c.LetraDeFacturas, c.ConsecutivoDeFacturas,
           c.LetraDeComplementosDePago, c.ConsecutivoDeComplementosDePago, c.LetraDeNotasDeCredito, c.ConsecutivoDeNotasDeCredito,
           c.LetraDeTraslados, c.ConsecutivoDeTraslados, c.LetraDeRetenciones, c.ConsecutivoDeRetenciones,
           0 AS MostrarImpresion, c.ImpresoraTickets1, c.TipoDeImpresoraTT, NULL AS DescripcionTT, c.MembreteTT, c.LeyendaTT,
           0 AS EAITT, 0 AS ITT48, 0 AS ITT58, 0 AS ITT80, NULL AS ITTMAC,
           c.ImpresoraTickets2, c.TipoDeImpresoraMT, NULL AS DescripcionMT, c.MembreteMT, c.LeyendaMT, c.ImprimirEtiquetasIMT,
           0 AS EAIMT, 0 AS IMT48, 0 AS IMT58, 0 AS IMT80, NULL AS IMTMAC,
           c.ImpresoraDocumentos, c.TipoDeImpresoraD, NULL AS DescripcionD, NULL AS IDMAC,
           0 AS UsarBascula, NULL AS Puerto, 0 AS VendorId, 0 AS ProductId, 0 AS BaudRate, NULL AS Datos, 0 AS StopBits,
           NULL AS Paridad, NULL AS HandShake, c.Usuario, c.FechaDeActualizacion
      FROM AVI022CAJ c
     WHERE c.Almacen = pAlmacen
     ORDER BY c.Caja;
END //
DELIMITER ;
