-- Si un código ya es de un producto comprado (1), el código alterno de uno (2) o está libre (0)
-- (042 clsMantCompras.VerificaExistenciaDelProducto; 004 ucProducto y 031 ucArmaKits).
DROP PROCEDURE IF EXISTS sp_VerificaExistenciaDelProducto;
DELIMITER //
CREATE PROCEDURE sp_VerificaExistenciaDelProducto(IN pProducto VARCHAR(30))
BEGIN
    SELECT CASE WHEN EXISTS (SELECT 1 FROM AVI014COMD WHERE Producto = pProducto) THEN 1
                WHEN EXISTS (SELECT 1 FROM AVI014COMD WHERE CodigoAlterno = pProducto) THEN 2
                ELSE 0 END AS RegistroExistente;
END //
DELIMITER ;
