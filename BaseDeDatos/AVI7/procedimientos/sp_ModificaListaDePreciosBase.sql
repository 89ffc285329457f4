-- Modifica el porcentaje y las opciones de una lista de precios; Resultado = 'OK' si existía, 'NOK'
-- si no (042 clsMantPorcentajesBase.ModificaListaDePreciosBase).
DROP PROCEDURE IF EXISTS sp_ModificaListaDePreciosBase;
DELIMITER //
CREATE PROCEDURE sp_ModificaListaDePreciosBase(IN pLista INT, IN pPorcentaje DECIMAL(18,6), IN pMostrarODP BIT,
                                               IN pCantidadDeProducto DECIMAL(18,3), IN pRequiereAutorizacion BIT,
                                               IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI014PLP WHERE Lista = pLista) THEN
        UPDATE AVI014PLP
           SET Porcentaje = pPorcentaje, `Mostrar como opcion de precio` = pMostrarODP,
               `Cantidad de producto` = pCantidadDeProducto, `Requiere autorizacion` = pRequiereAutorizacion,
               Usuario = pUsuario, `Fecha de actualizacion` = NOW()
         WHERE Lista = pLista;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
