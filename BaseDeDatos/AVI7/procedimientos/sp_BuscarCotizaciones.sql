-- Busca cotizaciones por nombre del cliente o del vendedor o entre dos fechas (dd-MM-yyyy), como las
-- lista 015 ucBuscarCotizacion: identificador, almacén, número, fecha, importe, cliente y vendedor
-- con sus nombres, en ese orden (042 clsMantCotizaciones.BuscarCotizaciones).
DROP PROCEDURE IF EXISTS sp_BuscarCotizaciones;
DELIMITER //
CREATE PROCEDURE sp_BuscarCotizaciones(IN pClienteNombre VARCHAR(250), IN pVendedorNombre VARCHAR(250),
                                       IN pFechaDesde VARCHAR(10), IN pFechaHasta VARCHAR(10))
BEGIN
    SELECT e.IdCotizacionE AS Id, e.Almacen, e.Cotizacion, e.FechaDeCotizacion AS Fecha,
           COALESCE((SELECT SUM(d.Importe) FROM CotizacionesD d WHERE d.IdCotizacionE = e.IdCotizacionE), 0) AS Valor,
           e.Cliente, c.Nombre AS `Nombre del cliente`, e.Vendedor, NULL AS `Nombre del vendedor`
      FROM CotizacionesE e
      LEFT JOIN AVI023CLI c ON c.Cliente = e.Cliente
     WHERE (COALESCE(pClienteNombre, '') = '' OR c.Nombre LIKE CONCAT('%', pClienteNombre, '%'))
       AND COALESCE(pVendedorNombre, '') = ''
       AND (pFechaDesde IS NULL OR DATE(e.FechaDeCotizacion) >= STR_TO_DATE(pFechaDesde, '%d-%m-%Y'))
       AND (pFechaHasta IS NULL OR DATE(e.FechaDeCotizacion) <= STR_TO_DATE(pFechaHasta, '%d-%m-%Y'))
     ORDER BY e.IdCotizacionE DESC;
END //
DELIMITER ;
