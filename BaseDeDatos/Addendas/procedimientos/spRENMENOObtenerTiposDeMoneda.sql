-- Monedas de la addenda Renmeno (042 clsAddendaRenmeno/clsConsAddendaRenmeno.DSInformacionAddendaRenmeno, "TDM").
DROP PROCEDURE IF EXISTS spRENMENOObtenerTiposDeMoneda;
DELIMITER //
CREATE PROCEDURE spRENMENOObtenerTiposDeMoneda()
BEGIN
    SELECT TipoMoneda, Descripcion, TipoDeCambio FROM RENMENOTiposDeMoneda ORDER BY Descripcion;
END //
DELIMITER ;
