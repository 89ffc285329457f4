-- Claves de unidad del SAT por nombre (UdeMSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_UnidadDeMedidaPorNombreSAT;
DELIMITER //
CREATE PROCEDURE sp_UnidadDeMedidaPorNombreSAT()
BEGIN
    SELECT ClaveUnidad, Nombre, Descripcion, Nota, InicioVigencia, FinVigencia, Simbolo, Predeterminado + 0 AS Predeterminado
      FROM SAT.SATClaveUnidad ORDER BY Nombre;
END //
DELIMITER ;
