-- Un vendedor (empleado) por su número con su nombre completo y su porcentaje de comisión (042
-- clsAVI7N.clsMantVendedores.ConsultaDatosVendedor; 089 mdlFuncionesGlobales.
-- BuscarInformacionDelVendedor, que 056 usa al teclear el vendedor en la caja y el cotizador).
DROP PROCEDURE IF EXISTS sp_DatosVendedor;
DELIMITER //
CREATE PROCEDURE sp_DatosVendedor(IN pVendedor INT)
BEGIN
    SELECT Empleado AS Vendedor, NombreCompleto, IFNULL(PorcentajeComision, 0) AS PorcentajeComision
      FROM AVI085EMP
     WHERE Empleado = pVendedor;
END //
DELIMITER ;
