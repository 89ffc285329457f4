-- Monedas del SAT por descripción (TdeMSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_TiposDeMonedaPorDescripcionSAT;
DELIMITER //
CREATE PROCEDURE sp_TiposDeMonedaPorDescripcionSAT()
BEGIN
    SELECT Moneda, Descripcion, Decimales, PorcentajeVariacion, InicioVigencia, FinVigencia, Predeterminado + 0 AS Predeterminado, Visible + 0 AS Visible
      FROM SAT.SATMoneda ORDER BY Descripcion;
END //
DELIMITER ;
