-- Tipos de proveedor de la addenda Renmeno ("TDP").
DROP PROCEDURE IF EXISTS spRENMENOObtenerTiposDeProveedor;
DELIMITER //
CREATE PROCEDURE spRENMENOObtenerTiposDeProveedor()
BEGIN
    SELECT TipoDeProveedor, Descripcion, AccionOrdenDeCompra, TextoOrdenDeCompra, AccionReferencia1, TextoReferencia1
      FROM RENMENOTiposDeProveedor ORDER BY Descripcion;
END //
DELIMITER ;
