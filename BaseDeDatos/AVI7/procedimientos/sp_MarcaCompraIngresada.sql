-- Marca la compra como ingresada a existencia (I) con quién y cuándo (042 clsMantCompras.
-- MarcarCompraIngresada; 057 frmFormaDePago).
DROP PROCEDURE IF EXISTS sp_MarcaCompraIngresada;
DELIMITER //
CREATE PROCEDURE sp_MarcaCompraIngresada(IN pIdCompra INT, IN pSituacion VARCHAR(1), IN pUsuarioIngreso VARCHAR(30),
    IN pFechaIngreso DATETIME)
BEGIN
    UPDATE AVI014COM SET Situacion = pSituacion, UsuarioIngreso = pUsuarioIngreso, FechaIngreso = pFechaIngreso
     WHERE IdCompraE = pIdCompra;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
