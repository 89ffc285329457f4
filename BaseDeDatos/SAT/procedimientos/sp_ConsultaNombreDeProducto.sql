-- El nombre de una clave de producto o servicio del SAT (042 clsGARLERA7N.clsConsCatSAT.
-- DSConsultaNombreDeProducto, tabla ProductoSAT ← 004 ucProducto BuscarNombreDelProductoSAT).
DROP PROCEDURE IF EXISTS sp_ConsultaNombreDeProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaNombreDeProducto(IN pClaveProd VARCHAR(8))
BEGIN
    SELECT ClaveProdServ, Descripcion FROM SATClaveProdServ WHERE ClaveProdServ = TRIM(pClaveProd);
END //
DELIMITER ;
