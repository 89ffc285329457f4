-- Si un código de producto ya está registrado (en el catálogo o en una partida de compra):
-- RegistroExistente 1, si no 0 (042 clsMantCompras.VerificaExistenciaDelProducto; 004 ucProducto).
DROP PROCEDURE IF EXISTS sp_VerificaExistenciaDelProducto;
DELIMITER //
CREATE PROCEDURE sp_VerificaExistenciaDelProducto(IN pProducto VARCHAR(30))
BEGIN
    SELECT IF(EXISTS (SELECT * FROM AVI015PRO WHERE Producto = pProducto)
              OR EXISTS (SELECT * FROM AVI014COMD WHERE Producto = pProducto), 1, 0) AS RegistroExistente;
END //
DELIMITER ;
