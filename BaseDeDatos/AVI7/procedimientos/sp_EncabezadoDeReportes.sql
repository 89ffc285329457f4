-- Encabezado de los reportes: los datos de la sucursal (042 clsConsEncabezados.RSEncabezadoDeReportes y los
-- demás reportes, que lo pasan al subreporte rptEncabezadoGV/GH).
DROP PROCEDURE IF EXISTS sp_EncabezadoDeReportes;
DELIMITER //
CREATE PROCEDURE sp_EncabezadoDeReportes(IN pAlmacen INT)
BEGIN
    SELECT Almacen, Nombre, RFC, Calle, noExterior, noInterior, Colonia, Municipio, Estado, CodigoPostal, Telefono
      FROM AVI002ALM
     WHERE Almacen = pAlmacen;
END //
DELIMITER ;
