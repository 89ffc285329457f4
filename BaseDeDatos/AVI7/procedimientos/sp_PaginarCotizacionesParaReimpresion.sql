-- Una página de las cotizaciones de un almacén para reimprimirlas, de la más reciente a la más
-- antigua, con el número de páginas en pPageCount (042
-- clsMantOpCaja.PaginarCotizacionesParaReimpresion; 037 ucReimprimirCotizacion). Las
-- fechas llegan como dd-MM-yyyy o vacías (sin filtro); Cliente 0 y Moneda vacía no filtran.
DROP PROCEDURE IF EXISTS sp_PaginarCotizacionesParaReimpresion;
DELIMITER //
CREATE PROCEDURE sp_PaginarCotizacionesParaReimpresion(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pAlmacen INT,
                                                      IN pFechaDesde VARCHAR(10), IN pFechaHasta VARCHAR(10),
                                                      IN pCliente INT, IN pMoneda VARCHAR(3))
BEGIN
    DECLARE vDesde DATE DEFAULT STR_TO_DATE(NULLIF(pFechaDesde, ''), '%d-%m-%Y');
    DECLARE vHasta DATE DEFAULT STR_TO_DATE(NULLIF(pFechaHasta, ''), '%d-%m-%Y');
    DECLARE vSalto INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(CEIL(COUNT(*) / pPageSize), 1) INTO pPageCount
      FROM CotizacionesE c
     WHERE c.Almacen = pAlmacen AND (vDesde IS NULL OR DATE(c.FechaDeCotizacion) >= vDesde) AND (vHasta IS NULL OR DATE(c.FechaDeCotizacion) <= vHasta)
       AND (pCliente = 0 OR c.Cliente = pCliente) AND (COALESCE(pMoneda, '') = '' OR c.Moneda = pMoneda);
    SELECT c.IdCotizacionE, c.Almacen, c.Cotizador, c.Cotizacion, DATE(c.FechaDeCotizacion) AS Fecha, TIME(c.FechaDeCotizacion) AS Hora,
           c.Moneda, c.Cliente, cl.Nombre AS ClienteNombre,
           COALESCE((SELECT SUM(d.Importe) FROM CotizacionesD d WHERE d.IdCotizacionE = c.IdCotizacionE), 0) AS Importe
      FROM CotizacionesE c
      LEFT JOIN AVI023CLI cl ON cl.Cliente = c.Cliente
     WHERE c.Almacen = pAlmacen AND (vDesde IS NULL OR DATE(c.FechaDeCotizacion) >= vDesde) AND (vHasta IS NULL OR DATE(c.FechaDeCotizacion) <= vHasta)
       AND (pCliente = 0 OR c.Cliente = pCliente) AND (COALESCE(pMoneda, '') = '' OR c.Moneda = pMoneda)
     ORDER BY c.IdCotizacionE DESC
     LIMIT vSalto, pPageSize;
END //
DELIMITER ;
