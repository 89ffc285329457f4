-- Una caja de un almacén con su configuración de impresoras y báscula, con los nombres de columna
-- de AVI022CAJ (042 clsMantCajas.ConsultaCajasPorAlmacenYCaja; 009 lee las impresoras de la caja
-- con que se cobra, 070 y 065 las de tickets). MostrarImpresion no se guarda: sale en 0, como en
-- sp_CajasPorAlmacen.
DROP PROCEDURE IF EXISTS sp_CajasPorAlmacenYCaja;
DELIMITER //
CREATE PROCEDURE sp_CajasPorAlmacenYCaja(IN pAlmacen INT, IN pCaja INT)
BEGIN
    SELECT c.*, 0 AS MostrarImpresion
      FROM AVI022CAJ c
     WHERE c.Almacen = pAlmacen AND c.Caja = pCaja;
END //
DELIMITER ;
