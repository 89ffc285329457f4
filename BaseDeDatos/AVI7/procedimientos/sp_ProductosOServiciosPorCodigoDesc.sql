-- Los servicios cuyo código o descripción contienen el texto tecleado (042 clsMantProductosYServicios.
-- ConsultaProductosOServiciosPorCodigoDesc; 066 ucBuscarXPOS, que el pago de servicios 056 abre con un código
-- que no existe).
DROP PROCEDURE IF EXISTS sp_ProductosOServiciosPorCodigoDesc;
DELIMITER //
CREATE PROCEDURE sp_ProductosOServiciosPorCodigoDesc(IN pCadenaDeBusqueda VARCHAR(150))
BEGIN
    SELECT Codigo, Descripcion
      FROM ProductosYServicios
     WHERE Codigo LIKE CONCAT('%', COALESCE(pCadenaDeBusqueda, ''), '%')
        OR Descripcion LIKE CONCAT('%', COALESCE(pCadenaDeBusqueda, ''), '%')
     ORDER BY Descripcion;
END //
DELIMITER ;
