-- Los datos de un cliente como los lee 096 ucCliente (042 clsMantClientes.ConsultaDatosClientes y
-- DSInformacionGeneralCliente, tabla "Cliente"); el régimen fiscal con su descripción del SAT; la persona
-- física o moral por el largo del RFC (044 ucCancelarFacturas).
DROP PROCEDURE IF EXISTS sp_DatosCliente;
DELIMITER //
CREATE PROCEDURE sp_DatosCliente(IN pCliente INT)
BEGIN
    SELECT c.Cliente, c.Nombre, c.RFC, c.RegimenDeCapital, c.Calle, c.NoExterior, c.NoInterior,
           c.Colonia AS NombreColonia, c.Localidad, c.Referencia, c.Pais, c.Estado, c.Municipio,
           c.CodigoPostal, c.Telefono, c.Movil, c.`e-mail1`, c.`e-mail2`, c.ClaveRegimenFiscal,
           r.Descripcion AS RegimenFiscalDescripcion, c.NumRegIdTrib, c.RfcEmisorCtaOrd,
           c.NomBancoOrdExt, c.`Limite de credito`, c.`Lista de precios asignada`, c.Activo,
           c.`Enviar factura por correo`, c.`Enviar XML por correo`, c.UsoCFDI, c.Empresa, c.Usuario,
           c.`Fecha de actualizacion`,
           CASE CHAR_LENGTH(REPLACE(IFNULL(c.RFC, ''), '-', '')) WHEN 12 THEN 'M' WHEN 13 THEN 'F' ELSE '' END AS PersonaFisicaOMoral,
           c.Localidad AS NombreLocalidad, m.Descripcion AS NombreMunicipio, e.Nombre AS NombreEstado,
           p.Descripcion AS NombrePais, g.Nombre AS NombreEmpresa, 0 AS `Puntos acumulados`
      FROM AVI023CLI c
      LEFT JOIN SAT.SATRegimenFiscal r ON r.RegimenFiscal = c.ClaveRegimenFiscal
      LEFT JOIN SAT.SATPais p ON p.Pais = c.Pais
      LEFT JOIN SAT.SATEstado e ON e.Pais = c.Pais AND e.Estado = c.Estado
      LEFT JOIN SAT.SATMunicipio m ON m.Pais = c.Pais AND m.Estado = c.Estado AND m.Municipio = c.Municipio
      LEFT JOIN AVI023CLI g ON g.Cliente = c.Empresa
     WHERE c.Cliente = pCliente;
END //
DELIMITER ;
