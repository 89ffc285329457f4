-- Una página de los grupos o empresas: los clientes que no pertenecen a otro (Empresa vacía), por
-- número (pGrupoOEmpresaN) o parte del nombre (pGrupoOEmpresaX); pPageCount devuelve las páginas
-- (042 clsMantEmpresas.PaginarGruposOEmpresas; 049 ucGruposOEmpresas). Los totales de venta del
-- grupo no se muestran: van en cero.
DROP PROCEDURE IF EXISTS sp_PaginarGruposOEmpresas;
DELIMITER //
CREATE PROCEDURE sp_PaginarGruposOEmpresas(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
                                           IN pGrupoOEmpresaN INT, IN pGrupoOEmpresaX VARCHAR(250))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount
      FROM AVI023CLI
     WHERE Empresa IS NULL
       AND (pGrupoOEmpresaN = 0 OR Cliente = pGrupoOEmpresaN)
       AND (pGrupoOEmpresaX IS NULL OR Nombre LIKE CONCAT('%', pGrupoOEmpresaX, '%'));
    SELECT Cliente AS Empresa, RFC, Nombre, Calle, NoExterior, NoInterior, Pais, Pais AS PaisNombre,
           Estado, Estado AS EstadoNombre, Municipio, Municipio AS MunicipioNombre, Colonia,
           Colonia AS ColoniaNombre, Localidad, CodigoPostal, Referencia, Telefono AS Telefono1,
           Movil AS Telefono2, CAST(NULL AS CHAR(100)) AS PaginaWeb, `e-mail1` AS EMail1, `e-mail2` AS EMail2,
           `Limite de credito` AS LimiteDeCredito, `Lista de precios asignada` AS ListaAsignada, Activo,
           Usuario, `Fecha de actualizacion` AS FechaDeActualizacion, 0 AS TotalFinalMN, 0 AS Anticipo,
           0 AS TotalPagado, 0 AS Saldo
      FROM AVI023CLI
     WHERE Empresa IS NULL
       AND (pGrupoOEmpresaN = 0 OR Cliente = pGrupoOEmpresaN)
       AND (pGrupoOEmpresaX IS NULL OR Nombre LIKE CONCAT('%', pGrupoOEmpresaX, '%'))
     ORDER BY Nombre
     LIMIT vDesde, pPageSize;
END //
DELIMITER ;
