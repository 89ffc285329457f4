-- Datos de un proveedor por su número, con la descripción de su régimen fiscal
-- (042 clsMantProveedores.ConsultaDatosProveedores y DSInformacionGeneralproveedor; la búsqueda del
-- nombre de 032 y 057, BuscarNombreDelProveedor, lee también PersonaFisicaOMoral).
DROP PROCEDURE IF EXISTS sp_DatosProveedor;
DELIMITER //
CREATE PROCEDURE sp_DatosProveedor(IN pProveedor INT)
BEGIN
    SELECT P.Proveedor, P.Activo, P.Nombre, P.RFC, P.RegimenFiscal, P.PersonaFisicaOMoral,
           R.Descripcion AS RegimenFiscalDescripcion, P.`Permite credito`, P.`Plazo del credito`,
           P.`Periodo de tiempo`, P.`Ultima compra`, P.Calle, P.NoExterior AS noExterior,
           P.NoInterior AS noInterior, P.Pais, P.Estado, P.Municipio, P.Colonia, P.Localidad,
           P.Referencia, P.`Codigo postal`, P.Movil, P.Telefono1, P.Telefono2,
           P.`Pagina Web` AS `Pagina WEB`, P.eMail1, P.eMail2, P.Usuario, P.`Fecha de actualizacion`
      FROM AVI010PRV P
      LEFT JOIN SAT.SATRegimenFiscal R ON R.RegimenFiscal = P.RegimenFiscal
     WHERE P.Proveedor = pProveedor;
END //
DELIMITER ;
