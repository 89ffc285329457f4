-- Monedas del SAT por descripción, con su último tipo de cambio (TdeMSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
-- Predeterminado y Visible llegan como booleanos (los bit de SQL Server), que los llamadores filtran
-- tanto con "Predeterminado = 1" como con "Predeterminado = 'False'".
DROP PROCEDURE IF EXISTS sp_TiposDeMonedaPorDescripcionSAT;
DELIMITER //
CREATE PROCEDURE sp_TiposDeMonedaPorDescripcionSAT()
BEGIN
    DROP TEMPORARY TABLE IF EXISTS tmpMonedas;
    CREATE TEMPORARY TABLE tmpMonedas (Predeterminado BOOLEAN, Visible BOOLEAN)
    SELECT m.Moneda, m.Descripcion, m.Decimales, m.PorcentajeVariacion, m.InicioVigencia, m.FinVigencia, m.Predeterminado + 0 AS Predeterminado, m.Visible + 0 AS Visible,
           IFNULL(h.ValorDeCompra, 1) AS ValorDeCompra, IFNULL(h.ValorDeVenta, 1) AS ValorDeVenta, IFNULL(h.ValorPromedio, 1) AS ValorPromedio
      FROM SAT.SATMoneda m
      LEFT JOIN HistoricoMonedas h ON h.Moneda = m.Moneda
       AND h.Fecha = (SELECT MAX(u.Fecha) FROM HistoricoMonedas u WHERE u.Moneda = m.Moneda)
     ORDER BY m.Descripcion;
    SELECT Moneda, Descripcion, Decimales, PorcentajeVariacion, InicioVigencia, FinVigencia, Predeterminado, Visible,
           ValorDeCompra, ValorDeVenta, ValorPromedio
      FROM tmpMonedas ORDER BY Descripcion;
    DROP TEMPORARY TABLE tmpMonedas;
END //
DELIMITER ;
