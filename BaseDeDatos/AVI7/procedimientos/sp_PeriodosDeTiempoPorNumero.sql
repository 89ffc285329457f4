-- Periodos de tiempo (PDT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_PeriodosDeTiempoPorNumero;
DELIMITER //
CREATE PROCEDURE sp_PeriodosDeTiempoPorNumero()
BEGIN
    SELECT Periodo, Descripcion, EquivalenciaEnDias, Usuario, FechaDeActualizacion FROM PeriodosDeTiempo ORDER BY Periodo;
END //
DELIMITER ;
