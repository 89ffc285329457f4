-- Centros de distribución de la addenda Renmeno ("CDD").
DROP PROCEDURE IF EXISTS spRENMENOObtenerCentrosDeDistribucion;
DELIMITER //
CREATE PROCEDURE spRENMENOObtenerCentrosDeDistribucion()
BEGIN
    SELECT ID, CentroDeDistribucion, SociedadSAP AS `Sociedad SAP` FROM RENMENOCentrosDeDistribucion ORDER BY CentroDeDistribucion;
END //
DELIMITER ;
